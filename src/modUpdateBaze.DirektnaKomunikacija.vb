' These routines upgrade a SQL Server database to a newer layout. They add columns, rebuild one
' primary key and create one table. Each routine builds a single SqlCommand tied to the given
' connection and the shared mTransaction, then reuses it by swapping CommandText for each T-SQL
' statement. Most statements first check INFORMATION_SCHEMA.COLUMNS, so running them again changes
' nothing. Empty Catch blocks swallow every error. Callers must open the connection before
' calling, because ExecuteNonQuery needs an open connection. If mTransaction is set, it must
' belong to that same connection.
Imports System.Data.SqlClient
Imports SmartOffice.modOperateri
Imports SmartOffice.modGeneral
Imports System.Data.OleDb

Partial Module modUpdateBaze

    ''' <summary>
    ''' Adds a Promjena bit column to a fixed list of tables, then adds four columns to
    ''' UdaljeneKonekcije. Every statement has its own Try, so a failure on one table does not stop
    ''' the rest. For example, if EAN does not exist in this database, the existence check finds no
    ''' column, the ALTER TABLE fails, the error is swallowed, and EANZbirni is still processed. If
    ''' myConnection is left as Nothing, each ExecuteNonQuery throws and each Catch absorbs it, so
    ''' the routine changes nothing.
    ''' </summary>
    Public Sub DirektnaKomunikacija(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim StrSQL As String = ""
        ' One command object serves every statement below; only its CommandText changes. Passing
        ' mTransaction matters because SqlCommand refuses to execute on a connection with a
        ' pending transaction unless the command is enlisted in it.
        Dim myCommand As New SqlCommand("", myConnection, mTransaction)
        ' Zero removes the timeout. Adding a NOT NULL column with a default writes that value into
        ' every existing row, which can run long on large tables.
        myCommand.CommandTimeout = 0

        ' Each table is wrapped in its own Try block, so the blocks run in any order with the same
        ' result. To cover another table, copy one block and change both occurrences of the table
        ' name.
        Try
            ' The IF NOT EXISTS guard makes the statement idempotent. On the first run the column
            ' is missing, so it is added and every existing row gets 0 from the default. On later
            ' runs the SELECT finds the column and the ALTER is skipped. The default constraint
            ' here is unnamed, so SQL Server generates its name, and dropping it later requires
            ' looking that name up.
            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'Artikli_Dobavljaci' AND COLUMN_NAME = 'Promjena')  " & _
            "ALTER TABLE Artikli_Dobavljaci ADD " & _
            "Promjena bit NOT NULL DEFAULT ((0))"
            ' ExecuteNonQuery's return value is ignored. Success or failure shows only as the
            ' presence or absence of an exception, and exceptions are discarded.
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'Artikli_Dodatno' AND COLUMN_NAME = 'Promjena')  " & _
            "ALTER TABLE Artikli_Dodatno ADD " & _
            "Promjena bit NOT NULL DEFAULT ((0))"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'Artikli_Identifikatori' AND COLUMN_NAME = 'Promjena')  " & _
            "ALTER TABLE Artikli_Identifikatori ADD " & _
            "Promjena bit NOT NULL DEFAULT ((0))"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'Adresar' AND COLUMN_NAME = 'Promjena')  " & _
            "ALTER TABLE Adresar ADD " & _
            "Promjena bit NOT NULL DEFAULT ((0))"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'EAN' AND COLUMN_NAME = 'Promjena')  " & _
            "ALTER TABLE EAN ADD " & _
            "Promjena bit NOT NULL DEFAULT ((0))"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'EANZbirni' AND COLUMN_NAME = 'Promjena')  " & _
            "ALTER TABLE EANZbirni ADD " & _
            "Promjena bit NOT NULL DEFAULT ((0))"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'Favoriti' AND COLUMN_NAME = 'Promjena')  " & _
            "ALTER TABLE Favoriti ADD " & _
            "Promjena bit NOT NULL DEFAULT ((0))"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try


        Try
            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'GrupeGastroArtikala' AND COLUMN_NAME = 'Promjena')  " & _
            "ALTER TABLE GrupeGastroArtikala ADD " & _
            "Promjena bit NOT NULL DEFAULT ((0))"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'OpcijeArtiklaGastro' AND COLUMN_NAME = 'Promjena')  " & _
            "ALTER TABLE OpcijeArtiklaGastro ADD " & _
            "Promjena bit NOT NULL DEFAULT ((0))"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' The table name must match exactly in both the guard and the ALTER. If they differ,
            ' the guard checks one table and the ALTER targets another, so the column can be added
            ' repeatedly or never.
            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'HH' AND COLUMN_NAME = 'Promjena')  " & _
            "ALTER TABLE HH ADD " & _
            "Promjena bit NOT NULL DEFAULT ((0))"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'HHGlava' AND COLUMN_NAME = 'Promjena')  " & _
            "ALTER TABLE HHGlava ADD " & _
            "Promjena bit NOT NULL DEFAULT ((0))"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'HHStavke' AND COLUMN_NAME = 'Promjena')  " & _
            "ALTER TABLE HHStavke ADD " & _
            "Promjena bit NOT NULL DEFAULT ((0))"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try


        Try
            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'Identifikatori' AND COLUMN_NAME = 'Promjena')  " & _
            "ALTER TABLE Identifikatori ADD " & _
            "Promjena bit NOT NULL DEFAULT ((0))"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try


        Try
            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'IdentifikatoriGrupe' AND COLUMN_NAME = 'Promjena')  " & _
            "ALTER TABLE IdentifikatoriGrupe ADD " & _
            "Promjena bit NOT NULL DEFAULT ((0))"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'JMJ' AND COLUMN_NAME = 'Promjena')  " & _
            "ALTER TABLE JMJ ADD " & _
            "Promjena bit NOT NULL DEFAULT ((0))"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' Brivovik gets the same Promjena flag as the other tables. The UdaljeneKonekcije column
        ' BrBrivovik, added further down, is a separate bigint and is not linked to this flag by
        ' any code here.
        Try
            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'Brivovik' AND COLUMN_NAME = 'Promjena')  " & _
            "ALTER TABLE Brivovik ADD " & _
            "Promjena bit NOT NULL DEFAULT ((0))"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try


        Try
            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'LoyalityCard' AND COLUMN_NAME = 'Promjena')  " & _
            "ALTER TABLE LoyalityCard ADD " & _
            "Promjena bit NOT NULL DEFAULT ((0))"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'CjenikLoyality' AND COLUMN_NAME = 'Promjena')  " & _
            "ALTER TABLE CjenikLoyality ADD " & _
            "Promjena bit NOT NULL DEFAULT ((0))"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'MenuDesigner' AND COLUMN_NAME = 'Promjena')  " & _
            "ALTER TABLE MenuDesigner ADD " & _
            "Promjena bit NOT NULL DEFAULT ((0))"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' The table MT gets a Promjena flag here, while UdaljeneKonekcije later gets its own
        ' column named MT. Despite the shared name, these are different objects.
        Try
            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'MT' AND COLUMN_NAME = 'Promjena')  " & _
            "ALTER TABLE MT ADD " & _
            "Promjena bit NOT NULL DEFAULT ((0))"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try


        Try
            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'MTOper' AND COLUMN_NAME = 'Promjena')  " & _
            "ALTER TABLE MTOper ADD " & _
            "Promjena bit NOT NULL DEFAULT ((0))"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'Normativi' AND COLUMN_NAME = 'Promjena')  " & _
            "ALTER TABLE Normativi ADD " & _
            "Promjena bit NOT NULL DEFAULT ((0))"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'NormativiS' AND COLUMN_NAME = 'Promjena')  " & _
            "ALTER TABLE NormativiS ADD " & _
            "Promjena bit NOT NULL DEFAULT ((0))"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'Odjeli' AND COLUMN_NAME = 'Promjena')  " & _
            "ALTER TABLE Odjeli ADD " & _
            "Promjena bit NOT NULL DEFAULT ((0))"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try


        Try
            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'Operateri' AND COLUMN_NAME = 'Promjena')  " & _
            "ALTER TABLE Operateri ADD " & _
            "Promjena bit NOT NULL DEFAULT ((0))"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'OperateriOpcije' AND COLUMN_NAME = 'Promjena')  " & _
            "ALTER TABLE OperateriOpcije ADD " & _
            "Promjena bit NOT NULL DEFAULT ((0))"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'PoreziPDV' AND COLUMN_NAME = 'Promjena')  " & _
            "ALTER TABLE PoreziPDV ADD " & _
            "Promjena bit NOT NULL DEFAULT ((0))"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'PoreziPP' AND COLUMN_NAME = 'Promjena')  " & _
            "ALTER TABLE PoreziPP ADD " & _
            "Promjena bit NOT NULL DEFAULT ((0))"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'POSPrinteri' AND COLUMN_NAME = 'Promjena')  " & _
            "ALTER TABLE POSPrinteri ADD " & _
            "Promjena bit NOT NULL DEFAULT ((0))"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'PredefPoruke' AND COLUMN_NAME = 'Promjena')  " & _
            "ALTER TABLE PredefPoruke ADD " & _
            "Promjena bit NOT NULL DEFAULT ((0))"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'RepkaKartice' AND COLUMN_NAME = 'Promjena')  " & _
            "ALTER TABLE RepkaKartice ADD " & _
            "Promjena bit NOT NULL DEFAULT ((0))"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'Sortiranje' AND COLUMN_NAME = 'Promjena')  " & _
            "ALTER TABLE Sortiranje ADD " & _
            "Promjena bit NOT NULL DEFAULT ((0))"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'Tecaj' AND COLUMN_NAME = 'Promjena')  " & _
            "ALTER TABLE Tecaj ADD " & _
            "Promjena bit NOT NULL DEFAULT ((0))"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try


        Try
            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'VrstePlacanja' AND COLUMN_NAME = 'Promjena')  " & _
            "ALTER TABLE VrstePlacanja ADD " & _
            "Promjena bit NOT NULL DEFAULT ((0))"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'CjenikPriprema' AND COLUMN_NAME = 'Promjena')  " & _
            "ALTER TABLE CjenikPriprema ADD " & _
            "Promjena bit NOT NULL DEFAULT ((0))"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' The remaining blocks in this routine all alter UdaljeneKonekcije. Existing rows start
        ' with SlanjeDirektnaKomunikacija set to 0, the same as the Promjena flags above.
        Try
            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'UdaljeneKonekcije' AND COLUMN_NAME = 'SlanjeDirektnaKomunikacija')  " & _
            "ALTER TABLE UdaljeneKonekcije ADD " & _
            "SlanjeDirektnaKomunikacija bit NOT NULL DEFAULT ((0))"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' MT and BrBrivovik are bigint with default 0, so existing connection rows get 0 in both until
        ' they are set.
        Try
            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
           "WHERE TABLE_NAME = 'UdaljeneKonekcije' AND COLUMN_NAME = 'MT')  " & _
           "ALTER TABLE UdaljeneKonekcije ADD " & _
           "MT bigint NOT NULL DEFAULT ((0))"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
           "WHERE TABLE_NAME = 'UdaljeneKonekcije' AND COLUMN_NAME = 'BrBrivovik')  " & _
           "ALTER TABLE UdaljeneKonekcije ADD " & _
           "BrBrivovik bigint NOT NULL DEFAULT ((0))"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            ' Unlike the other columns, Centrala's default constraint has a fixed name,
            ' DF_UdaljeneKonekcije_Centrala, so it can be dropped by name later. If a constraint
            ' with that name already exists anywhere in the schema, the ALTER fails and the error
            ' is swallowed, leaving Centrala missing.
            StrSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                  "WHERE TABLE_NAME = 'UdaljeneKonekcije' AND COLUMN_NAME = 'Centrala') " & _
                  "ALTER TABLE UdaljeneKonekcije ADD " & _
                  "Centrala bit NOT NULL CONSTRAINT DF_UdaljeneKonekcije_Centrala  DEFAULT ((0))"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Rebuilds the UreIre primary key so that VrstaDokumenta becomes a fifth key column, then adds
    ''' VrstaDokumenta to Placanja. The drop must run before the add, because a table can hold only
    ''' one primary key.
    ''' </summary>
    Public Sub UreIrePlacanja_VrstaDokumenta(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim StrSQL As String = ""
        Dim myCommand As New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        ' If PK_UreIre does not exist, the guard skips the drop and nothing fails. Execution then
        ' continues to the separate add block below.
        Try
            ' sys.indexes is checked because a primary key constraint is backed by an index with
            ' the same name. object_id limits the match to dbo.UreIre.
            StrSQL = "IF  EXISTS (SELECT * FROM sys.indexes WHERE object_id = OBJECT_ID(N'[dbo].[UreIre]') " & _
                     "AND name = N'PK_UreIre') " & _
                     "ALTER TABLE [dbo].[UreIre] DROP CONSTRAINT [PK_UreIre]"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' This add has no existence guard. Every run drops and recreates the key, which rebuilds
        ' the clustered index and physically reorders the table each time.
        Try
            ' The add fails in three cases: UreIre has no VrstaDokumenta column, any of the five
            ' columns allows NULL, or existing rows repeat the same MT, Godina, Ura, Broj and
            ' VrstaDokumenta values. In each case the error is swallowed after the drop above has
            ' already run. IGNORE_DUP_KEY = OFF means later inserts that duplicate the five-part
            ' key raise an error instead of being skipped.
            StrSQL = "ALTER TABLE [dbo].[UreIre] ADD  CONSTRAINT [PK_UreIre] PRIMARY KEY CLUSTERED  " & _
                     "( [MT] ASC, [Godina] ASC, [Ura] ASC, [Broj] ASC, [VrstaDokumenta] Asc )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, " & _
                     "ONLINE = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' Guarded like the other column additions. Existing Placanja rows get VrstaDokumenta 0,
        ' and inserts that leave the column out also get 0.
        Try
            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'Placanja' AND COLUMN_NAME = 'VrstaDokumenta')  " & _
            "ALTER TABLE Placanja ADD " & _
            "VrstaDokumenta int NOT NULL DEFAULT ((0))"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Adds three receipt-footer text columns to MT, each nvarchar(255) NOT NULL with an
    ''' empty-string default. All three statements share one Try, so an error on Footer1 means
    ''' Footer2 and Footer3 are never attempted in that call.
    ''' </summary>
    Public Sub MT_Footer(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim StrSQL As String = ""
        Dim myCommand As New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        ' Because each statement is guarded, a later call fills in whatever columns are still
        ' missing. For example, if Footer1 exists and Footer2 does not, the first ALTER is skipped
        ' and Footer2 and Footer3 are both added.
        Try
            ' DEFAULT ('') fills every existing MT row with an empty string, which satisfies NOT
            ' NULL. Rows inserted without a footer value also get an empty string.
            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'MT' AND COLUMN_NAME = 'Footer1')  " & _
            "ALTER TABLE MT ADD " & _
            "Footer1 nvarchar(255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()

            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'MT' AND COLUMN_NAME = 'Footer2')  " & _
            "ALTER TABLE MT ADD " & _
            "Footer2 nvarchar(255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()

            StrSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'MT' AND COLUMN_NAME = 'Footer3')  " & _
            "ALTER TABLE MT ADD " & _
            "Footer3 nvarchar(255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Creates the SmartVerzije table, with four nvarchar(50) NOT NULL columns and no key, then
    ''' attaches named empty-string defaults to those columns. Unlike the other routines, this one
    ''' has no existence check.
    ''' </summary>
    Public Sub SmartVerzije(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim StrSQL As String = ""
        Dim myCommand As New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        ' The CREATE and the defaults share one Try. On any run after the first, CREATE TABLE
        ' fails because the object already exists, and the default statement is skipped as well.
        ' The defaults are therefore only added in the same call that creates the table.
        Try
            ' The table is created in the PRIMARY filegroup. Its columns allow no NULLs, so until
            ' the defaults below exist, every insert must supply all four values.
            StrSQL = "CREATE TABLE [dbo].[SmartVerzije]( " & _
                "[SO] [nvarchar](50) NOT NULL, " & _
                "[SP] [nvarchar](50) NOT NULL, " & _
                "[SC] [nvarchar](50) NOT NULL, " & _
                "[SR] [nvarchar](50) NOT NULL " & _
                ") ON [PRIMARY]"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()

            ' The four ALTER statements run as one batch separated by semicolons. Once they
            ' succeed, an insert that omits any of SO, SP, SC or SR stores an empty string instead
            ' of failing the NOT NULL rule. The constraint names are fixed, so a second attempt to
            ' add them would fail.
            StrSQL = "ALTER TABLE [dbo].[SmartVerzije] ADD  CONSTRAINT [DF_SmartVerzije_SO]  DEFAULT ('') FOR [SO]; " & _
                     "ALTER TABLE [dbo].[SmartVerzije] ADD  CONSTRAINT [DF_SmartVerzije_SP]  DEFAULT ('') FOR [SP]; " & _
                     "ALTER TABLE [dbo].[SmartVerzije] ADD  CONSTRAINT [DF_SmartVerzije_SC]  DEFAULT ('') FOR [SC]; " & _
                     "ALTER TABLE [dbo].[SmartVerzije] ADD  CONSTRAINT [DF_SmartVerzije_SR]  DEFAULT ('') FOR [SR]"
            myCommand.CommandText = StrSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub

End Module
