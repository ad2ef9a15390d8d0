' Brings a SQL Server schema forward by adding columns, a table and default constraints only when
' they are missing, so each routine can run again on a database that is already updated. Each
' routine builds one SqlCommand on the caller's connection and runs guarded statements, each in
' its own Try block, except DnevnaPonuda, which runs two statements in one block. Every exception
' is discarded, so a failed step never stops the next one. The routines share no state: the
' connection must already be open, and the caller decides their order.
Imports System.Data.SqlClient
Partial Module modUpdateBazeStaro
    ''' <summary>
    ''' Drops MPC from KalkulacijeProizvS, then adds Trosak and EAN. With the default Nothing
    ''' connection every ExecuteNonQuery throws, the empty Catch hides the error, and nothing
    ''' changes.
    ''' </summary>
    Public Sub KalulacijeProizvodnja2(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim myCommand As New SqlCommand("", myConnection)
        ' A timeout of 0 lets ALTER TABLE on a large table run as long as it needs instead of
        ' failing at the default 30 seconds.
        myCommand.CommandTimeout = 0
        Dim SQL As String
        Try
            ' SQL Server will not drop a column that still has a default constraint, so the batch
            ' first reads that constraint's name from sys.default_constraints and drops it through
            ' dynamic SQL, and only then drops MPC. The column check is repeated because a T-SQL
            ' IF governs only the single statement after it.
            SQL = " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'KalkulacijeProizvS' AND COLUMN_NAME = 'MPC') " & _
                    " declare @default_name varchar(256) " & _
                    " (select @default_name = [name] from sys.default_constraints " & _
                    " where parent_object_id = object_id('KalkulacijeProizvS') " & _
                    " and col_name(parent_object_id, parent_column_id) = 'MPC') " & _
                    " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'KalkulacijeProizvS' AND COLUMN_NAME = 'MPC') " & _
                    " exec('alter table KalkulacijeProizvS drop constraint ' + @default_name) " & _
                    " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'KalkulacijeProizvS' AND COLUMN_NAME = 'MPC') " & _
                    " ALTER TABLE KalkulacijeProizvS DROP COLUMN MPC "
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' A NOT NULL column added to a table that already has rows needs a default. SQL Server
            ' fills the existing rows with 0, and the named constraint keeps the name predictable
            ' for a later drop.
            SQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'KalkulacijeProizvS' AND COLUMN_NAME = 'Trosak') " & _
                    "ALTER TABLE KalkulacijeProizvS ADD Trosak numeric(18, 2) NOT NULL " & _
                    "CONSTRAINT DF_KalkulacijeProizvS_Trosak DEFAULT ((0))"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' Existing rows get an empty string as their EAN.
            SQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'KalkulacijeProizvS' AND COLUMN_NAME = 'EAN') " & _
                    "ALTER TABLE KalkulacijeProizvS ADD EAN nvarchar (80) NOT NULL " & _
                    "CONSTRAINT DF_KalkulacijeProizvS_EAN DEFAULT ('')"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Adds VPCInterna to MedjusklS, and VPCInterna, VPC and Trosak to ProizvodnjaS, each
    ''' numeric(18, 2) with a default of 0. The steps are independent, so if one table is missing,
    ''' the others are still updated.
    ''' </summary>
    Public Sub Proizvodnja(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim myCommand As New SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0
        Dim SQL As String

        Try
            SQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MedjusklS' AND COLUMN_NAME = 'VPCInterna') " & _
                    "ALTER TABLE MedjusklS ADD VPCInterna numeric(18, 2) NOT NULL " & _
                    "CONSTRAINT DF_MedjusklS_VPCInterna DEFAULT ((0))"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            SQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'ProizvodnjaS' AND COLUMN_NAME = 'VPCInterna') " & _
                    "ALTER TABLE ProizvodnjaS ADD VPCInterna numeric(18, 2) NOT NULL " & _
                    "CONSTRAINT DF_ProizvodnjaS_VPCInterna DEFAULT ((0))"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            SQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'ProizvodnjaS' AND COLUMN_NAME = 'VPC') " & _
                    "ALTER TABLE ProizvodnjaS ADD VPC numeric(18, 2) NOT NULL " & _
                    "CONSTRAINT DF_ProizvodnjaS_VPC DEFAULT ((0))"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try


        Try
            SQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'ProizvodnjaS' AND COLUMN_NAME = 'Trosak') " & _
                    "ALTER TABLE ProizvodnjaS ADD Trosak numeric(18, 2) NOT NULL " & _
                    "CONSTRAINT DF_ProizvodnjaS_Trosak DEFAULT ((0))"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub
    Public Sub Cjenik_Aktivan(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim myCommand As New SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0
        Dim SQL As String
        Try
            ' Unlike the other additions, this default has no name, so SQL Server generates one.
            ' Existing Cjenik rows get Aktivan = 1.
            SQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Cjenik' AND COLUMN_NAME = 'Aktivan') " & _
             "ALTER TABLE Cjenik ADD Aktivan bit NOT NULL DEFAULT 1"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub MPRFaktura_Tekst(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim myCommand As New SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0
        Dim SQL As String
        Try
            ' The guard checks only whether the table name exists, not its columns, so an existing
            ' MPRFaktura_Tekst with another shape is left as it is. The clustered key on (Godina,
            ' MT, BrojFakture) allows one Tekst per combination: Godina 1, MT 5, BrojFakture 10
            ' can hold a single text.
            SQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'MPRFaktura_Tekst' ) " & _
            " CREATE TABLE [dbo].[MPRFaktura_Tekst](" & _
            "[Godina] [int] NOT NULL CONSTRAINT [DF_MPRFaktura_Tekst_Godina]  DEFAULT ((0))," & _
            "[MT] [int] NOT NULL," & _
            "[BrojFakture] [bigint] NOT NULL," & _
            "[Tekst] [nvarchar](255) NOT NULL CONSTRAINT [DF_MPRFaktura_Tekst_Tekst]  DEFAULT ('')," & _
            "CONSTRAINT [PK_MPRFaktura_Tekst_1] PRIMARY KEY CLUSTERED " & _
            "(" & _
                "[Godina] ASC," & _
                "[MT] ASC," & _
                "[BrojFakture] ASC " & _
            ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
            ") ON [PRIMARY] "
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Both statements share one Try block, so if CREATE TABLE throws, the DnevnaPonuda flag is not
    ''' added to Artikli_Dodatno on that run.
    ''' </summary>
    Private Sub DnevnaPonuda(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim myCommand As New SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0
        Dim SQL As String
        Try
            SQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'DnevnaPonuda' ) " & _
            " CREATE TABLE DnevnaPonuda ( " & _
            " [MT] [bigint] NOT NULL CONSTRAINT [DF_DnevnaPonuda_MT]  DEFAULT ((0)), " & _
            " [IDArtikla] [bigint] NOT NULL CONSTRAINT [DF_DnevnaPonuda_IDArtikla]  DEFAULT ((0)), " & _
            " [Datum] [datetime] NOT NULL CONSTRAINT [DF_DnevnaPonuda_Datum]  DEFAULT ((0)), " & _
            " CONSTRAINT [PK_DnevnaPonuda] PRIMARY KEY CLUSTERED " & _
            " ( " & _
            " [MT] ASC , " & _
            " [IDArtikla] ASC , " & _
            " [Datum] ASC  " & _
            " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
            " ) ON [PRIMARY] "
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()

            ' Existing Artikli_Dodatno rows get a flag of 0, so no article starts out marked.
            SQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_Dodatno' AND COLUMN_NAME = 'DnevnaPonuda') " & _
             "ALTER TABLE Artikli_Dodatno ADD DnevnaPonuda bit NOT NULL DEFAULT 0"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Orderman(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim myCommand As New SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0
        Dim SQL As String
        Try
            ' Existing Orderman rows get MT = 0 and have to be assigned afterwards if they belong
            ' elsewhere.
            SQL = " IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Orderman' AND COLUMN_NAME = 'MT') " & _
            " ALTER TABLE Orderman ADD MT bigint NOT NULL CONSTRAINT [DF_Orderman_MT]  DEFAULT 0 "
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds an image column to Artikli and a flag plus an image column to Favoriti. Each step has
    ''' its own Try block, so a failure in one does not block the others.
    ''' </summary>
    Public Sub Artikli_Picture(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim myCommand As New SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0

        Dim SQL As String

        Try
            ' NOT NULL needs the default '' so that rows already in Artikli get a value when the
            ' column is added.
            SQL = " IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli' AND COLUMN_NAME = 'Picture') " & _
            " ALTER TABLE Artikli ADD Picture image NOT NULL CONSTRAINT [DF_Artikli_Picture]  DEFAULT '' "
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            ' SlikaDA starts at 0 for every existing Favoriti row.
            SQL = " IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Favoriti' AND COLUMN_NAME = 'SlikaDA') " & _
            " ALTER TABLE Favoriti ADD SlikaDA bit NOT NULL CONSTRAINT [DF_Favoriti_SlikaDA]  DEFAULT 0 "
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' The constraint is named DF_Favoriti_Picture even though the column is Slika, so any
            ' later drop must use that name.
            SQL = " IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Favoriti' AND COLUMN_NAME = 'Slika') " & _
            " ALTER TABLE Favoriti ADD Slika image NOT NULL CONSTRAINT [DF_Favoriti_Picture]  DEFAULT '' "
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

End Module
