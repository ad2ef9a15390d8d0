' Brings an existing SQL Server database up to the schema the program expects. It creates missing
' tables, adds missing columns and seeds one lookup table. Each routine builds one SqlCommand on
' the connection it is given and on the shared mTransaction, then runs one or more Transact-SQL
' statements, reusing that command and changing only its CommandText. Every statement first checks
' INFORMATION_SCHEMA or the target rows, so running a routine again leaves the database unchanged.
' Exceptions are caught and discarded step by step, so the caller never sees a failure. Routines
' that add columns need their table to exist first; izdatnice creates IzdatniceG before altering
' it.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Sql
Imports ADODB

''' <summary>
''' Only MOL_Neuspjesno_Poslani_Br_RN is Public. Every other routine here is Private, so only code
''' inside this module can call it.
''' </summary>
Module modUpdateBaze

    ''' <summary>
    ''' Creates podstolovi_naziv with a nullable naziv for each key. The five-column primary key
    ''' allows one row per combination of mt, kasa, podbroj, stol and podstol. For example, rows for
    ''' stol 3 with podstol 1 and podstol 2 may coexist, but a second row for stol 3, podstol 1 is
    ''' rejected.
    ''' </summary>
    Private Sub _podstolovi_naziv(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSql As String = ""
        Dim myCommand As SqlCommand
        ' The command joins the transaction held in mTransaction, so its DDL commits or rolls back
        ' together with whatever else runs in that transaction. If myConnection is left as
        ' Nothing, ExecuteNonQuery throws, the Catch discards the exception and the routine
        ' changes nothing.
        myCommand = New SqlCommand("", myConnection, mTransaction)
        ' A CommandTimeout of 0 means no time limit. Every routine here sets it, so an ALTER that
        ' must write a default into every row of a large table is never cut off.
        myCommand.CommandTimeout = 0
        ' Checking INFORMATION_SCHEMA.COLUMNS by TABLE_NAME alone matches as soon as the table has
        ' any column, so it works as a test for whether the table exists.
        Try
            'podstolovi naziv
            sSql = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'podstolovi_naziv' ) CREATE TABLE [dbo].[podstolovi_naziv]( " & vbLf & "[mt] [int] NOT NULL, " & vbLf & "[kasa] [int] NOT NULL, " & vbLf & "[podbroj] [int] NOT NULL, " & vbLf & "[stol] [int] NOT NULL, " & vbLf & "[podstol] [int] NOT NULL, " & vbLf & "[naziv] [nvarchar](100) NULL, " & vbLf & "CONSTRAINT [PK_podstolovi_naziv] PRIMARY KEY CLUSTERED " & vbLf & "( " & vbLf & "[mt] ASC, " & vbLf & "[kasa] ASC, " & vbLf & "[podbroj] ASC, " & vbLf & "[stol] ASC, " & vbLf & "[podstol] ASC " & vbLf & ")WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY] " & vbLf & ") ON [PRIMARY] "
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Creates ambalaza_inventar. id is IDENTITY(1,1), so the first row gets 1, the next gets 2,
    ''' and inserts leave id out. The quantity and price columns are decimal(18,2): at most 16
    ''' digits before the point and 2 after, so 12.345 is stored as 12.35.
    ''' </summary>
    Private Sub _ambalaza_inventar(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSql As String = ""
        Dim myCommand As SqlCommand
        myCommand = New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0
        Try
            'ambalaza inventar
            sSql = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'ambalaza_inventar' ) CREATE TABLE [dbo].[ambalaza_inventar]( " & vbLf & "[id] [int] IDENTITY(1,1) NOT NULL, " & vbLf & "[vrsta_dokumenta] [int] NULL, " & vbLf & "[id_dokumenta] [bigint] NULL, " & vbLf & "[id_artikla] [bigint] NULL, " & vbLf & "[vrsta_artikla] [int] NULL, " & vbLf & "[ulaz] [decimal](18, 2) NULL, " & vbLf & "[izlaz] [decimal](18, 2) NULL, " & vbLf & "[nc] [decimal](18, 2) NULL, " & vbLf & "[pdv_id] [int] NULL, " & vbLf & "[pdv_stopa] [decimal](18, 2) NULL, " & vbLf & "[mpc] [decimal](18, 2) NULL, " & vbLf & "CONSTRAINT [PK_ambalaza] PRIMARY KEY CLUSTERED " & vbLf & "( " & vbLf & "[id] ASC " & vbLf & ")WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY] " & vbLf & ") ON [PRIMARY] "
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Adds the int column Ambalaza to Artikli_dodatno. Because the column is NOT NULL with DEFAULT
    ''' 0, SQL Server writes 0 into every existing row, and later inserts that omit the column also
    ''' get 0.
    ''' </summary>
    Private Sub _artikli_dodatno_ambalaza(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSql As String = ""
        Dim myCommand As SqlCommand
        myCommand = New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0
        ' The DEFAULT clause creates a default constraint with a system-generated name. Dropping
        ' this column later requires dropping that constraint first.
        Try
            '01_Artikli_dodatno
            sSql = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_dodatno' AND COLUMN_NAME = 'Ambalaza') " & _
                   " ALTER TABLE Artikli_dodatno ADD Ambalaza int NOT NULL DEFAULT 0 "
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub



    ''' <summary>
    ''' Adds the int columns Funk9 through Funk14 to Brivovik, six in all, each NOT NULL with
    ''' DEFAULT 0.
    ''' </summary>
    Private Sub _funkTipke_9_14(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSql As String = ""
        Dim myCommand As SqlCommand
        Dim i As Integer
        myCommand = New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        'funkcijske tipke za brivovik
        For i = 9 To 14
            ' The Try sits inside the loop. If adding one column fails, say Funk11, the exception
            ' is discarded and Funk12 to Funk14 are still attempted.
            Try
                ' The column name is built from i, so for i = 9 both the existence check and the
                ' ALTER name Funk9. The two names must stay in step, or the check would never
                ' match the column it adds.
                sSql = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Brivovik' AND COLUMN_NAME = 'Funk" & i.ToString & "') " & _
                       " ALTER TABLE Brivovik ADD Funk" & i.ToString & " int NOT NULL DEFAULT 0 "
                myCommand.CommandText = sSql
                myCommand.ExecuteNonQuery()
            Catch ex As Exception

            End Try
        Next


    End Sub

    ''' <summary>
    ''' Adds realdatumzaklj and realdatumstorno to IzdatniceG. izdatnice runs the same two
    ''' statements, so whichever routine runs second finds the columns and does nothing. If this
    ''' routine runs on a database without IzdatniceG, both ALTERs fail and the errors are
    ''' discarded.
    ''' </summary>
    Private Sub _izdatnice(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSql As String = ""
        Dim myCommand As SqlCommand
        myCommand = New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        ' Each column has its own Try, so a failure adding the first does not stop the second.
        ' Existing rows receive 1900-01-01 because the column is NOT NULL with that default.
        Try
            'realdatumzaklj
            sSql = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'IzdatniceG' AND COLUMN_NAME = 'realdatumzaklj') " & _
                   "ALTER TABLE IzdatniceG ADD realdatumzaklj datetime NOT NULL DEFAULT '1900-01-01' "
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        Try
            'realdatumstorno
            sSql = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'IzdatniceG' AND COLUMN_NAME = 'realdatumstorno') " & _
                   "ALTER TABLE IzdatniceG ADD realdatumstorno datetime NOT NULL DEFAULT '1900-01-01' "
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds msg_helpdesk to Config as nvarchar(255). Existing rows receive the default text written
    ''' in the statement, and the column cannot hold text longer than 255 characters.
    ''' </summary>
    Private Sub config_msg_helpdesk(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSql As String = ""
        Dim myCommand As SqlCommand
        myCommand = New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        Try
            'msg_helpdesk
            sSql = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'msg_helpdesk') " & _
                   " ALTER TABLE Config ADD msg_helpdesk nvarchar(255) NOT NULL DEFAULT 'HELPDESK: 01/555-0100' "
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Adds aktivno to PoreziPDV with DEFAULT 1. Every PoreziPDV row that existed before the
    ''' upgrade therefore ends up with aktivno = 1 rather than 0, and so does any later insert that
    ''' omits the column.
    ''' </summary>
    Private Sub porezi_pdv_aktivno(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSql As String = ""
        Dim myCommand As SqlCommand
        myCommand = New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        '10_porezi_pdv_aktivno
        Try
            sSql = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PoreziPDV' AND COLUMN_NAME = 'aktivno') " & _
                   " ALTER TABLE PoreziPDV ADD aktivno bit NOT NULL DEFAULT 1 "
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Creates narudzbe_popusti and Racuni_popusti, then makes sure an older Racuni_popusti has the
    ''' CardMonthSum and CardMonthBeforeSum columns. The steps must run in this order, because the
    ''' two ALTERs only matter for a table that existed before this routine ran.
    ''' </summary>
    Private Sub narudzbe_popusti(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSql As String = ""
        Dim myCommand As SqlCommand
        myCommand = New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        'narudzbe_popusti
        Try
            ' The key (id, vrsta_popusta) allows one row per vrsta_popusta for each id. For id 7,
            ' rows with vrsta_popusta 1 and 2 may coexist, but two rows with 1 may not.
            sSql = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'narudzbe_popusti') CREATE TABLE [dbo].[narudzbe_popusti]( " & vbLf & _
                   "[id] [int] NOT NULL, " & vbLf & _
                   "[vrsta_popusta] [int] NOT NULL, " & vbLf & _
                   "[vrijednost_popusta] [decimal](18, 2) NULL, " & vbLf & _
                   "CONSTRAINT [PK_narudzbe_popusti] PRIMARY KEY CLUSTERED " & vbLf & _
                   "( " & vbLf & _
                   "[id] ASC, " & vbLf & _
                   "[vrsta_popusta] ASC " & vbLf & _
                   ")WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY] " & vbLf & _
                   ") ON [PRIMARY] "
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        'Racuni_popusti
        Try
            ' On a table created here, CardMonthSum and CardMonthBeforeSum are NOT NULL without a
            ' default, so every insert must supply values for them. The two ALTERs below then find
            ' these columns already present and do nothing.
            sSql = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Racuni_popusti') CREATE TABLE [dbo].[racuni_popusti]( " & vbLf & _
                   "[id_racuna] [bigint] NOT NULL, " & vbLf & _
                   "[ime_tvrtke] [nvarchar](50) NULL, " & vbLf & _
                   "[ime_osobe] [nvarchar](50) NULL, " & vbLf & _
                   "[prepaid_popust] [decimal](18, 2) NULL, " & vbLf & _
                   "[loyalty_popust] [decimal](18, 2) NULL, " & vbLf & _
                   "[poseban_popust] [decimal](18, 2) NULL, " & vbLf & _
                   "[poseban_popust_naziv] [nvarchar](50) NULL, " & vbLf & _
                   "[poseban_popust_period] [nvarchar](50) NULL, " & vbLf & _
                   "[id_partnera] [nvarchar](50) NULL, " & vbLf & _
                   "[SaldoOld] [decimal](18, 2) NULL, " & vbLf & _
                   "[SaldoNew] [decimal](18, 2) NULL, " & vbLf & _
                   "[CardMonthSum] [decimal](18, 2) NOT NULL, " & vbLf & _
                   "[CardMonthBeforeSum] [decimal](18, 2) NOT NULL, " & vbLf & _
                   "CONSTRAINT [PK_racuni_popusti] PRIMARY KEY CLUSTERED " & vbLf & _
                   "( " & vbLf & _
                   "[id_racuna] ASC " & vbLf & _
                   ")WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY] " & vbLf & _
                   ") ON [PRIMARY] "
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        'CardMonthSum
        Try
            ' For a Racuni_popusti created before these columns existed, adding them NOT NULL
            ' DEFAULT 0 writes 0 into every existing row. In that database, inserts may omit the
            ' columns.
            sSql = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Racuni_popusti' AND COLUMN_NAME = 'CardMonthSum') " & _
                    " ALTER TABLE Racuni_popusti ADD CardMonthSum decimal(18,2) NOT NULL DEFAULT 0 "
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        'CardMonthBeforeSum
        Try
            sSql = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Racuni_popusti' AND COLUMN_NAME = 'CardMonthBeforeSum') " & _
                    " ALTER TABLE Racuni_popusti ADD CardMonthBeforeSum decimal(18,2) NOT NULL DEFAULT 0 "
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Creates uplate_utrska. id is filled by IDENTITY(1,1), the table declares no primary key, and
    ''' every other column accepts NULL.
    ''' </summary>
    Private Sub uplate_utrska(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSql As String = ""
        Dim myCommand As SqlCommand
        myCommand = New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        'uplate_utrska
        Try
            ' The vbLf only separates the check from CREATE TABLE. The IF still guards the single
            ' CREATE statement that follows it.
            sSql = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'uplate_utrska')" & vbLf & _
                    "CREATE TABLE [dbo].[uplate_utrska]( " & vbLf & _
                    "[id] [int] IDENTITY(1,1) NOT NULL, " & vbLf & _
                    "[mt] [int] NULL, " & vbLf & _
                    "[datum] [datetime] NULL, " & vbLf & _
                    "[uplaceno] [decimal](18, 2) NULL, " & vbLf & _
                    "[user_unosa] [int] NULL, " & vbLf & _
                    "[datum_unosa] [datetime] NULL, " & vbLf & _
                    "[deleted] [bit] NULL " & vbLf & _
                    ") ON [PRIMARY] "

            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Adds user_brisanja to NarudzbeCook. Rows that exist before the upgrade get 0, and so do
    ''' inserts that omit the column.
    ''' </summary>
    Private Sub user_brisanja_narudzbecook(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSql As String = ""
        Dim myCommand As SqlCommand
        myCommand = New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        'user_brisanja_narudzbecook
        Try
            sSql = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'NarudzbeCook' AND COLUMN_NAME = 'user_brisanja') " & _
                   " ALTER TABLE NarudzbeCook ADD user_brisanja int NOT NULL DEFAULT 0 "
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Creates IzdatniceG and IzdatniceS, then adds the later columns to them; unlike most routines
    ''' here, its table checks use INFORMATION_SCHEMA.TABLES. The CREATE statements hold only the
    ''' first set of columns, so a new database also gets smartcommstatus, kolicina_pak, udio_jmj,
    ''' realdatumzaklj and realdatumstorno through the ALTERs. Those ALTERs must therefore come
    ''' after the CREATEs.
    ''' </summary>
    Private Sub izdatnice(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSql As String = ""
        Dim myCommand As SqlCommand
        myCommand = New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        'IzdatniceG
        Try
            ' The primary key is (mt, godina, broj), so broj may repeat across years or across mt
            ' values but not within one year and mt. id is not part of the key. TEXTIMAGE_ON
            ' places the nvarchar(max) data of napomena on PRIMARY.
            sSql = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'IzdatniceG') " & vbLf & _
                   "CREATE TABLE [dbo].[IzdatniceG]( " & vbLf & _
                   "[id] [bigint] NOT NULL, " & vbLf & _
                   "[mt] [int] NOT NULL, " & vbLf & _
                   "[godina] [int] NOT NULL, " & vbLf & _
                   "[broj] [int] NOT NULL, " & vbLf & _
                   "[datum] [datetime] NULL, " & vbLf & _
                   "[napomena] [nvarchar](max) NULL, " & vbLf & _
                   "[zakljuceno] [bit] NULL, " & vbLf & _
                   "[storno] [bit] NULL, " & vbLf & _
                   "[userorg] [nvarchar](100) NULL, " & vbLf & _
                   "[datumorg] [datetime] NULL, " & vbLf & _
                   "[userlast] [nvarchar](100) NULL, " & vbLf & _
                   "[datumlast] [datetime] NULL, " & vbLf & _
                   "[userzaklj] [nvarchar](100) NULL, " & vbLf & _
                   "[datumzaklj] [datetime] NULL, " & vbLf & _
                   "[userstorno] [nvarchar](100) NULL, " & vbLf & _
                   "[datumstorno] [datetime] NULL, " & vbLf & _
                   "CONSTRAINT [PK_izdatnicaG] PRIMARY KEY CLUSTERED " & vbLf & _
                   "( " & vbLf & _
                   "[mt] ASC, " & vbLf & _
                   "[godina] ASC, " & vbLf & _
                   "[broj] ASC " & vbLf & _
                   ")WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY] " & vbLf & _
                   ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY] "
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        'IzdatniceS
        Try
            ' IzdatniceS is keyed on (id, rb), allowing one row per rb within each id. No foreign
            ' key ties its id to IzdatniceG.
            sSql = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'IzdatniceS') " & vbLf & _
                   "CREATE TABLE [dbo].[IzdatniceS]( " & vbLf & _
                   "[id] [bigint] NOT NULL, " & vbLf & _
                   "[rb] [int] NOT NULL, " & vbLf & _
                   "[idartikla] [bigint] NULL, " & vbLf & _
                   "[naziv_artikla] [nvarchar](50) NULL, " & vbLf & _
                   "[kolicina] [decimal](18, 2) NULL, " & vbLf & _
                   "[jmj] [nvarchar](10) NULL, " & vbLf & _
                   "[nc] [decimal](18, 2) NULL, " & vbLf & _
                   "CONSTRAINT [PK_IzdatniceS] PRIMARY KEY CLUSTERED " & vbLf & _
                   "( " & vbLf & _
                   "[id] ASC, " & vbLf & _
                   "[rb] ASC " & vbLf & _
                   ")WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY] " & vbLf & _
                   ") ON [PRIMARY] "
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try


        'IzdatniceG: smartcommstatus
        Try
            sSql = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'IzdatniceG' AND COLUMN_NAME = 'smartcommstatus') " & _
                   "ALTER TABLE IzdatniceG ADD smartcommstatus INT NOT NULL DEFAULT 0 "
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        'IzdatniceS: kolicina_pak
        Try
            ' kolicina_pak and udio_jmj are nullable with no default, so rows that exist before
            ' the upgrade hold NULL, and code reading these columns must allow for that.
            ' decimal(18,3) keeps three decimal places, so 1.2345 is stored as 1.235.
            sSql = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'IzdatniceS' AND COLUMN_NAME = 'kolicina_pak') " & _
                   "ALTER TABLE IzdatniceS ADD kolicina_pak decimal(18,3) "
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        'IzdatniceS: udio_jmj
        Try
            sSql = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'IzdatniceS' AND COLUMN_NAME = 'udio_jmj') " & _
                   "ALTER TABLE IzdatniceS ADD udio_jmj decimal(18,3) "
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        'realdatumzaklj
        Try
            ' These are the same statements as in _izdatnice. The IF NOT EXISTS check makes
            ' whichever pair runs second do nothing.
            sSql = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'IzdatniceG' AND COLUMN_NAME = 'realdatumzaklj') " & _
                   "ALTER TABLE IzdatniceG ADD realdatumzaklj datetime NOT NULL DEFAULT '1900-01-01' "
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        'realdatumstorno
        Try
            sSql = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'IzdatniceG' AND COLUMN_NAME = 'realdatumstorno') " & _
                   "ALTER TABLE IzdatniceG ADD realdatumstorno datetime NOT NULL DEFAULT '1900-01-01' "
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Adds MM to Narudzbe as NOT NULL with DEFAULT 0, so existing rows and inserts that omit the
    ''' column hold 0.
    ''' </summary>
    Private Sub Narudzbe_mm(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSql As String = ""
        Dim myCommand As SqlCommand
        myCommand = New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        'narudzbe mm
        Try
            sSql = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Narudzbe' AND COLUMN_NAME = 'MM') " & _
                    " ALTER TABLE Narudzbe ADD MM int NOT NULL DEFAULT 0 "
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Adds MOL_BrojTransakcije to MPRGlava. RacuniG_Nadogradnja_za_MOL adds a column with the same
    ''' name and type to RacuniG. In both tables, existing rows start at 0.
    ''' </summary>
    Private Sub MPRGlava_Nadogradnja_za_MOL(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSql As String = ""
        Dim myCommand As SqlCommand
        myCommand = New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        'MOL Broj transakcije
        Try
            sSql = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'MOL_BrojTransakcije') " & _
                    " ALTER TABLE MPRGlava ADD MOL_BrojTransakcije int NOT NULL DEFAULT 0 "
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub


    Private Sub RacuniG_Nadogradnja_za_MOL(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSql As String = ""
        Dim myCommand As SqlCommand
        myCommand = New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        'MOL Broj transakcije
        Try
            sSql = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'MOL_BrojTransakcije') " & _
                    " ALTER TABLE RacuniG ADD MOL_BrojTransakcije int NOT NULL DEFAULT 0 "
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Creates MolNeuspjesnoPoslaniBrRN with two int columns and no key, so the same
    ''' BrojTransakcije and BrojRN pair can be stored more than once.
    ''' </summary>
    Public Sub MOL_Neuspjesno_Poslani_Br_RN(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSql As String = ""
        Dim myCommand As SqlCommand
        myCommand = New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        'Neuspjesno poslani brojevi racuna
        Try
            sSql = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MolNeuspjesnoPoslaniBrRN' ) CREATE TABLE [dbo].[MolNeuspjesnoPoslaniBrRN]( " & vbLf & _
                   "[BrojTransakcije] [int] NOT NULL, " & vbLf & _
                   "[BrojRN] [int] NOT NULL )"
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Creates FiskalniPrinteri and seeds rows with ID 0 through 7. Each insert checks its own ID
    ''' first, so rows already present are left as they are, even if their Naziv or Drzava_ID
    ''' differ, and only missing IDs are added.
    ''' </summary>
    Private Sub FiskalniPrinteri(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSql As String = ""
        Dim myCommand As SqlCommand
        myCommand = New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0


        'Fiskalni printeri
        Try
            ' The table declares no key. Only the per-ID checks below keep the seeded IDs from
            ' repeating.
            sSql = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'FiskalniPrinteri') CREATE TABLE [dbo].[FiskalniPrinteri]( " & vbLf & _
                   "[ID] [int] NOT NULL, " & vbLf & _
                   "[Naziv] [nvarchar](50) NOT NULL, " & vbLf & _
                   "[Drzava_ID] [int] NOT NULL )"

            ' All nine statements share one Try, so if any of them throws, every insert after it
            ' is skipped for this run. A later run adds the missing rows, since each check looks
            ' only at its own ID.
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()

            ' Each INSERT lists its columns explicitly, so it keeps working if columns are added
            ' to FiskalniPrinteri later, as long as those columns accept NULL or have a default.
            sSql = "IF  NOT EXISTS (SELECT * FROM FiskalniPrinteri WHERE ID = 0)INSERT INTO FiskalniPrinteri (ID,Naziv,Drzava_ID) VALUES (0,'DATECS MP - 55LD',1)"
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()

            sSql = "IF  NOT EXISTS (SELECT * FROM FiskalniPrinteri WHERE ID = 1)INSERT INTO FiskalniPrinteri (ID,Naziv,Drzava_ID) VALUES (1,'STAR SP700R',1)"
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()

            sSql = "IF  NOT EXISTS (SELECT * FROM FiskalniPrinteri WHERE ID = 2)INSERT INTO FiskalniPrinteri (ID,Naziv,Drzava_ID) VALUES (2,'Me P1000 CMD',1)"
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()

            sSql = "IF  NOT EXISTS (SELECT * FROM FiskalniPrinteri WHERE ID = 3)INSERT INTO FiskalniPrinteri (ID,Naziv,Drzava_ID) VALUES (3,'Me P1000 ON-LINE',1)"
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()

            sSql = "IF  NOT EXISTS (SELECT * FROM FiskalniPrinteri WHERE ID = 4)INSERT INTO FiskalniPrinteri (ID,Naziv,Drzava_ID) VALUES (4,'KIMTEC TREMOL T260F',1)"
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()

            sSql = "IF  NOT EXISTS (SELECT * FROM FiskalniPrinteri WHERE ID = 5)INSERT INTO FiskalniPrinteri (ID,Naziv,Drzava_ID) VALUES (5,'DATECS FP - 550',5)"
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()

            sSql = "IF NOT EXISTS (SELECT * FROM FiskalniPrinteri WHERE ID = 6)INSERT INTO FiskalniPrinteri (ID,Naziv,Drzava_ID) VALUES (6,'TRING',1)"
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()

            sSql = "IF NOT EXISTS (SELECT * FROM FiskalniPrinteri WHERE ID = 7)INSERT INTO FiskalniPrinteri (ID,Naziv,Drzava_ID) VALUES (7,'NSC',1)"
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()


        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Adds podstol to Narudzbe as NOT NULL with DEFAULT 0, so existing rows and inserts that omit
    ''' the column hold 0.
    ''' </summary>
    Private Sub narudzbe_podstol(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSql As String = ""
        Dim myCommand As SqlCommand
        myCommand = New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        'Narudzbe: polje podstol
        Try
            sSql = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Narudzbe' AND COLUMN_NAME = 'podstol') " & _
                   "ALTER TABLE Narudzbe ADD podstol INT NOT NULL DEFAULT 0 "
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Adds oib_ctrl to Operateri with DEFAULT 1. Every Operateri row that existed before the
    ''' upgrade gets 1, as does any later insert that omits the column.
    ''' </summary>
    Private Sub operateri_oib_ctrl(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSql As String = ""
        Dim myCommand As SqlCommand
        myCommand = New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        'Uklanjanje OIB validacije u Keyboardu
        Try
            sSql = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Operateri' AND COLUMN_NAME = 'oib_ctrl') " & _
                   "ALTER TABLE Operateri ADD oib_ctrl bit NOT NULL DEFAULT 1 "
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

End Module
