' Brings an existing SQL Server database up to the schema the rest of the program expects. It adds
' missing columns, creates missing tables, changes two quantity columns to numeric(18,5) and
' back-fills one text column. Each method builds a SqlCommand on the caller's connection, enlisted
' in the module-wide mTransaction, and turns off the command timeout. All but the back-fill guard
' their T-SQL with an existence check against INFORMATION_SCHEMA or the sys catalog views, so
' those steps can be run again on an up-to-date database. Every error is caught and discarded, so
' a failing statement is simply skipped and the caller is never told. Update_MT_FiskalnaOznaka
' only finds work once MT_FiskalizacijaSLO has added the MTFiskalnaOznaka column.
Imports SmartOffice.modSmartOffice
Imports SmartBaza
Imports SmartBaza.BrojacTipovi
Imports System.Data.SqlClient
Imports System
Imports System.Windows.Forms
Imports System.Math
Partial Module modUpdateBaze

    ''' <summary>
    ''' Adds six nvarchar(100) settings columns to Config, each NOT NULL with an empty-string
    ''' default, so existing Config rows receive '' instead of breaking the NOT NULL rule. All six
    ''' statements share one Try, so the first one that throws skips the rest. A later run retries
    ''' the skipped ones, because each has its own existence check.
    ''' </summary>
    Private Sub Config_Servisi(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mUpit As String = ""
        Dim mCMD As SqlClient.SqlCommand
        ' A Nothing connection, or a transaction that belongs to another connection, makes
        ' ExecuteNonQuery throw; the Catch below swallows that and nothing changes. If
        ' mTransaction is Nothing the commands run outside any transaction.
        mCMD = New SqlClient.SqlCommand("", myConnection, mTransaction)
        ' Zero removes the command timeout, so schema changes on large tables wait as long as the
        ' server needs instead of failing after the default 30 seconds.
        mCMD.CommandTimeout = 0

        Try
            ' The existence check keeps the ALTER from failing with a duplicate column error when
            ' the update runs a second time; every ADD in this module relies on the same guard.
            mUpit = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'EndPLoyalty') ALTER TABLE Config ADD EndPLoyalty nvarchar(100) NOT NULL DEFAULT ''"
            mCMD.CommandText = mUpit
            mCMD.ExecuteNonQuery()

            mUpit = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'EndPComm') ALTER TABLE Config ADD EndPComm nvarchar(100) NOT NULL DEFAULT ''"
            mCMD.CommandText = mUpit
            mCMD.ExecuteNonQuery()

            mUpit = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'LoySRVUser') ALTER TABLE Config ADD LoySRVUser nvarchar(100) NOT NULL DEFAULT ''"
            mCMD.CommandText = mUpit
            mCMD.ExecuteNonQuery()

            mUpit = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'LoySRVPwd') ALTER TABLE Config ADD LoySRVPwd nvarchar(100) NOT NULL DEFAULT ''"
            mCMD.CommandText = mUpit
            mCMD.ExecuteNonQuery()

            mUpit = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'CommSRVUser') ALTER TABLE Config ADD CommSRVUser nvarchar(100) NOT NULL DEFAULT ''"
            mCMD.CommandText = mUpit
            mCMD.ExecuteNonQuery()

            mUpit = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'CommSRVPwd') ALTER TABLE Config ADD CommSRVPwd nvarchar(100) NOT NULL DEFAULT ''"
            mCMD.CommandText = mUpit
            mCMD.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Adds the bit column donacija to OtpisG; the default gives every existing row 0.
    ''' </summary>
    Private Sub OtpisG_donacija(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mUpit As String = ""
        Dim mCMD As SqlClient.SqlCommand
        mCMD = New SqlClient.SqlCommand("", myConnection, mTransaction)
        mCMD.CommandTimeout = 0

        Try
            mUpit = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'OtpisG' AND COLUMN_NAME = 'donacija') " & _
                                " ALTER TABLE OtpisG ADD donacija bit NOT NULL DEFAULT 0 "

            mCMD.CommandText = mUpit
            mCMD.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Adds id_fintrosak to Artikli_Dodatno with 0 for existing rows. The FinTroskovi identity
    ''' starts at 1 and steps by 1, so 0 lies below every id it hands out. No foreign key links the
    ''' two tables.
    ''' </summary>
    Public Sub artikli_dodatno_fintrosak(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mUpit As String = ""
        Dim mCMD As SqlClient.SqlCommand
        mCMD = New SqlClient.SqlCommand("", myConnection, mTransaction)
        mCMD.CommandTimeout = 0

        Try
            mUpit = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_Dodatno' AND COLUMN_NAME = 'id_fintrosak') " & _
                                " ALTER TABLE Artikli_Dodatno ADD id_fintrosak int NOT NULL DEFAULT 0 "

            mCMD.CommandText = mUpit
            mCMD.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Creates the FinTroskovi table with an identity key (seed 1, step 1), a required
    ''' 100-character description and a required 50-character account field.
    ''' </summary>
    Private Sub FinTroskovi(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mUpit As String = ""
        Dim mCMD As SqlClient.SqlCommand
        mCMD = New SqlClient.SqlCommand("", myConnection, mTransaction)
        mCMD.CommandTimeout = 0

        Try
            ' Testing COLUMNS with only TABLE_NAME is true as soon as a table of that name has any
            ' column, which makes it a table existence test, whatever the schema.
            mUpit = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'FinTroskovi') " & _
                        "CREATE TABLE [dbo].[FinTroskovi]( " & vbLf & _
                        "[id_fintrosak] [int] IDENTITY(1,1) NOT NULL, " & vbLf & _
                        "[opis_fintrosak] [nvarchar](100) NOT NULL, " & vbLf & _
                        "[konto_fintrosak] [nvarchar](50) NOT NULL, " & vbLf & _
                        "CONSTRAINT [PK_FinTroskovi] PRIMARY KEY CLUSTERED " & vbLf & _
                        "( " & vbLf & _
                        "[id_fintrosak] ASC " & vbLf & _
                        ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & vbLf & _
                        ") ON [PRIMARY] "
            mCMD.CommandText = mUpit
            mCMD.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Adds the flag obavezna_registracija_medija to Artikli_Dodatno, with 0 for existing articles.
    ''' </summary>
    Public Sub artikli_dodatno_obavezna_registracija_medija(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mUpit As String = ""
        Dim mCMD As SqlClient.SqlCommand
        mCMD = New SqlClient.SqlCommand("", myConnection, mTransaction)
        mCMD.CommandTimeout = 0

        Try
            mUpit = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_Dodatno' AND COLUMN_NAME = 'obavezna_registracija_medija') " & _
                                " ALTER TABLE Artikli_Dodatno ADD obavezna_registracija_medija bit NOT NULL DEFAULT 0 "

            mCMD.CommandText = mUpit
            mCMD.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Adds naknadno_fakturiranje to VrstePlacanja with default 1, where the other flags in this
    ''' module default to 0, so every existing payment type starts with the flag set.
    ''' </summary>
    Public Sub vrste_placanja_naknadno_fakturiranje(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mUpit As String = ""
        Dim mCMD As SqlClient.SqlCommand
        mCMD = New SqlClient.SqlCommand("", myConnection, mTransaction)
        mCMD.CommandTimeout = 0

        Try
            mUpit = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'VrstePlacanja' AND COLUMN_NAME = 'naknadno_fakturiranje') " & _
                                " ALTER TABLE VrstePlacanja ADD naknadno_fakturiranje bit NOT NULL DEFAULT 1 "

            mCMD.CommandText = mUpit
            mCMD.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Creates VrstePlacanja_KontaMT, which holds an account string per MT and IDPlacanja pair
    ''' under its own identity key. Only id_konto_vrp_mt is in the primary key, so the table itself
    ''' does not stop two rows for the same MT and IDPlacanja.
    ''' </summary>
    Private Sub VrstePlacanja_KontaMT(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mUpit As String = ""
        Dim mCMD As SqlClient.SqlCommand
        mCMD = New SqlClient.SqlCommand("", myConnection, mTransaction)
        mCMD.CommandTimeout = 0

        Try
            mUpit = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'VrstePlacanja_KontaMT') " & _
                        "CREATE TABLE [dbo].[VrstePlacanja_KontaMT]( " & vbLf & _
                        "[id_konto_vrp_mt] [int] IDENTITY(1,1) NOT NULL, " & vbLf & _
                        "[MT] [bigint] NOT NULL, " & vbLf & _
                        "[IDPlacanja] [int] NOT NULL, " & vbLf & _
                        "[konto] [nvarchar](50) NOT NULL, " & vbLf & _
                        "CONSTRAINT [PK_VrstePlacanja_KontaMT] PRIMARY KEY CLUSTERED " & vbLf & _
                        "( " & vbLf & _
                        "[id_konto_vrp_mt] ASC " & vbLf & _
                        ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & vbLf & _
                        ") ON [PRIMARY] "
            mCMD.CommandText = mUpit
            mCMD.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Creates ErrorLog with an identity key and nvarchar(max) text columns; TEXTIMAGE_ON places
    ''' that large text data on the PRIMARY filegroup. The primary key has no explicit name, so SQL
    ''' Server generates one.
    ''' </summary>
    Private Sub THOR_errorlog(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mUpit As String = ""
        Dim mCMD As SqlClient.SqlCommand
        mCMD = New SqlClient.SqlCommand("", myConnection, mTransaction)
        mCMD.CommandTimeout = 0
        Try
            mUpit = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'ErrorLog') " & _
                        "CREATE TABLE [dbo].[ErrorLog]( " & vbLf & _
                        "[IDSQL] [int] IDENTITY(1,1) NOT NULL, " & vbLf & _
                        "[Aplikacija] [nvarchar](50) NOT NULL, " & vbLf & _
                        "[Funkcija] [nvarchar](max) NOT NULL, " & vbLf & _
                        "[Poruka] [nvarchar](max) NOT NULL, " & vbLf & _
                        "[Vrijeme] [datetime] NOT NULL, " & vbLf & _
                        "PRIMARY KEY CLUSTERED " & vbLf & _
                        "( " & vbLf & _
                        "[IDSQL] ASC " & vbLf & _
                        ")WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY] " & vbLf & _
                        ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY] "
            mCMD.CommandText = mUpit
            mCMD.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds BrojDozvole to Operateri, with an empty string for existing operators.
    ''' </summary>
    Public Sub OperateriBrojDozvole(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mUpit As String = ""
        Dim mCMD As SqlClient.SqlCommand
        mCMD = New SqlClient.SqlCommand("", myConnection, mTransaction)
        mCMD.CommandTimeout = 0

        Try
            mUpit = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Operateri' AND COLUMN_NAME = 'BrojDozvole') " & _
                                " ALTER TABLE Operateri ADD BrojDozvole nvarchar(50) NOT NULL DEFAULT '' "

            mCMD.CommandText = mUpit
            mCMD.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Adds the OpasnaTvar flag to Artikli_Dodatno; existing articles get 0.
    ''' </summary>
    Public Sub ArtikliOpasnaTvar(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mUpit As String = ""
        Dim mCMD As SqlClient.SqlCommand
        mCMD = New SqlClient.SqlCommand("", myConnection, mTransaction)
        mCMD.CommandTimeout = 0

        Try
            mUpit = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_Dodatno' AND COLUMN_NAME = 'OpasnaTvar') " & _
                                " ALTER TABLE Artikli_Dodatno ADD OpasnaTvar bit NOT NULL DEFAULT (0)"

            mCMD.CommandText = mUpit
            mCMD.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Adds boja_teksta to Favoriti as an int, and every existing Favoriti row receives the default
    ''' -16777216.
    ''' </summary>
    Private Sub boja_teksta_brze_tipke(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mUpit As String = ""
        Dim mCMD As SqlClient.SqlCommand
        mCMD = New SqlClient.SqlCommand("", myConnection, mTransaction)
        mCMD.CommandTimeout = 0

        Try
            mUpit = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Favoriti' AND COLUMN_NAME = 'boja_teksta')" & _
                                " ALTER TABLE Favoriti ADD boja_teksta int NOT NULL DEFAULT -16777216"

            mCMD.CommandText = mUpit
            mCMD.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Creates broj_osoba with an identity id and int, datetime and bit columns for z, mt, brkase,
    ''' stol, the head count, the first and last order times and a finished flag. All columns but id
    ''' accept NULL, and no primary key or unique constraint is declared, so nothing in the table
    ''' prevents duplicate rows.
    ''' </summary>
    Private Sub broj_osoba(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mUpit As String = ""
        Dim mCMD As SqlClient.SqlCommand
        mCMD = New SqlClient.SqlCommand("", myConnection, mTransaction)
        mCMD.CommandTimeout = 0

        Try
            mUpit = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'broj_osoba') " & _
                    "CREATE TABLE [dbo].[broj_osoba](" & _
          "[id] [int] IDENTITY(1,1) NOT NULL, " & _
          "[z] [int] NULL, " & _
          "[mt] [int] NULL, " & _
          "[brkase] [int] NULL, " & _
          "[stol] [int] NULL, " & _
          "[broj_osoba] [int] NULL, " & _
          "[prva_narudzba] [datetime] NULL, " & _
          "[zadnja_narudzba] [datetime] NULL, " & _
          "[zavrseno] [bit] NULL " & _
      ") ON [PRIMARY]"
            mCMD.CommandText = mUpit
            mCMD.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Adds the Dostava flag to PlanStolovaG, with 0 for existing rows.
    ''' </summary>
    Public Sub Dostava_PlanStolovaG(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mUpit As String = ""
        Dim mCMD As SqlClient.SqlCommand
        mCMD = New SqlClient.SqlCommand("", myConnection, mTransaction)
        mCMD.CommandTimeout = 0

        Try
            mUpit = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PlanStolovaG' AND COLUMN_NAME = 'Dostava')" & _
                                " ALTER TABLE PlanStolovaG ADD Dostava bit NOT NULL DEFAULT 0"

            mCMD.CommandText = mUpit
            mCMD.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Creates OdjeliBrzeTipke keyed on ID, MT, Kasa and Tipka together, so each combination of
    ''' those four values holds one row. Inserting the same four values again fails, because
    ''' IGNORE_DUP_KEY is OFF. Its defaults are named constraints, whereas the ADD COLUMN defaults
    ''' elsewhere in this module get server-generated names.
    ''' </summary>
    Private Sub OdjeliBrzeTipke(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mUpit As String = ""
        Dim mCMD As SqlClient.SqlCommand
        mCMD = New SqlClient.SqlCommand("", myConnection, mTransaction)
        mCMD.CommandTimeout = 0

        Try
            ' INFORMATION_SCHEMA.TABLES also lists views, so a view named OdjeliBrzeTipke would
            ' also make the CREATE be skipped.
            mUpit = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'OdjeliBrzeTipke' ) " & _
                " CREATE TABLE [dbo].[OdjeliBrzeTipke]( " & _
            vbTab & "[ID] [bigint] NOT NULL CONSTRAINT [DF_OdjeliBrzeTipke_ID]  DEFAULT ((0)), " & _
            vbTab & "[MT] [int] NOT NULL, " & _
            vbTab & "[Kasa] [int] NOT NULL, " & _
            vbTab & "[Tipka] [int] NOT NULL CONSTRAINT [DF_OdjeliBrzeTipke_Tipka]  DEFAULT ((0)), " & _
            vbTab & "[TipkaTekst] [nvarchar](30) NOT NULL CONSTRAINT [DF_OdjeliBrzeTipke_TipkaTekst]  DEFAULT (''), " & _
            vbTab & "[TipkaBoja] [int] NOT NULL CONSTRAINT [DF_OdjeliBrzeTipke_TipkaBoja]  DEFAULT ((0)), " & _
            " CONSTRAINT [PK_OdjeliBrzeTipke] PRIMARY KEY CLUSTERED " & _
            " ( " & _
            vbTab & "[ID] ASC, " & _
            vbTab & "[MT] ASC, " & _
            vbTab & "[Kasa] ASC, " & _
            vbTab & "[Tipka] ASC " & _
            ")WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY] " & _
            ") ON [PRIMARY]"

            mCMD.CommandText = mUpit
            mCMD.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Gives OtpremnicaN and VPRNorm an identity IDStavke column each, then changes Kolicina in
    ''' both tables to numeric(18,5) NOT NULL and puts back a zero default. The three parts sit in
    ''' separate Try blocks, so a failure in one does not stop the others.
    ''' </summary>
    Private Sub VPRNorm_OtpremnicaN_Kolicina(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mUpit As String = ""
        Dim mCMD As SqlClient.SqlCommand
        mCMD = New SqlClient.SqlCommand("", myConnection, mTransaction)
        mCMD.CommandTimeout = 0

        Try
            ' Adding an IDENTITY column numbers the existing rows during the ALTER. SQL Server
            ' allows one identity column per table, so if OtpremnicaN already has another one this
            ' throws, and the VPRNorm statement in the same Try is skipped.
            mUpit = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'OtpremnicaN' AND COLUMN_NAME = 'IDStavke') ALTER TABLE OtpremnicaN ADD IDStavke bigint IDENTITY(1,1) NOT NULL"
            mCMD.CommandText = mUpit
            mCMD.ExecuteNonQuery()

            mUpit = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'VPRNorm' AND COLUMN_NAME = 'IDStavke') ALTER TABLE VPRNorm ADD IDStavke bigint IDENTITY(1,1) NOT NULL"
            mCMD.CommandText = mUpit
            mCMD.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' numeric(18,5) keeps 13 digits before the point and 5 after, so 9999999999999.99999
            ' is the largest value. Existing NULLs or larger values make the ALTER COLUMN fail,
            ' and the Catch then re-adds the default if none is bound to the column.
            mUpit = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'OtpremnicaN' AND COLUMN_NAME = 'Kolicina') " & _
                    " declare @default_name varchar(256) " & _
                    "(select @default_name = [name] from sys.default_constraints " & _
                    " where parent_object_id = object_id('OtpremnicaN') " & _
                    " and col_name(parent_object_id, parent_column_id) = 'Kolicina') " & _
                    " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'OtpremnicaN' AND COLUMN_NAME = 'Kolicina') " & _
                    " exec('alter table OtpremnicaN drop constraint ' + @default_name) " & _
                    " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'OtpremnicaN' AND COLUMN_NAME = 'Kolicina') " & _
                    " ALTER TABLE OtpremnicaN ALTER COLUMN Kolicina numeric(18,5) NOT NULL "
            ' The batch first reads the name of any default bound to Kolicina from
            ' sys.default_constraints and drops it. SQL Server refuses to change the type of a
            ' column that a default depends on, and unnamed defaults carry generated names. Each
            ' step repeats the column check, because a T-SQL IF governs only the one statement
            ' after it.
            mCMD.CommandText = mUpit
            mCMD.ExecuteNonQuery()
            ' The default goes back in a separate batch under a fixed name. On a later run the
            ' lookup above finds that name, drops it, and this statement adds it again.
            mUpit = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'OtpremnicaN' AND COLUMN_NAME = 'Kolicina') " & _
                    "BEGIN ALTER TABLE OtpremnicaN ADD  CONSTRAINT [DF_OtpremnicaN_Kolicina10]  DEFAULT (0) FOR [Kolicina] END"
            mCMD.CommandText = mUpit
            mCMD.ExecuteNonQuery()
        Catch ex As Exception
            Try
                mUpit = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'OtpremnicaN' AND COLUMN_NAME = 'Kolicina') " & _
                        " AND NOT EXISTS (SELECT * FROM sys.default_constraints WHERE parent_object_id = object_id('OtpremnicaN') " & _
                        " AND col_name(parent_object_id, parent_column_id) = 'Kolicina') " & _
                        "BEGIN ALTER TABLE OtpremnicaN ADD  CONSTRAINT [DF_OtpremnicaN_Kolicina10]  DEFAULT (0) FOR [Kolicina] END"
                mCMD.CommandText = mUpit
                ' The inner Catch discards any error here, for example when the table or column
                ' does not exist, so the VPRNorm block below still runs.
                mCMD.ExecuteNonQuery()
            Catch ex2 As Exception

            End Try
        End Try

        ' Same sequence for VPRNorm.Kolicina, with its own name DF_VPRNorm_Kolicina10, because
        ' constraint names must be unique within a schema.
        Try
            mUpit = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'VPRNorm' AND COLUMN_NAME = 'Kolicina') " & _
                    " declare @default_name varchar(256) " & _
                    "(select @default_name = [name] from sys.default_constraints " & _
                    " where parent_object_id = object_id('VPRNorm') " & _
                    " and col_name(parent_object_id, parent_column_id) = 'Kolicina') " & _
                    " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'VPRNorm' AND COLUMN_NAME = 'Kolicina') " & _
                    " exec('alter table VPRNorm drop constraint ' + @default_name) " & _
                    " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'VPRNorm' AND COLUMN_NAME = 'Kolicina') " & _
                    " ALTER TABLE VPRNorm ALTER COLUMN Kolicina numeric(18,5) NOT NULL "
            mCMD.CommandText = mUpit
            mCMD.ExecuteNonQuery()
            mUpit = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'VPRNorm' AND COLUMN_NAME = 'Kolicina') " & _
                    "BEGIN ALTER TABLE VPRNorm ADD  CONSTRAINT [DF_VPRNorm_Kolicina10]  DEFAULT (0) FOR [Kolicina] END"
            mCMD.CommandText = mUpit
            mCMD.ExecuteNonQuery()
        Catch ex As Exception
            Try
                mUpit = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'VPRNorm' AND COLUMN_NAME = 'Kolicina') " & _
                        " AND NOT EXISTS (SELECT * FROM sys.default_constraints WHERE parent_object_id = object_id('VPRNorm') " & _
                        " AND col_name(parent_object_id, parent_column_id) = 'Kolicina') " & _
                        "BEGIN ALTER TABLE VPRNorm ADD  CONSTRAINT [DF_VPRNorm_Kolicina10]  DEFAULT (0) FOR [Kolicina] END"
                mCMD.CommandText = mUpit
                mCMD.ExecuteNonQuery()
            Catch ex2 As Exception

            End Try
        End Try

    End Sub

    ''' <summary>
    ''' Back-fills MTFiskalnaOznaka with the MT column converted to text wherever it is still empty.
    ''' An MT of 12 holding '' becomes '12', while a row that already has a value is left alone. If
    ''' the column from MT_FiskalizacijaSLO is missing, the UPDATE fails and the error is swallowed,
    ''' so this must run after that method. A second run finds no empty rows and changes nothing.
    ''' </summary>
    Private Sub Update_MT_FiskalnaOznaka(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mUpit As String = ""
        Dim mCMD As SqlClient.SqlCommand
        mCMD = New SqlClient.SqlCommand("", myConnection, mTransaction)
        mCMD.CommandTimeout = 0

        Try
            mUpit = "UPDATE MT SET MTFiskalnaOznaka=cast(MT as nvarchar(20)) WHERE MTFiskalnaOznaka='' "
            mCMD.CommandText = mUpit
            mCMD.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds five NOT NULL nvarchar columns to MT with '' as default. Their lengths of 20, 4, 5, 4
    ''' and 1 cap what can be stored, and under SQL Server's default settings a longer value is
    ''' rejected with a truncation error. A throw in one ALTER skips the ones after it until the
    ''' next run.
    ''' </summary>
    Private Sub MT_FiskalizacijaSLO(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mUpit As String = ""
        Dim mCMD As SqlClient.SqlCommand
        mCMD = New SqlClient.SqlCommand("", myConnection, mTransaction)
        mCMD.CommandTimeout = 0

        Try
            ' Existing MT rows receive '', which is exactly the value Update_MT_FiskalnaOznaka
            ' looks for when it back-fills.
            mUpit = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MT' AND COLUMN_NAME = 'MTFiskalnaOznaka') " & _
                    "ALTER TABLE MT ADD MTFiskalnaOznaka nvarchar(20) NOT NULL DEFAULT ''"
            mCMD.CommandText = mUpit
            mCMD.ExecuteNonQuery()

            mUpit = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MT' AND COLUMN_NAME = 'BrojKatOpcine') " & _
                    "ALTER TABLE MT ADD BrojKatOpcine nvarchar(4) NOT NULL DEFAULT ''"
            mCMD.CommandText = mUpit
            mCMD.ExecuteNonQuery()
            mUpit = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MT' AND COLUMN_NAME = 'BrojCestice') " & _
                    "ALTER TABLE MT ADD BrojCestice nvarchar(5) NOT NULL DEFAULT ''"
            mCMD.CommandText = mUpit
            mCMD.ExecuteNonQuery()
            mUpit = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MT' AND COLUMN_NAME = 'BrojPodCestice') " & _
                    "ALTER TABLE MT ADD BrojPodCestice nvarchar(4) NOT NULL DEFAULT ''"
            mCMD.CommandText = mUpit
            mCMD.ExecuteNonQuery()
            mUpit = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MT' AND COLUMN_NAME = 'TipPokretne') " & _
                    "ALTER TABLE MT ADD TipPokretne nvarchar(1) NOT NULL DEFAULT ''"
            mCMD.CommandText = mUpit
            mCMD.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds Tipka, TipkaTekst and TipkaBoja to Odjeli with defaults 0, '' and 0. These have the
    ''' same types and lengths as the columns of the same names in OdjeliBrzeTipke.
    ''' </summary>
    Private Sub Odjeli_BrzeTipke(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mUpit As String = ""
        Dim mCMD As SqlClient.SqlCommand
        mCMD = New SqlClient.SqlCommand("", myConnection, mTransaction)
        mCMD.CommandTimeout = 0

        Try
            mUpit = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Odjeli' AND COLUMN_NAME = 'Tipka') ALTER TABLE Odjeli ADD Tipka int NOT NULL DEFAULT 0"
            mCMD.CommandText = mUpit
            mCMD.ExecuteNonQuery()

            mUpit = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Odjeli' AND COLUMN_NAME = 'TipkaTekst') ALTER TABLE Odjeli ADD TipkaTekst nvarchar(30) NOT NULL DEFAULT ''"
            mCMD.CommandText = mUpit
            mCMD.ExecuteNonQuery()

            mUpit = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Odjeli' AND COLUMN_NAME = 'TipkaBoja') ALTER TABLE Odjeli ADD TipkaBoja int NOT NULL DEFAULT 0"
            mCMD.CommandText = mUpit
            mCMD.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Creates AzbarSZ with every column NOT NULL and given a default. The primary key spans nine
    ''' columns, every one except Istoceno. Two rows that differ only in Kolicina, say 0.5 and 1.0,
    ''' are therefore distinct rows, while changing Istoceno on a row never alters its key. azNlu
    ''' and azSize default to -1, not 0.
    ''' </summary>
    Private Sub AzbarSZ(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mUpit As String = ""
        Dim mCMD As SqlClient.SqlCommand
        mCMD = New SqlClient.SqlCommand("", myConnection, mTransaction)
        mCMD.CommandTimeout = 0
        Try
            ' DEFAULT ((0)) on the datetime column DatumFisk converts to 1900-01-01 00:00, the
            ' datetime value for zero. A row inserted without DatumFisk gets that date, and the
            ' date becomes part of the row's key.
            mUpit = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'AzbarSZ' ) " & _
                        " CREATE TABLE [dbo].[AzbarSZ]( " & _
                        vbTab & "[MT] [int] NOT NULL CONSTRAINT [DF_AzbarSZ_MT]  DEFAULT ((0)), " & _
                        vbTab & "[Kasa] [int] NOT NULL CONSTRAINT [DF_AzbarSZ_Kasa]  DEFAULT ((0)), " & _
                        vbTab & "[Port] [int] NOT NULL CONSTRAINT [DF_AzbarSZ_Port]  DEFAULT ((0)), " & _
                        vbTab & "[IDArtikla] [bigint] NOT NULL CONSTRAINT [DF_AzbarSZ_IDArtikla]  DEFAULT ((0)), " & _
                        vbTab & "[Kolicina] [numeric](18, 3) NOT NULL CONSTRAINT [DF_AzbarSZ_Kolicina]  DEFAULT ((0)), " & _
                        vbTab & "[azNlu] [int] NOT NULL CONSTRAINT [DF_AzbarSZ_azNlu]  DEFAULT ((-1)), " & _
                        vbTab & "[azSize] [int] NOT NULL CONSTRAINT [DF_AzbarSZ_azSize]  DEFAULT ((-1)), " & _
                        vbTab & "[Z] [int] NOT NULL CONSTRAINT [DF_Azbar_Z]  DEFAULT ((0)), " & _
                        vbTab & "[DatumFisk] [datetime] NOT NULL CONSTRAINT [DF_AzbarSZ_DatumFisk]  DEFAULT ((0)), " & _
                        vbTab & "[Istoceno] [bit] NOT NULL CONSTRAINT [DF_AzbarSZ_Istoceno]  DEFAULT ((0))," & _
                        " CONSTRAINT [PK_AzbarSZ_1] PRIMARY KEY CLUSTERED " & _
                        " ( " & _
                        vbTab & "[MT] ASC, " & _
                        vbTab & "[Kasa] ASC, " & _
                        vbTab & "[Port] ASC, " & _
                        vbTab & "[IDArtikla] ASC, " & _
                        vbTab & "[Kolicina] ASC, " & _
                        vbTab & "[azNlu] ASC, " & _
                        vbTab & "[azSize] ASC, " & _
                        vbTab & "[Z] ASC, " & _
                        vbTab & "[DatumFisk] ASC " & _
                        ")WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY] " & _
                        ") ON [PRIMARY]"
            mCMD.CommandText = mUpit
            mCMD.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub

End Module
