' Schema-upgrade routines for a SQL Server database, forming one part of the partial module
' modUpdateBaze. Each public Sub builds a SqlCommand on the connection it is given and on the
' module-level mTransaction, then runs its statements one after another by replacing CommandText.
' Column additions are guarded by INFORMATION_SCHEMA checks so a rerun skips them. The CREATE
' TABLE statements in ArtikliTrgovina_proizvodjacitd and StoloviNaziv have no such guard. Every
' statement sits inside a Try with an empty Catch, so a failure silently ends that block and the
' caller is never told.
Imports System.Data.Sql
Imports System.Data.SqlClient

Partial Module modUpdateBaze

    ''' <summary>
    ''' Turns four free-text columns of Artikli_Dodatno into references to new lookup tables. It
    ''' creates the tables, adds bigint ID columns, fills each table with the distinct old values,
    ''' writes the matching IDs back onto the articles and finally drops the old text columns. The
    ''' steps must run in that order because the write-back joins read the old text columns. The
    ''' whole body shares one Try, so the first failing statement silently ends the routine and
    ''' leaves every later step undone.
    ''' </summary>
    Public Sub ArtikliTrgovina_proizvodjacitd(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)
        Dim sSQL$ = ""
        ' One command is built on the caller's connection and mTransaction and reused for every
        ' statement by swapping CommandText. If myConnection is left as Nothing, the first
        ' ExecuteNonQuery throws and the empty Catch ends the routine with nothing run.
        Dim command As New SqlCommand("", myConnection, mTransaction)
        ' A CommandTimeout of 0 lets each statement run without a time limit, which matters for
        ' the row-by-row updates over a large Artikli_Dodatno.
        command.CommandTimeout = 0

        Try

            ' This CREATE TABLE has no existence check. Where Proizvodjac already exists it
            ' throws, and the Catch skips the whole migration, including the data transfer and the
            ' column drops, so a second run does nothing.
            sSQL = " CREATE TABLE [dbo].[Proizvodjac]( [ID] [bigint] IDENTITY(1,1) NOT NULL, [Naziv] [nvarchar](100) NOT NULL, CONSTRAINT [PK_Proizvodjac] PRIMARY KEY CLUSTERED  ( [ID] ASC )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] ) ON [PRIMARY]"
            command.CommandText = sSQL
            command.ExecuteNonQuery()

            ' The named default of '' lets inserts that omit Naziv store an empty string instead
            ' of breaking the NOT NULL rule.
            sSQL = "ALTER TABLE [dbo].[Proizvodjac] ADD  CONSTRAINT [DF_Proizvodjac_Naziv]  DEFAULT ('') FOR [Naziv]"
            command.CommandText = sSQL
            command.ExecuteNonQuery()

            'ZEMLJA PODRIJETLA
            sSQL = " CREATE TABLE [dbo].[ZemljaPodrijetla]( [ID] [bigint] IDENTITY(1,1) NOT NULL, [Naziv] [nvarchar](100) NOT NULL, CONSTRAINT [PK_ZemljaPodrijetla] PRIMARY KEY CLUSTERED ( [ID] ASC )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] ) ON [PRIMARY]"
            command.CommandText = sSQL
            command.ExecuteNonQuery()

            sSQL = "ALTER TABLE [dbo].[ZemljaPodrijetla] ADD  CONSTRAINT [DF_ZemljaPodrijetla_Naziv]  DEFAULT ('') FOR [Naziv]"
            command.CommandText = sSQL
            command.ExecuteNonQuery()

            'UVOZNIK
            sSQL = " CREATE TABLE [dbo].[Uvoznik]( [ID] [bigint] IDENTITY(1,1) NOT NULL, [Naziv] [nvarchar](100) NOT NULL, CONSTRAINT [PK_Uvoznik] PRIMARY KEY CLUSTERED ( [ID] ASC )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] ) ON [PRIMARY]"
            command.CommandText = sSQL
            command.ExecuteNonQuery()

            sSQL = "ALTER TABLE [dbo].[Uvoznik] ADD  CONSTRAINT [DF_Uvoznik_Naziv]  DEFAULT ('') FOR [Naziv]"
            command.CommandText = sSQL
            command.ExecuteNonQuery()

            'SASTAV
            sSQL = " CREATE TABLE [dbo].[Sastav]( [ID] [bigint] IDENTITY(1,1) NOT NULL, [Naziv] [nvarchar](255) NOT NULL, CONSTRAINT [PK_Sastav] PRIMARY KEY CLUSTERED ( [ID] ASC )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] ) ON [PRIMARY]"
            command.CommandText = sSQL
            command.ExecuteNonQuery()

            sSQL = "ALTER TABLE [dbo].[Sastav] ADD  CONSTRAINT [DF_Sastav_Naziv]  DEFAULT ('') FOR [Naziv]"
            command.CommandText = sSQL
            command.ExecuteNonQuery()

            'DODAVANJE NOVIH POLJA U ARTIKALI_DODATNO
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_dodatno' AND COLUMN_NAME = 'ProizvodjacID')  ALTER TABLE Artikli_dodatno ADD ProizvodjacID bigint NOT NULL DEFAULT 0"
            command.CommandText = sSQL
            command.ExecuteNonQuery()

            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_dodatno' AND COLUMN_NAME = 'ZemljaPodrijetlaID')  ALTER TABLE Artikli_dodatno ADD ZemljaPodrijetlaID bigint NOT NULL DEFAULT 0"
            command.CommandText = sSQL
            command.ExecuteNonQuery()

            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_dodatno' AND COLUMN_NAME = 'UvoznikID')  ALTER TABLE Artikli_dodatno ADD UvoznikID bigint NOT NULL DEFAULT 0"
            command.CommandText = sSQL
            command.ExecuteNonQuery()

            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_dodatno' AND COLUMN_NAME = 'SastavID')  ALTER TABLE Artikli_dodatno ADD SastavID bigint NOT NULL DEFAULT 0"
            command.CommandText = sSQL
            command.ExecuteNonQuery()

            'PRIJENOS VRIJEDNOSTI IZ STARIH POLJA U NOVA POLJA ARTIKALI_DODATNO
            'PRIJENOS PODATAKA
            'PROICVODJAC
            Dim rs As DataTable = Nothing
            ' Grouping by Proizvodjac yields one row per distinct value, so each value is inserted
            ' once. For example, old values 'A', 'A', 'B' give two rows, and since the table was
            ' just created with IDENTITY(1,1) they get IDs 1 and 2. The read goes through
            ' SelectResult, while the inserts go through command.
            rs = SelectResult(" Select Proizvodjac from Artikli_Dodatno group by Proizvodjac order by Proizvodjac ", Nothing, True)
            If rs.Rows.Count > 0 Then
                For i As Integer = 0 To rs.Rows.Count - 1
                    ' Single quotes are doubled before the value is spliced into the literal, so a
                    ' name such as D'Or is sent as 'D''Or' and the statement still parses.
                    sSQL = " INSERT INTO Proizvodjac (Naziv) values ('" & _
                    Replace(rs.Rows(i)("Proizvodjac"), "'", "''") & "')"
                    command.CommandText = sSQL
                    command.ExecuteNonQuery()

                Next

            End If

            'PROICVODJAC UPDATE
            rs = SelectResult(" Select Artikli_Dodatno.IDArtikla, Proizvodjac.ID from Artikli_Dodatno inner join Proizvodjac on Artikli_Dodatno.Proizvodjac = Proizvodjac.Naziv group by Artikli_Dodatno.IDArtikla, Proizvodjac.ID order by Artikli_Dodatno.IDArtikla", Nothing, True)
            If rs.Rows.Count > 0 Then
                For i As Integer = 0 To rs.Rows.Count - 1
                    ' The UPDATE is keyed on IDArtikla alone, so it sets every Artikli_Dodatno row
                    ' carrying that article ID, one round trip per pair returned.
                    sSQL = " UPDATE Artikli_Dodatno SET ProizvodjacID=" & rs.Rows(i)("ID") & " where Artikli_Dodatno.IDArtikla=" & rs.Rows(i)("IDArtikla")
                    command.CommandText = sSQL
                    command.ExecuteNonQuery()
                Next
            End If

            'ZEMLJA PODRIJETLA
            rs = SelectResult(" Select ZemljaPorijekla from Artikli_Dodatno group by ZemljaPorijekla order by ZemljaPorijekla ", Nothing, True)
            If rs.Rows.Count > 0 Then
                For i As Integer = 0 To rs.Rows.Count - 1
                    sSQL = " INSERT INTO ZemljaPodrijetla (Naziv) values ('" & _
                    Replace(rs.Rows(i)("ZemljaPorijekla"), "'", "''") & "')"
                    command.CommandText = sSQL
                    command.ExecuteNonQuery()
                Next
            End If

            'ZEMLJA PODRIJETLA UPDATE
            rs = SelectResult(" Select Artikli_Dodatno.IDArtikla, ZemljaPodrijetla.ID from Artikli_Dodatno inner join ZemljaPodrijetla on Artikli_Dodatno.ZemljaPorijekla = ZemljaPodrijetla.Naziv group by Artikli_Dodatno.IDArtikla, ZemljaPodrijetla.ID order by Artikli_Dodatno.IDArtikla", Nothing, True)
            If rs.Rows.Count > 0 Then
                For i As Integer = 0 To rs.Rows.Count - 1
                    sSQL = " UPDATE Artikli_Dodatno SET ZemljaPodrijetlaID=" & rs.Rows(i)("ID") & " where Artikli_Dodatno.IDArtikla=" & rs.Rows(i)("IDArtikla")
                    command.CommandText = sSQL
                    command.ExecuteNonQuery()
                Next
            End If


            'UVOZNIK
            rs = SelectResult(" Select Uvoznik from Artikli_Dodatno group by Uvoznik order by Uvoznik ", Nothing, True)
            If rs.Rows.Count > 0 Then
                For i As Integer = 0 To rs.Rows.Count - 1
                    sSQL = " INSERT INTO Uvoznik (Naziv) values ('" & _
                    Replace(rs.Rows(i)("Uvoznik"), "'", "''") & "')"
                    command.CommandText = sSQL
                    command.ExecuteNonQuery()
                Next
            End If

            'UVOZNIK UPDATE
            rs = SelectResult(" Select Artikli_Dodatno.IDArtikla, Uvoznik.ID from Artikli_Dodatno inner join Uvoznik on Artikli_Dodatno.Uvoznik = Uvoznik.Naziv group by Artikli_Dodatno.IDArtikla, Uvoznik.ID order by Artikli_Dodatno.IDArtikla", Nothing, True)
            If rs.Rows.Count > 0 Then
                For i As Integer = 0 To rs.Rows.Count - 1
                    sSQL = " UPDATE Artikli_Dodatno SET UvoznikID=" & rs.Rows(i)("ID") & " where Artikli_Dodatno.IDArtikla=" & rs.Rows(i)("IDArtikla")
                    command.CommandText = sSQL
                    command.ExecuteNonQuery()
                Next
            End If

            'SASTAV
            rs = SelectResult(" Select Napomena from Artikli_Dodatno group by Napomena order by Napomena ", Nothing, True)
            If rs.Rows.Count > 0 Then
                For i As Integer = 0 To rs.Rows.Count - 1
                    sSQL = " INSERT INTO Sastav (Naziv) values ('" & _
                    Replace(rs.Rows(i)("Napomena"), "'", "''") & "')"
                    command.CommandText = sSQL
                    command.ExecuteNonQuery()
                Next
            End If

            ' Joining on Napomena = Naziv gives every article whose note text was inserted above
            ' that row's ID in SastavID.
            rs = SelectResult(" Select Artikli_Dodatno.IDArtikla, Sastav.ID from Artikli_Dodatno inner join Sastav on Artikli_Dodatno.Napomena = Sastav.Naziv group by Artikli_Dodatno.IDArtikla, Sastav.ID order by Artikli_Dodatno.IDArtikla", Nothing, True)
            If rs.Rows.Count > 0 Then
                For i As Integer = 0 To rs.Rows.Count - 1
                    sSQL = " UPDATE Artikli_Dodatno SET SastavID=" & rs.Rows(i)("ID") & " where Artikli_Dodatno.IDArtikla=" & rs.Rows(i)("IDArtikla")
                    command.CommandText = sSQL
                    command.ExecuteNonQuery()
                Next
            End If

            'BRISANJE STARIH POLJA IZ ARTIKALI_DODATNO
            sSQL = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_Dodatno' AND COLUMN_NAME = 'Proizvodjac') " & _
                    " declare @default_name varchar(256) (select @default_name = [name] from sys.default_constraints " & _
                    " where parent_object_id = object_id('Artikli_Dodatno') " & _
                    " and col_name(parent_object_id, parent_column_id) = 'Proizvodjac') " & _
                    " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_Dodatno' AND COLUMN_NAME = 'Proizvodjac') " & _
                    " exec('alter table Artikli_Dodatno drop constraint ' + @default_name) " & _
                    " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_Dodatno' AND COLUMN_NAME = 'Proizvodjac') " & _
                    " ALTER TABLE Artikli_Dodatno DROP COLUMN Proizvodjac "
            command.CommandText = sSQL
            command.ExecuteNonQuery()

            ' The same drop sequence is applied to ZemljaPorijekla, the old spelling, not to the
            ' new ZemljaPodrijetla.
            sSQL = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_Dodatno' AND COLUMN_NAME = 'ZemljaPorijekla') " & _
                    " declare @default_name varchar(256) (select @default_name = [name] from sys.default_constraints " & _
                    " where parent_object_id = object_id('Artikli_Dodatno') " & _
                    " and col_name(parent_object_id, parent_column_id) = 'ZemljaPorijekla') " & _
                    " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_Dodatno' AND COLUMN_NAME = 'ZemljaPorijekla') " & _
                    " exec('alter table Artikli_Dodatno drop constraint ' + @default_name) " & _
                    " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_Dodatno' AND COLUMN_NAME = 'ZemljaPorijekla') " & _
                    " ALTER TABLE Artikli_Dodatno DROP COLUMN ZemljaPorijekla "
            command.CommandText = sSQL
            command.ExecuteNonQuery()

            sSQL = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_Dodatno' AND COLUMN_NAME = 'Uvoznik') " & _
                    " declare @default_name varchar(256) (select @default_name = [name] from sys.default_constraints " & _
                    " where parent_object_id = object_id('Artikli_Dodatno') " & _
                    " and col_name(parent_object_id, parent_column_id) = 'Uvoznik') " & _
                    " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_Dodatno' AND COLUMN_NAME = 'Uvoznik') " & _
                    " exec('alter table Artikli_Dodatno drop constraint ' + @default_name) " & _
                    " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_Dodatno' AND COLUMN_NAME = 'Uvoznik') " & _
                    " ALTER TABLE Artikli_Dodatno DROP COLUMN Uvoznik "
            command.CommandText = sSQL
            command.ExecuteNonQuery()

            ' Napomena is dropped last, after its text has been copied into Sastav and linked
            ' through SastavID.
            sSQL = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_Dodatno' AND COLUMN_NAME = 'Napomena') " & _
                    " declare @default_name varchar(256) (select @default_name = [name] from sys.default_constraints " & _
                    " where parent_object_id = object_id('Artikli_Dodatno') " & _
                    " and col_name(parent_object_id, parent_column_id) = 'Napomena') " & _
                    " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_Dodatno' AND COLUMN_NAME = 'Napomena') " & _
                    " exec('alter table Artikli_Dodatno drop constraint ' + @default_name) " & _
                    " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_Dodatno' AND COLUMN_NAME = 'Napomena') " & _
                    " ALTER TABLE Artikli_Dodatno DROP COLUMN Napomena "
            command.CommandText = sSQL
            command.ExecuteNonQuery()

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds VanjskiID to AdresarEvidencijski as nvarchar(50) defaulting to '', so existing rows get
    ''' an empty string. The guard turns a rerun into a no-op, and any error is swallowed.
    ''' </summary>
    Public Sub AdresarEvidencijskiVanjskiID(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)
        Dim sSQL$ = ""
        Dim command As New SqlCommand("", myConnection, mTransaction)
        command.CommandTimeout = 0
        Try
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'AdresarEvidencijski' AND COLUMN_NAME = 'VanjskiID') " & _
                   " ALTER TABLE AdresarEvidencijski ADD VanjskiID nvarchar(50) NOT NULL DEFAULT ''"
            command.CommandText = sSQL
            command.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Creates StoloviNaziv keyed on MT, Kasa and Stol together, so each combination holds at most
    ''' one Naziv, KupacID and OperID.
    ''' </summary>
    Public Sub StoloviNaziv(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)
        Dim sSQL$ = ""
        Dim command As New SqlCommand("", myConnection, mTransaction)
        command.CommandTimeout = 0
        Try
            ' There is no existence check here. If the table exists, CREATE throws and the Catch
            ' also skips the default constraints below.
            sSQL = " CREATE TABLE [dbo].[StoloviNaziv]( " & _
                   " [MT] [bigint] NOT NULL, " & _
                   " [Kasa] [bigint] NOT NULL, " & _
                   " [Stol] [int] NOT NULL, " & _
                   " [Naziv] [nvarchar](50) NOT NULL, " & _
                   " [KupacID] [bigint] NOT NULL, " & _
                   " [OperID] [bigint] NOT NULL, " & _
                   " CONSTRAINT [PK_StoloviNaziv] PRIMARY KEY CLUSTERED  " & _
                   " ( " & _
                   " [MT] ASC, " & _
                   " [Kasa] ASC, " & _
                   " [Stol] ASC " & _
                   " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                   " ) ON [PRIMARY]"
            command.CommandText = sSQL
            command.ExecuteNonQuery()

            ' The three ALTERs go in one batch separated by semicolons. KupacID and OperID default
            ' to -1, so rows inserted without them hold -1 rather than 0.
            sSQL = " ALTER TABLE [dbo].[StoloviNaziv] ADD  CONSTRAINT [DF_StoloviNaziv_Naziv]  DEFAULT ('') FOR [Naziv]; " & _
                   " ALTER TABLE [dbo].[StoloviNaziv] ADD  CONSTRAINT [DF_StoloviNaziv_KupacID]  DEFAULT ((-1)) FOR [KupacID]; " & _
                   " ALTER TABLE [dbo].[StoloviNaziv] ADD  CONSTRAINT [DF_StoloviNaziv_OperID]  DEFAULT ((-1)) FOR [OperID]"
            command.CommandText = sSQL
            command.ExecuteNonQuery()

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Creates three table-plan tables and extends PlanStolovaG, each in its own Try, so a failure
    ''' in one step does not stop the next.
    ''' </summary>
    Public Sub PrikazStolova(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)
        Dim sSQL$ = ""
        Dim command As New SqlCommand("", myConnection, mTransaction)
        command.CommandTimeout = 0
        Try
            'PLAN STOLOVA
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PlanStolovaG') " & _
                    "CREATE TABLE [dbo].[PlanStolovaG](" & _
                    "[ID] [int] IDENTITY(1,1) NOT NULL," & _
                    "[Naziv] [nvarchar](100) NULL," & _
                    "[Tlocrt] [image] NULL," & _
                    "[DatumOrg] [nvarchar](50) NULL," & _
                    "[UserOrg] [nvarchar](50) NULL," & _
                    "CONSTRAINT [PK_PlanStolovaG] PRIMARY KEY CLUSTERED (" & _
                    "[ID] Asc" & _
                    ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) " & _
                    "ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"
            command.CommandText = sSQL
            command.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' PlanStolovaS is keyed on IDGlave plus BrojStola, so a BrojStola value can repeat
            ' under different IDGlave values but not within one. No foreign key is declared.
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PlanStolovaS') " & _
                   "CREATE TABLE [dbo].[PlanStolovaS](" & _
                   "[IDGlave] [int] NOT NULL," & _
                   "[BrojStola] [int] NOT NULL," & _
                   "[idSlike] [int] NULL," & _
                   "[PosX] [int] NULL," & _
                   "[PosY] [int] NULL," & _
                   "[Height] [int] NULL," & _
                   "[Width] [int] NULL," & _
                   "CONSTRAINT [PK_PlanStolovaS] PRIMARY KEY CLUSTERED (" & _
                   "[IDGlave] ASC," & _
                   "[BrojStola] Asc " & _
                   ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) " & _
                   "ON [PRIMARY]"
            command.CommandText = sSQL
            command.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' Both image columns are nullable, so a row can exist before either picture is stored.
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PlanStolovaSlike') " & _
                   "CREATE TABLE [dbo].[PlanStolovaSlike](" & _
                   "[ID] [int] IDENTITY(1,1) NOT NULL," & _
                   "[SlikaPrazan] [image] NULL," & _
                   "[SlikaPun] [image] NULL," & _
                   "CONSTRAINT [PK_PlanStolovaSlike] PRIMARY KEY CLUSTERED (" & _
                   "[ID] Asc " & _
                   ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) " & _
                   "ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"
            command.CommandText = sSQL
            command.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        ' The three ALTERs share one Try, so if adding MT fails, BrBrivovik and PodBrBrivovik are
        ' not attempted either.
        Try
            ' Existing plans get 0 for MT, BrBrivovik and PodBrBrivovik.
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PlanStolovaG' AND COLUMN_NAME = 'MT') " & _
                  " ALTER TABLE PlanStolovaG ADD MT bigint NOT NULL DEFAULT (0)"
            command.CommandText = sSQL
            command.ExecuteNonQuery()
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PlanStolovaG' AND COLUMN_NAME = 'BrBrivovik') " & _
                   " ALTER TABLE PlanStolovaG ADD BrBrivovik bigint NOT NULL DEFAULT (0)"
            command.CommandText = sSQL
            command.ExecuteNonQuery()
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PlanStolovaG' AND COLUMN_NAME = 'PodBrBrivovik') " & _
                   " ALTER TABLE PlanStolovaG ADD PodBrBrivovik bigint NOT NULL DEFAULT (0)"
            command.CommandText = sSQL
            command.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds HotelRezervacijaID to H_Glava and H_Stavke and HotelRacunID to H_Glava and H_Placanja,
    ''' each bigint defaulting to 0. All four share one Try, so the first failure skips the
    ''' statements after it.
    ''' </summary>
    Public Sub Hotel_TuristSoft(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)
        Dim sSQL$ = ""
        Dim command As New SqlCommand("", myConnection, mTransaction)
        command.CommandTimeout = 0
        Try
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'H_Glava' AND COLUMN_NAME = 'HotelRezervacijaID') " & _
                 " ALTER TABLE H_Glava ADD HotelRezervacijaID bigint NOT NULL DEFAULT (0)"
            command.CommandText = sSQL
            command.ExecuteNonQuery()
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'H_Stavke' AND COLUMN_NAME = 'HotelRezervacijaID') " & _
                   " ALTER TABLE H_Stavke ADD HotelRezervacijaID bigint NOT NULL DEFAULT (0)"
            command.CommandText = sSQL
            command.ExecuteNonQuery()

            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'H_Glava' AND COLUMN_NAME = 'HotelRacunID') " & _
                 " ALTER TABLE H_Glava ADD HotelRacunID bigint NOT NULL DEFAULT (0)"
            command.CommandText = sSQL
            command.ExecuteNonQuery()
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'H_Placanja' AND COLUMN_NAME = 'HotelRacunID') " & _
                   " ALTER TABLE H_Placanja ADD HotelRacunID bigint NOT NULL DEFAULT (0)"
            command.CommandText = sSQL
            command.ExecuteNonQuery()

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds the bit column RucnoKreiran to ZapisnikG with default 0, so every existing row reads as
    ''' false after the upgrade.
    ''' </summary>
    Public Sub ZapisnikRucnoKreiran(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)
        Dim sSQL$ = ""
        Dim command As New SqlCommand("", myConnection, mTransaction)
        command.CommandTimeout = 0
        Try
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'ZapisnikG' AND COLUMN_NAME = 'RucnoKreiran') " & _
                 " ALTER TABLE ZapisnikG ADD RucnoKreiran bit NOT NULL DEFAULT (0)"
            command.CommandText = sSQL
            command.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub

End Module
