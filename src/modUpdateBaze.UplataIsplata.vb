' Brings an existing SQL Server database up to the schema the program expects by adding missing
' columns, creating tables with named default constraints, and dropping tables that are no longer
' used. Every routine follows the same pattern: it builds one SqlCommand on the passed connection
' and the module-level mTransaction, turns off the timeout, and runs T-SQL guarded by
' INFORMATION_SCHEMA or sys.objects checks, so a rerun skips whatever already exists. Errors go to
' empty Catch blocks, so statements grouped in one Try stop at the first failure, while a later
' Try block still runs. Order matters where one routine alters a table another creates: SyncStatus
' must run before SyncStatus_MT.
Option Strict Off
Option Explicit On
Imports ADODB
Partial Module modUpdateBaze

    ''' <summary>
    ''' Adds five int columns and one numeric column to mt_dobavljacmap. Because each column is NOT
    ''' NULL with a DEFAULT, SQL Server writes the default into every existing row, so a row present
    ''' before the upgrade ends up with KasaFaktura 99, KasaCjenika 1, Stol 1000, Porez 2, Operater
    ''' 1 and Rabat 0.00.
    ''' </summary>
    Private Sub mt_dobavljacmap_2(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mySQL As String = ""
        ' The one command object is reused for every statement in the routine, and only
        ' CommandText changes. Passing mTransaction enlists each statement in it, and ADO.NET
        ' throws if that transaction belongs to a different connection. When myConnection is
        ' Nothing, ExecuteNonQuery throws as well, the empty Catch absorbs it and the routine
        ' changes nothing.
        Dim CMDs As New SqlClient.SqlCommand("", myConnection, mTransaction)
        ' Zero means no command timeout, so adding a NOT NULL column to a large table is not cut
        ' off while the default is written into every row.
        CMDs.CommandTimeout = 0

        ' The five int columns share this Try. If one throws, for example KasaCjenika, then Stol,
        ' Porez and Operater are skipped on this run. A later run picks them up, because the
        ' existence checks pass over the columns already added.
        Try
            ' The existence check and the ALTER go to the server as one batch, so an already
            ' present column turns the statement into a no-op instead of an error.
            mySQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'mt_dobavljacmap' AND COLUMN_NAME = 'KasaFaktura') ALTER TABLE mt_dobavljacmap ADD KasaFaktura int NOT NULL DEFAULT 99"
            CMDs.CommandText = mySQL
            CMDs.ExecuteNonQuery()

            mySQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'mt_dobavljacmap' AND COLUMN_NAME = 'KasaCjenika') ALTER TABLE mt_dobavljacmap ADD KasaCjenika int NOT NULL DEFAULT 1"
            CMDs.CommandText = mySQL
            CMDs.ExecuteNonQuery()

            mySQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'mt_dobavljacmap' AND COLUMN_NAME = 'Stol') ALTER TABLE mt_dobavljacmap ADD Stol int NOT NULL DEFAULT 1000"
            CMDs.CommandText = mySQL
            CMDs.ExecuteNonQuery()

            mySQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'mt_dobavljacmap' AND COLUMN_NAME = 'Porez') ALTER TABLE mt_dobavljacmap ADD Porez int NOT NULL DEFAULT 2"
            CMDs.CommandText = mySQL
            CMDs.ExecuteNonQuery()

            mySQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'mt_dobavljacmap' AND COLUMN_NAME = 'Operater') ALTER TABLE mt_dobavljacmap ADD Operater int NOT NULL DEFAULT 1"
            CMDs.CommandText = mySQL
            CMDs.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        ' Rabat sits in its own Try, so it is still attempted when one of the int columns above
        ' failed.
        Try

            ' numeric(18,2) keeps two decimal places, and existing rows receive 0.00.
            mySQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'mt_dobavljacmap' AND COLUMN_NAME = 'Rabat') ALTER TABLE mt_dobavljacmap ADD Rabat numeric(18,2) NOT NULL DEFAULT 0"
            CMDs.CommandText = mySQL
            CMDs.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds MT and IDLic bigint columns to SyncStatus, each defaulting to 0. The table itself comes
    ''' from SyncStatus. If that routine has not run, the column check finds nothing, the ALTER
    ''' fails on the missing table, and the empty Catch hides the failure.
    ''' </summary>
    Private Sub SyncStatus_MT(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mySQL As String = ""
        Dim CMDs As New SqlClient.SqlCommand("", myConnection, mTransaction)
        CMDs.CommandTimeout = 0

        Try
            mySQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'SyncStatus' AND COLUMN_NAME = 'MT') ALTER TABLE SyncStatus ADD MT bigint NOT NULL DEFAULT 0"
            CMDs.CommandText = mySQL
            CMDs.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        ' This is a separate Try, so IDLic is still added when adding MT failed.
        Try
            mySQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'SyncStatus' AND COLUMN_NAME = 'IDLic') ALTER TABLE SyncStatus ADD IDLic bigint NOT NULL DEFAULT 0"
            CMDs.CommandText = mySQL
            CMDs.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Creates the SyncStatus table with two int columns, then attaches named zero defaults to them
    ''' in a second batch.
    ''' </summary>
    Private Sub SyncStatus(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mySQL As String = ""
        Dim CMDs As New SqlClient.SqlCommand("", myConnection, mTransaction)
        CMDs.CommandTimeout = 0

        Try

            ' Only the CREATE TABLE is guarded here. The columns are declared without defaults
            ' because the next batch adds those as named constraints.
            mySQL = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'SyncStatus' ) " & _
                    " CREATE TABLE [dbo].[SyncStatus]( " & _
                    "	[SmartComm] [int] NOT NULL, " & _
                    "	[SO] [int] NOT NULL " & _
                    ") ON [PRIMARY]"
            CMDs.CommandText = mySQL
            CMDs.ExecuteNonQuery()

            ' This batch has no existence check, so on a database that already has these
            ' constraints SQL Server rejects the duplicate names and the empty Catch absorbs the
            ' error. It shares the Try with the CREATE above, so a failed CREATE also skips it.
            mySQL = " ALTER TABLE [dbo].[SyncStatus] ADD  CONSTRAINT [DF_SyncStatus_SmartComm]  DEFAULT ((0)) FOR [SmartComm];" & _
                    " ALTER TABLE [dbo].[SyncStatus] ADD  CONSTRAINT [DF_SyncStatus_SO]  DEFAULT ((0)) FOR [SO]"
            CMDs.CommandText = mySQL
            CMDs.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds four bit columns to Config, each NOT NULL DEFAULT 0, so every existing Config row
    ''' starts with all four cleared.
    ''' </summary>
    Private Sub Config_UplateIsplate(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mySQL As String = ""
        Dim CMDs As New SqlClient.SqlCommand("", myConnection, mTransaction)
        CMDs.CommandTimeout = 0

        ' UplateIsplate, FiskUplate and FiskIsplate are added in that order inside one Try. A
        ' failure on one skips those after it until the next run.
        Try
            mySQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'UplateIsplate') ALTER TABLE Config ADD UplateIsplate bit NOT NULL DEFAULT 0"
            CMDs.CommandText = mySQL
            CMDs.ExecuteNonQuery()

            mySQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'FiskUplate') ALTER TABLE Config ADD FiskUplate bit NOT NULL DEFAULT 0"
            CMDs.CommandText = mySQL
            CMDs.ExecuteNonQuery()

            mySQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'FiskIsplate') ALTER TABLE Config ADD FiskIsplate bit NOT NULL DEFAULT 0"
            CMDs.CommandText = mySQL
            CMDs.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        ' NovaUplataIsplata has its own Try and is attempted even if the three columns above
        ' failed.
        Try
            mySQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'NovaUplataIsplata') ALTER TABLE Config ADD NovaUplataIsplata bit NOT NULL DEFAULT 0"
            CMDs.CommandText = mySQL
            CMDs.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Creates the VrsteUplataIsplata and UplateIsplate tables, and after each one runs a batch of
    ''' named default constraints. Each table has its own Try, so a failure on the first table does
    ''' not keep the second from being created.
    ''' </summary>
    Private Sub UplataIsplata(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mySQL As String = ""
        Dim CMDs As New SqlClient.SqlCommand("", myConnection, mTransaction)
        CMDs.CommandTimeout = 0

        Try
            ' ID is the clustered primary key and is not an identity column, so rows must supply
            ' distinct ID values. The 0 default added below can satisfy only one row.
            mySQL = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'VrsteUplataIsplata' ) " & _
                    " CREATE TABLE [dbo].[VrsteUplataIsplata]( " & _
                    "	[ID] [bigint] NOT NULL, " & _
                    "	[MT] [bigint] NOT NULL, " & _
                    "	[Kasa] [int] NOT NULL, " & _
                    "	[Broj] [int] NOT NULL, " & _
                    "	[Opis] [nvarchar](100) NOT NULL, " & _
                    "	[Uplata] [bit] NOT NULL, " & _
                    "	[Isplata] [bit] NOT NULL, " & _
                    "	[ObaveznaIdentifikacija] [bit] NOT NULL, " & _
                    "	[Aktivno] [bit] NOT NULL, " & _
                    "	[Loyality] [bit] NOT NULL, " & _
                    "	[IDLoyalityConn] [bigint] NOT NULL, " & _
                    "	[DatumOrg] [datetime] NOT NULL, " & _
                    "	[UserOrg] [nvarchar](200) NOT NULL, " & _
                    "	[DatumLast] [datetime] NOT NULL, " & _
                    "	[UserLast] [nvarchar](200) NOT NULL, " & _
                    " CONSTRAINT [PK_VrsteUplataIsplata_1] PRIMARY KEY CLUSTERED  " & _
                    "( " & _
                    "	[ID] ASC " & _
                    ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                    ") ON [PRIMARY]"
            CMDs.CommandText = mySQL
            CMDs.ExecuteNonQuery()

            ' Every column gets a named default, so an INSERT may omit any of them. DatumOrg and
            ' DatumLast are datetime with DEFAULT (''), which SQL Server converts to 1900-01-01
            ' 00:00:00 for a row inserted without them. Like the SyncStatus defaults, this batch
            ' has no existence check, and its errors on a rerun go to the empty Catch.
            mySQL = " ALTER TABLE [dbo].[VrsteUplataIsplata] ADD  CONSTRAINT [DF_VrsteUplataIsplata_ID]  DEFAULT ((0)) FOR [ID];" & _
                    " ALTER TABLE [dbo].[VrsteUplataIsplata] ADD  CONSTRAINT [DF_VrsteUplataIsplata_MT]  DEFAULT ((0)) FOR [MT];" & _
                    " ALTER TABLE [dbo].[VrsteUplataIsplata] ADD  CONSTRAINT [DF_VrsteUplataIsplata_Kasa]  DEFAULT ((0)) FOR [Kasa];" & _
                    " ALTER TABLE [dbo].[VrsteUplataIsplata] ADD  CONSTRAINT [DF_VrsteUplataIsplata_Broj]  DEFAULT ((0)) FOR [Broj];" & _
                    " ALTER TABLE [dbo].[VrsteUplataIsplata] ADD  CONSTRAINT [DF_VrsteUplataIsplata_Opis]  DEFAULT ('') FOR [Opis];" & _
                    " ALTER TABLE [dbo].[VrsteUplataIsplata] ADD  CONSTRAINT [DF_VrsteUplataIsplata_Uplata]  DEFAULT ((0)) FOR [Uplata];" & _
                    " ALTER TABLE [dbo].[VrsteUplataIsplata] ADD  CONSTRAINT [DF_VrsteUplataIsplata_Isplata]  DEFAULT ((0)) FOR [Isplata];" & _
                    " ALTER TABLE [dbo].[VrsteUplataIsplata] ADD  CONSTRAINT [DF_VrsteUplataIsplata_ObaveznaIdentifikacija]  DEFAULT ((0)) FOR [ObaveznaIdentifikacija];" & _
                    " ALTER TABLE [dbo].[VrsteUplataIsplata] ADD  CONSTRAINT [DF_VrsteUplataIsplata_Aktivno]  DEFAULT ((0)) FOR [Aktivno];" & _
                    " ALTER TABLE [dbo].[VrsteUplataIsplata] ADD  CONSTRAINT [DF_VrsteUplataIsplata_Loyality]  DEFAULT ((0)) FOR [Loyality];" & _
                    " ALTER TABLE [dbo].[VrsteUplataIsplata] ADD  CONSTRAINT [DF_VrsteUplataIsplata_IDLoyalityConn]  DEFAULT ((0)) FOR [IDLoyalityConn];" & _
                    " ALTER TABLE [dbo].[VrsteUplataIsplata] ADD  CONSTRAINT [DF_VrsteUplataIsplata_DatumOrg]  DEFAULT ('') FOR [DatumOrg];" & _
                    " ALTER TABLE [dbo].[VrsteUplataIsplata] ADD  CONSTRAINT [DF_VrsteUplataIsplata_UserOrg]  DEFAULT ('') FOR [UserOrg];" & _
                    " ALTER TABLE [dbo].[VrsteUplataIsplata] ADD  CONSTRAINT [DF_VrsteUplataIsplata_DatumLast]  DEFAULT ('') FOR [DatumLast];" & _
                    " ALTER TABLE [dbo].[VrsteUplataIsplata] ADD  CONSTRAINT [DF_VrsteUplataIsplata_UserLast]  DEFAULT ('') FOR [UserLast]"
            CMDs.CommandText = mySQL
            CMDs.ExecuteNonQuery()

        Catch ex As Exception

        End Try


        Try
            ' Kasa is nvarchar(50) in this table, unlike the int Kasa of VrsteUplataIsplata, so
            ' the DEFAULT ((0)) added below is stored as the text '0'. Incoming and outgoing
            ' amounts are kept in two numeric(18,2) columns rather than one signed value.
            mySQL = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'UplateIsplate' ) " & _
                    " CREATE TABLE [dbo].[UplateIsplate]( " & _
                    "	[ID] [bigint] NOT NULL, " & _
                    "	[MT] [bigint] NOT NULL, " & _
                    "	[Kasa] [nvarchar](50) NOT NULL, " & _
                    "	[Z] [int] NOT NULL, " & _
                    "	[Datum] [datetime] NOT NULL, " & _
                    "	[Godina] [int] NOT NULL, " & _
                    "	[Broj] [bigint] NOT NULL, " & _
                    "	[Operater] [int] NOT NULL, " & _
                    "	[Uplata] [bit] NOT NULL, " & _
                    "	[IDUplateIsplate] [bigint] NOT NULL, " & _
                    "	[Napomena] [nvarchar](200) NOT NULL, " & _
                    "	[IDKartice] [nvarchar](200) NOT NULL, " & _
                    "	[ImeOsobe] [nvarchar](200) NOT NULL, " & _
                    "	[IDVrstePlacanja] [int] NOT NULL, " & _
                    "	[IznosUplata] [numeric](18, 2) NOT NULL, " & _
                    "	[IznosIsplata] [numeric](18, 2) NOT NULL, " & _
                    "	[ZKI] [nvarchar](100) NOT NULL, " & _
                    "	[JIR] [nvarchar](100) NOT NULL, " & _
                    "	[Storno] [bit] NOT NULL, " & _
                    "	[StornoVezaID] [bigint] NOT NULL, " & _
                    "	[OperaterStorno] [int] NOT NULL, " & _
                    "	[RazlogStorna] [nvarchar](200) NOT NULL, " & _
                    "	[SmartCommStatus] [int] NOT NULL, " & _
                    "	[PoslanoVanjskomSustavu] [int] NOT NULL, " & _
                    "	[LorrarenStatus] [int] NOT NULL, " & _
                    " CONSTRAINT [PK_UplateIsplate] PRIMARY KEY CLUSTERED  " & _
                    "( " & _
                    "	[ID] ASC " & _
                    ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                    ") ON [PRIMARY]"
            CMDs.CommandText = mySQL
            CMDs.ExecuteNonQuery()

            ' IDVrstePlacanja is the only column that defaults to -1. The other numeric and bit
            ' columns default to 0, the text columns to '', and Datum, through its '' default, to
            ' 1900-01-01.
            mySQL = " ALTER TABLE [dbo].[UplateIsplate] ADD  CONSTRAINT [DF_UplateIsplate_ID]  DEFAULT ((0)) FOR [ID];" & _
                    " ALTER TABLE [dbo].[UplateIsplate] ADD  CONSTRAINT [DF_UplateIsplate_MT]  DEFAULT ((0)) FOR [MT];" & _
                    " ALTER TABLE [dbo].[UplateIsplate] ADD  CONSTRAINT [DF_UplateIsplate_Kasa]  DEFAULT ((0)) FOR [Kasa];" & _
                    " ALTER TABLE [dbo].[UplateIsplate] ADD  CONSTRAINT [DF_UplateIsplate_Z]  DEFAULT ((0)) FOR [Z];" & _
                    " ALTER TABLE [dbo].[UplateIsplate] ADD  CONSTRAINT [DF_UplateIsplate_Datum]  DEFAULT ('') FOR [Datum];" & _
                    " ALTER TABLE [dbo].[UplateIsplate] ADD  CONSTRAINT [DF_UplateIsplate_Godina]  DEFAULT ((0)) FOR [Godina];" & _
                    " ALTER TABLE [dbo].[UplateIsplate] ADD  CONSTRAINT [DF_UplateIsplate_Broj]  DEFAULT ((0)) FOR [Broj];" & _
                    " ALTER TABLE [dbo].[UplateIsplate] ADD  CONSTRAINT [DF_UplateIsplate_Operater]  DEFAULT ((0)) FOR [Operater];" & _
                    " ALTER TABLE [dbo].[UplateIsplate] ADD  CONSTRAINT [DF_UplateIsplate_Uplata]  DEFAULT ((0)) FOR [Uplata];" & _
                    " ALTER TABLE [dbo].[UplateIsplate] ADD  CONSTRAINT [DF_UplateIsplate_IDUplateIsplate]  DEFAULT ((0)) FOR [IDUplateIsplate];" & _
                    " ALTER TABLE [dbo].[UplateIsplate] ADD  CONSTRAINT [DF_UplateIsplate_Napomena]  DEFAULT ('') FOR [Napomena];" & _
                    " ALTER TABLE [dbo].[UplateIsplate] ADD  CONSTRAINT [DF_UplateIsplate_IDKartice]  DEFAULT ('') FOR [IDKartice];" & _
                    " ALTER TABLE [dbo].[UplateIsplate] ADD  CONSTRAINT [DF_UplateIsplate_ImeOsobe]  DEFAULT ('') FOR [ImeOsobe];" & _
                    " ALTER TABLE [dbo].[UplateIsplate] ADD  CONSTRAINT [DF_UplateIsplate_IDVrstePlacanja]  DEFAULT ((-1)) FOR [IDVrstePlacanja];" & _
                    " ALTER TABLE [dbo].[UplateIsplate] ADD  CONSTRAINT [DF_UplateIsplate_IznosUplata]  DEFAULT ((0)) FOR [IznosUplata];" & _
                    " ALTER TABLE [dbo].[UplateIsplate] ADD  CONSTRAINT [DF_UplateIsplate_IznosIsplata]  DEFAULT ((0)) FOR [IznosIsplata];" & _
                    " ALTER TABLE [dbo].[UplateIsplate] ADD  CONSTRAINT [DF_UplateIsplate_ZKI]  DEFAULT ('') FOR [ZKI];" & _
                    " ALTER TABLE [dbo].[UplateIsplate] ADD  CONSTRAINT [DF_UplateIsplate_JIR]  DEFAULT ('') FOR [JIR];" & _
                    " ALTER TABLE [dbo].[UplateIsplate] ADD  CONSTRAINT [DF_UplateIsplate_Storno]  DEFAULT ((0)) FOR [Storno];" & _
                    " ALTER TABLE [dbo].[UplateIsplate] ADD  CONSTRAINT [DF_UplateIsplate_StornoVezaID]  DEFAULT ((0)) FOR [StornoVezaID];" & _
                    " ALTER TABLE [dbo].[UplateIsplate] ADD  CONSTRAINT [DF_UplateIsplate_OperaterStorno]  DEFAULT ((0)) FOR [OperaterStorno];" & _
                    " ALTER TABLE [dbo].[UplateIsplate] ADD  CONSTRAINT [DF_UplateIsplate_RazlogStorna]  DEFAULT ('') FOR [RazlogStorna];" & _
                    " ALTER TABLE [dbo].[UplateIsplate] ADD  CONSTRAINT [DF_UplateIsplate_SmartCommStatus]  DEFAULT ((0)) FOR [SmartCommStatus];" & _
                    " ALTER TABLE [dbo].[UplateIsplate] ADD  CONSTRAINT [DF_UplateIsplate_PoslanoVanjskom]  DEFAULT ((0)) FOR [PoslanoVanjskomSustavu];" & _
                    " ALTER TABLE [dbo].[UplateIsplate] ADD  CONSTRAINT [DF_UplateIsplate_LorrarenStatus]  DEFAULT ((0)) FOR [LorrarenStatus]"
            CMDs.CommandText = mySQL
            CMDs.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Drops MTDozvole, MT_Dozvole and GlavnaDB when they exist as user tables. Each drop has its
    ''' own Try, so if SQL Server refuses one, for example because a foreign key references that
    ''' table, the remaining drops still run.
    ''' </summary>
    Private Sub BrisiGlavnaDB_MTDozvole(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mySQL As String = ""
        Dim CMDs As New SqlClient.SqlCommand("", myConnection, mTransaction)
        CMDs.CommandTimeout = 0

        Try
            ' OBJECT_ID returns NULL for an absent name, which makes the EXISTS false and skips
            ' the DROP. type in (N'U') limits the match to user tables, so a view or other object
            ' with the same name is left in place.
            mySQL = " IF EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'[dbo].[MTDozvole]') AND type in (N'U')) DROP TABLE [dbo].[MTDozvole]"
            CMDs.CommandText = mySQL
            CMDs.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        Try
            mySQL = " IF EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'[dbo].[MT_Dozvole]') AND type in (N'U')) DROP TABLE [dbo].[MT_Dozvole]"
            CMDs.CommandText = mySQL
            CMDs.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        Try
            mySQL = " IF EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'[dbo].[GlavnaDB]') AND type in (N'U')) DROP TABLE [dbo].[GlavnaDB]"
            CMDs.CommandText = mySQL
            CMDs.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds EmailAdresa to Config and to Operateri, and SMTPServerPORT to Config. Each statement
    ''' has its own Try, so if one table is missing or the change fails, the other columns are still
    ''' attempted.
    ''' </summary>
    Private Sub Email_Config_MT(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mySQL As String = ""
        Dim CMDs As New SqlClient.SqlCommand("", myConnection, mTransaction)
        CMDs.CommandTimeout = 0

        Try
            ' nvarchar(50) caps a stored value at 50 characters, and existing rows receive an
            ' empty string.
            mySQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'EmailAdresa') ALTER TABLE Config ADD EmailAdresa nvarchar(50) NOT NULL DEFAULT ''"
            CMDs.CommandText = mySQL
            CMDs.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            mySQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Operateri' AND COLUMN_NAME = 'EmailAdresa') ALTER TABLE Operateri ADD EmailAdresa nvarchar(50) NOT NULL DEFAULT ''"
            CMDs.CommandText = mySQL
            CMDs.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' 587 is the standard SMTP submission port, and it is written into every existing
            ' Config row.
            mySQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'SMTPServerPORT') ALTER TABLE Config ADD SMTPServerPORT int NOT NULL DEFAULT 587"
            CMDs.CommandText = mySQL
            CMDs.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds Kolicina to MPRFaktura_Tekst as NOT NULL DEFAULT 1, so each row already in the table
    ''' gets Kolicina 1.
    ''' </summary>
    Private Sub MPRFakturaTekst_Kolicina(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mySQL As String = ""
        Dim CMDs As New SqlClient.SqlCommand("", myConnection, mTransaction)
        CMDs.CommandTimeout = 0

        Try
            mySQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRFaktura_Tekst' AND COLUMN_NAME = 'Kolicina') ALTER TABLE MPRFaktura_Tekst ADD Kolicina int NOT NULL DEFAULT 1"
            CMDs.CommandText = mySQL
            CMDs.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds an nvarchar(200) EORI column with default '' to Config and then to Adresar. Both share
    ''' one Try, so a failure on Config leaves Adresar untouched until a later run.
    ''' </summary>
    Private Sub EORI_Adresar_Config(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mySQL As String = ""
        Dim CMDs As New SqlClient.SqlCommand("", myConnection, mTransaction)
        CMDs.CommandTimeout = 0

        Try
            mySQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'EORI') ALTER TABLE Config ADD EORI nvarchar(200) NOT NULL DEFAULT ''"
            CMDs.CommandText = mySQL
            CMDs.ExecuteNonQuery()

            mySQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Adresar' AND COLUMN_NAME = 'EORI') ALTER TABLE Adresar ADD EORI nvarchar(200) NOT NULL DEFAULT ''"
            CMDs.CommandText = mySQL
            CMDs.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds the PDV2Dostava bit column, default 0, to RacuniG, MPRGlava and H_Glava in that order.
    ''' They share one Try, so a failure on RacuniG leaves the other two tables unaltered on this
    ''' run.
    ''' </summary>
    Private Sub RacuniPDV2(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mySQL As String = ""
        Dim CMDs As New SqlClient.SqlCommand("", myConnection, mTransaction)
        CMDs.CommandTimeout = 0

        Try
            mySQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'PDV2Dostava') ALTER TABLE RacuniG ADD PDV2Dostava bit NOT NULL DEFAULT 0"
            CMDs.CommandText = mySQL
            CMDs.ExecuteNonQuery()

            mySQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'PDV2Dostava') ALTER TABLE MPRGlava ADD PDV2Dostava bit NOT NULL DEFAULT 0"
            CMDs.CommandText = mySQL
            CMDs.ExecuteNonQuery()

            mySQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'H_Glava' AND COLUMN_NAME = 'PDV2Dostava') ALTER TABLE H_Glava ADD PDV2Dostava bit NOT NULL DEFAULT 0"
            CMDs.CommandText = mySQL
            CMDs.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds three printer-related columns to Config in one Try. Existing rows get RAWPOSIspis 0,
    ''' POSPrinterID 0 and WINNazivPrintera ''. A failure on one column skips those after it until
    ''' the next run.
    ''' </summary>
    Private Sub SO_PosPrinter(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mySQL As String = ""
        Dim CMDs As New SqlClient.SqlCommand("", myConnection, mTransaction)
        CMDs.CommandTimeout = 0

        Try
            mySQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'RAWPOSIspis') ALTER TABLE Config ADD RAWPOSIspis bit NOT NULL DEFAULT 0"
            CMDs.CommandText = mySQL
            CMDs.ExecuteNonQuery()

            mySQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'POSPrinterID') ALTER TABLE Config ADD POSPrinterID INT NOT NULL DEFAULT 0"
            CMDs.CommandText = mySQL
            CMDs.ExecuteNonQuery()

            mySQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'WINNazivPrintera') ALTER TABLE Config ADD WINNazivPrintera nvarchar(100) NOT NULL DEFAULT ''"
            CMDs.CommandText = mySQL
            CMDs.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub

End Module
