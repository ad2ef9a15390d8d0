' Brings a SQL Server database schema forward by adding columns, tables and default constraints.
' Each routine builds a fresh SqlCommand on the optional connection and the module-level
' mTransaction, sets no time limit, and runs T-SQL guarded by INFORMATION_SCHEMA or sysobjects
' checks, so a column or table is only added when it is missing. Failures are swallowed by empty
' Catch blocks, except during the PTT column retyping, where an XtraMessageBox shows the error.
' Steps inside one Try depend on each other, because an exception skips the rest of that Try; a
' separate Try lets later steps still run. These routines do not call one another.
Imports SmartOffice.modUtility
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports SmartOffice.modVariousIO
Imports SmartOffice.modXML

Partial Module modUpdateBaze

    ''' <summary>
    ''' Adds DodatniPopustDana to LoyalityCard, then creates LoyalityDodatniPopust with an identity
    ''' key and zero defaults on its five other non-key columns. The column step has its own Try, so
    ''' a failure there does not stop the table from being created.
    ''' </summary>
    Private Sub LoyalityDodatniPopust( _
  Optional ByVal myConnection As SqlConnection = Nothing)

        Dim varS As String = ""
        ' One command is reused for every step by swapping CommandText. Passing mTransaction makes
        ' each statement join that transaction.
        Dim myCommand As New SqlCommand("", myConnection, mTransaction)
        ' A timeout of 0 removes the client-side limit, so an ALTER TABLE on a large table is not
        ' cut off after the default 30 seconds.
        myCommand.CommandTimeout = 0
        '********************************************************
        Try
            ' Because the new column is NOT NULL with DEFAULT 0, SQL Server fills every existing
            ' LoyalityCard row with 0. The default constraint gets a system-generated name.
            varS = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                       "WHERE TABLE_NAME = 'LoyalityCard' AND COLUMN_NAME = 'DodatniPopustDana') " & _
                       "ALTER TABLE LoyalityCard ADD DodatniPopustDana int NOT NULL DEFAULT 0"

            myCommand.CommandText = varS
            ' When no connection is passed, myConnection stays Nothing, ExecuteNonQuery throws,
            ' and the empty Catch ends this step without any message.
            myCommand.ExecuteNonQuery()

        Catch ex As System.Exception
        End Try
        '********************************************************

        Try
            varS = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES " & _
                       "WHERE TABLE_NAME = 'LoyalityDodatniPopust' ) " & _
                       " CREATE TABLE [dbo].[LoyalityDodatniPopust]( " & _
                       "	[Kartica] [nvarchar](100) NOT NULL, " & _
                       "	[ID] [bigint] IDENTITY(1,1) NOT NULL, " & _
                       "	[MinIznos] [numeric](18, 2) NOT NULL, " & _
                       "	[MaxIznos] [numeric](18, 2) NOT NULL, " & _
                       "	[Popust] [numeric](18, 2) NOT NULL, " & _
                       "	[Aktivno] [bit] NOT NULL, " & _
                       "	[VrstaPopusta] [int] NOT NULL, " & _
                       " CONSTRAINT [PK_LoyalityDodatniPopust] PRIMARY KEY CLUSTERED  " & _
                       "( " & _
                       "	[ID] ASC " & _
                       ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                       ") ON [PRIMARY]"

            myCommand.CommandText = varS
            myCommand.ExecuteNonQuery()

            'CONSTRAINTS
            '********************************************************
            varS = " ALTER TABLE [dbo].[LoyalityDodatniPopust] ADD  CONSTRAINT [DF_LoyalityDodatniPopust_MinIznos]  DEFAULT ((0)) FOR [MinIznos]; " & _
                       "ALTER TABLE [dbo].[LoyalityDodatniPopust] ADD  CONSTRAINT [DF_LoyalityDodatniPopust_MaxIznos]  DEFAULT ((0)) FOR [MaxIznos]; " & _
                       "ALTER TABLE [dbo].[LoyalityDodatniPopust] ADD  CONSTRAINT [DF_LoyalityDodatniPopust_Popust]  DEFAULT ((0)) FOR [Popust]; " & _
                       "ALTER TABLE [dbo].[LoyalityDodatniPopust] ADD  CONSTRAINT [DF_LoyalityDodatniPopust_Aktivno]  DEFAULT ((0)) FOR [Aktivno]; " & _
                       "ALTER TABLE [dbo].[LoyalityDodatniPopust] ADD  CONSTRAINT [DF_LoyalityDodatniPopust_VrstaPopusta]  DEFAULT ((0)) FOR [VrstaPopusta]"

            ' This batch runs whether or not the table was just created. On a later run the named
            ' defaults already exist, so the batch raises an error and the Catch absorbs it. Since
            ' it is the last step, nothing after it is skipped.
            myCommand.CommandText = varS
            myCommand.ExecuteNonQuery()

        Catch ex As System.Exception

        End Try

    End Sub

    ''' <summary>
    ''' Adds a Gratis bit to RacuniS. Existing rows receive 0 (false) through the default.
    ''' </summary>
    Private Sub RacuniS_11Gratis(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim varS As String = ""
        Dim myCommand As New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        Try
            varS = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                    "WHERE TABLE_NAME = 'RacuniS' AND COLUMN_NAME = 'Gratis') " & _
                    "ALTER TABLE RacuniS ADD Gratis bit NOT NULL DEFAULT 0"

            myCommand.CommandText = varS
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Adds the OtvaranjeStola bit to PredefPoruke, with 0 for every existing row.
    ''' </summary>
    Private Sub PredefiniranePoruke_OtvStola(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim varS As String = ""
        Dim myCommand As New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        Try
            varS = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                    "WHERE TABLE_NAME = 'PredefPoruke' AND COLUMN_NAME = 'OtvaranjeStola') " & _
                    "ALTER TABLE PredefPoruke ADD OtvaranjeStola bit NOT NULL DEFAULT 0"

            myCommand.CommandText = varS
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Adds the MiniBar bit to Artikli, with 0 for every existing row.
    ''' </summary>
    Private Sub Artikli_MiniBar(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim varS As String = ""
        Dim myCommand As New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        Try
            varS = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                    "WHERE TABLE_NAME = 'Artikli' AND COLUMN_NAME = 'MiniBar') " & _
                    "ALTER TABLE Artikli ADD MiniBar bit NOT NULL DEFAULT 0"

            myCommand.CommandText = varS
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' VIPStol is an int rather than a bit, so it can hold values other than 0 and 1. Existing
    ''' operators get 0.
    ''' </summary>
    Private Sub Operateri_VIPStol(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim varS As String = ""
        Dim myCommand As New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        Try
            varS = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                    "WHERE TABLE_NAME = 'Operateri' AND COLUMN_NAME = 'VIPStol') " & _
                    "ALTER TABLE Operateri ADD VIPStol int NOT NULL DEFAULT 0"

            myCommand.CommandText = varS
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Creates RacuniK and MPRK with identical layouts, each in its own Try. A failure while
    ''' handling RacuniK therefore still lets MPRK be attempted.
    ''' </summary>
    Private Sub RacuniK(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim varS As String = ""
        Dim myCommand As New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        Try
            varS = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES " & _
                       "WHERE TABLE_NAME = 'RacuniK' ) " & _
                       " CREATE TABLE [dbo].[RacuniK]( " & _
                       "	[ID] [bigint] IDENTITY(1,1) NOT NULL, " & _
                       "	[IDRacuna] [bigint] NOT NULL, " & _
                       "	[IDOper] [bigint] NOT NULL, " & _
                       "	[Vrijeme] [datetime] NOT NULL, " & _
                       " CONSTRAINT [PK_RacuniK] PRIMARY KEY CLUSTERED  " & _
                       "( " & _
                       "	[ID] ASC " & _
                       ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                       ") ON [PRIMARY]"

            myCommand.CommandText = varS
            myCommand.ExecuteNonQuery()

            'CONSTRAINTS
            '********************************************************
            varS = " ALTER TABLE [dbo].[RacuniK] ADD  CONSTRAINT [DF_RacuniK_IDRacuna]  DEFAULT ((0)) FOR [IDRacuna]; " & _
                       "ALTER TABLE [dbo].[RacuniK] ADD  CONSTRAINT [DF_RacuniK_IDOper]  DEFAULT ((0)) FOR [IDOper]; " & _
                       "ALTER TABLE [dbo].[RacuniK] ADD  CONSTRAINT [DF_RacuniK_Vrijeme]  DEFAULT ((0)) FOR [Vrijeme]"

            ' The integer 0 used as a datetime default converts to 1900-01-01 00:00, so that is
            ' what Vrijeme receives when an insert omits it. On reruns these named constraints
            ' already exist, and the resulting error is absorbed by the Catch below.
            myCommand.CommandText = varS
            myCommand.ExecuteNonQuery()

        Catch ex As System.Exception

        End Try

        Try
            varS = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES " & _
                       "WHERE TABLE_NAME = 'MPRK' ) " & _
                       " CREATE TABLE [dbo].[MPRK]( " & _
                       "	[ID] [bigint] IDENTITY(1,1) NOT NULL, " & _
                       "	[IDRacuna] [bigint] NOT NULL, " & _
                       "	[IDOper] [bigint] NOT NULL, " & _
                       "	[Vrijeme] [datetime] NOT NULL, " & _
                       " CONSTRAINT [PK_MPRK] PRIMARY KEY CLUSTERED  " & _
                       "( " & _
                       "	[ID] ASC " & _
                       ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                       ") ON [PRIMARY]"

            myCommand.CommandText = varS
            myCommand.ExecuteNonQuery()

            'CONSTRAINTS
            '********************************************************
            varS = " ALTER TABLE [dbo].[MPRK] ADD  CONSTRAINT [DF_MPRK_IDRacuna]  DEFAULT ((0)) FOR [IDRacuna]; " & _
                       "ALTER TABLE [dbo].[MPRK] ADD  CONSTRAINT [DF_MPRK_IDOper]  DEFAULT ((0)) FOR [IDOper]; " & _
                       "ALTER TABLE [dbo].[MPRK] ADD  CONSTRAINT [DF_MPRK_Vrijeme]  DEFAULT ((0)) FOR [Vrijeme]"

            myCommand.CommandText = varS
            ' As with RacuniK, on a rerun this batch errors on the existing constraint names.
            ' Because it is the routine's last step, absorbing the error skips nothing.
            myCommand.ExecuteNonQuery()

        Catch ex As System.Exception

        End Try

    End Sub

    Private Sub KasaOpcije(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim varS As String = ""
        Dim myCommand As New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        Try
            ' Existing Brivovik rows receive the string '0;0;0;0', which has four fields separated by
            ' ';', within the 100-character limit.
            varS = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                    "WHERE TABLE_NAME = 'Brivovik' AND COLUMN_NAME = 'Opcija') " & _
                    "ALTER TABLE Brivovik ADD Opcija nvarchar(100) NOT NULL DEFAULT '0;0;0;0'"

            myCommand.CommandText = varS
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Adds two country columns to AdresarEvidencijski. It then retypes PTT in Adresar and in
    ''' AdresarEvidencijski to NVARCHAR(50) NOT NULL with a '' default. Each retyping follows a
    ''' fixed order: fill NULLs, drop the named default, alter the column, re-add the default. The
    ''' two retypings sit in separate Trys, and their failures are shown to the user instead of
    ''' being ignored.
    ''' </summary>
    Private Sub Adresar_AdresarEvidencijski_PTT(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim varS As String = ""
        Dim myCommand As New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        Try
            ' Existing rows get '' for Drzava and 1 for id_drzave. Both statements share one Try,
            ' so if the first throws, id_drzave is not added.
            varS = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                    "WHERE TABLE_NAME = 'AdresarEvidencijski' AND COLUMN_NAME = 'Drzava') " & _
                    "ALTER TABLE AdresarEvidencijski ADD Drzava nvarchar(50) NOT NULL DEFAULT ''"

            myCommand.CommandText = varS
            myCommand.ExecuteNonQuery()

            varS = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                   "WHERE TABLE_NAME = 'AdresarEvidencijski' AND COLUMN_NAME = 'id_drzave') " & _
                   "ALTER TABLE AdresarEvidencijski ADD id_drzave int NOT NULL DEFAULT 1"

            myCommand.CommandText = varS
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        Try

            ' The UPDATE sits inside EXEC so it is compiled only after the IF finds the column;
            ' written directly, a reference to a missing PTT column would fail the whole batch at
            ' compile time. The doubled quotes '''' inside the literal become '' in the executed
            ' statement. This turns NULLs into empty strings, so the NOT NULL change below can
            ' succeed.
            varS = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                       "WHERE TABLE_NAME = 'Adresar' AND COLUMN_NAME = 'PTT') " & _
                       "EXEC('UPDATE Adresar SET PTT = '''' WHERE PTT IS NULL')"

            myCommand.CommandText = varS
            myCommand.ExecuteNonQuery()

            ' Type 'D' limits the lookup to default constraints. The default stays while any
            ' value is longer than 50 characters.
            varS = " IF  EXISTS (SELECT * FROM dbo.sysobjects WHERE id = OBJECT_ID(N'[DF_Adresar_PTT]') AND type = 'D') " & _
                       "AND NOT EXISTS (SELECT * FROM Adresar WHERE LEN(PTT) > 50) " & _
                       "BEGIN " & _
                       "ALTER TABLE [dbo].[Adresar] DROP CONSTRAINT [DF_Adresar_PTT] " & _
                       "END"

            ' SQL Server refuses to alter a column while a default constraint depends on it, so
            ' the default must be removed before the ALTER COLUMN that follows.
            myCommand.CommandText = varS
            myCommand.ExecuteNonQuery()

            ' This fails if any row holds a value longer than 50 characters. In that case the
            ' default was not dropped above and stays in place.
            varS = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                       "WHERE TABLE_NAME = 'Adresar' AND COLUMN_NAME = 'PTT') " & _
                       "BEGIN " & _
                       "ALTER TABLE Adresar ALTER COLUMN PTT NVARCHAR(50) NOT NULL " & _
                       "END"

            ' If this throws, the Catch skips the re-add below, and the error text is shown.
            myCommand.CommandText = varS
            myCommand.ExecuteNonQuery()

            varS = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                       "WHERE TABLE_NAME = 'Adresar' AND COLUMN_NAME = 'PTT') " & _
                       "BEGIN " & _
                       "ALTER TABLE Adresar ADD  CONSTRAINT [DF_Adresar_PTT]  DEFAULT ('') FOR [PTT] " & _
                       "END"

            ' Restores the '' default that was dropped above. This line is only reached after the
            ' column change succeeds, so every rerun drops and re-adds the same constraint and
            ' ends in the same state.
            myCommand.CommandText = varS
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

            ' Reports the SQL error to the user. Execution then continues with the
            ' AdresarEvidencijski block, which runs in its own Try.
            XtraMessageBox.Show("GREŠKA PRI PROMJENI TIPA PODATKA NA KOLONI PTT - TABLICA Adresar" + vbNewLine + vbNewLine + "ZOVITE SERVIS !!!" + vbNewLine + vbNewLine + ex.Message, "UPDATE DB", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

        Try
            ' Same four-step sequence as for Adresar, applied to AdresarEvidencijski: NULLs to '',
            ' drop the default when no value exceeds 50 characters, alter the column, re-add the
            ' default.
            varS = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                       "WHERE TABLE_NAME = 'AdresarEvidencijski' AND COLUMN_NAME = 'PTT') " & _
                       "EXEC('UPDATE AdresarEvidencijski SET PTT = '''' WHERE PTT IS NULL')"

            myCommand.CommandText = varS
            myCommand.ExecuteNonQuery()

            varS = " IF  EXISTS (SELECT * FROM dbo.sysobjects WHERE id = OBJECT_ID(N'[DF_AdresarEvidencijski_PTT]') AND type = 'D') " & _
                       "AND NOT EXISTS (SELECT * FROM AdresarEvidencijski WHERE LEN(PTT) > 50) " & _
                       "BEGIN " & _
                       "ALTER TABLE [dbo].AdresarEvidencijski DROP CONSTRAINT [DF_AdresarEvidencijski_PTT] " & _
                       "END"

            myCommand.CommandText = varS
            myCommand.ExecuteNonQuery()

            varS = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                       "WHERE TABLE_NAME = 'AdresarEvidencijski' AND COLUMN_NAME = 'PTT') " & _
                       "BEGIN " & _
                       "ALTER TABLE AdresarEvidencijski ALTER COLUMN PTT NVARCHAR(50) NOT NULL " & _
                       "END"

            myCommand.CommandText = varS
            myCommand.ExecuteNonQuery()

            varS = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                       "WHERE TABLE_NAME = 'AdresarEvidencijski' AND COLUMN_NAME = 'PTT') " & _
                       "BEGIN " & _
                       "ALTER TABLE AdresarEvidencijski ADD  CONSTRAINT [DF_AdresarEvidencijski_PTT]  DEFAULT ('') FOR [PTT] " & _
                       "END"

            myCommand.CommandText = varS
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

            ' A failure in any of the four AdresarEvidencijski steps lands here, and the remaining
            ' steps of that sequence are skipped.
            XtraMessageBox.Show("GREŠKA PRI PROMJENI TIPA PODATKA NA KOLONI PTT - TABLICA AdresarEvidencijski" + vbNewLine + vbNewLine + "ZOVITE SERVIS !!!" + vbNewLine + vbNewLine + ex.Message, "UPDATE DB", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' Adds IDOperStorno (bigint, 0 for existing rows) to both RacuniG and MPRGlava. They share one
    ''' Try, so an exception on RacuniG leaves MPRGlava unchanged.
    ''' </summary>
    Private Sub Racuni_IDOperStorno(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim varS As String = ""
        Dim myCommand As New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        Try
            varS = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                    "WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'IDOperStorno') " & _
                    "ALTER TABLE RacuniG ADD IDOperStorno bigint NOT NULL DEFAULT 0"

            myCommand.CommandText = varS
            myCommand.ExecuteNonQuery()

            varS = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                    "WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'IDOperStorno') " & _
                    "ALTER TABLE MPRGlava ADD IDOperStorno bigint NOT NULL DEFAULT 0"

            myCommand.CommandText = varS
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' HHJaciOdAkcije defaults to 1, unlike the bit flags added elsewhere here, so existing Config
    ''' rows start with it set.
    ''' </summary>
    Private Sub Config_HHJaciOdAkcije(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim varS As String = ""
        Dim myCommand As New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        Try
            varS = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                    "WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'HHJaciOdAkcije') " & _
                    "ALTER TABLE Config ADD HHJaciOdAkcije bit NOT NULL DEFAULT 1"

            myCommand.CommandText = varS
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Creates the LOG table and its defaults. ID is a plain bigint primary key without IDENTITY
    ''' and defaults to 0, so a second insert that omits ID would collide with the first on the key.
    ''' </summary>
    Private Sub LOG_gluposti(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim varS As String = ""
        Dim myCommand As New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0
        Try
            varS = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES " & _
                       "WHERE TABLE_NAME = 'LOG' ) " & _
                       " CREATE TABLE [dbo].[LOG]( " & _
                       "	[ID] [bigint] NOT NULL, " & _
                       "	[Centrala] [bit] NOT NULL, " & _
                       "	[MT] [int] NOT NULL, " & _
                       "	[Kasa] [int] NOT NULL, " & _
                       "	[Godina] [int] NOT NULL, " & _
                       "	[Datum] [datetime] NOT NULL, " & _
                       "	[Operater] [nvarchar](100) NOT NULL, " & _
                       "	[Aplikacija] [nvarchar](100) NOT NULL, " & _
                       "	[Akcija] [varchar](max) NOT NULL, " & _
                       "	[PC] [nvarchar](100) NOT NULL, " & _
                       "	[SmartCommStatus] [int] NOT NULL, " & _
                       " CONSTRAINT [PK_LOG] PRIMARY KEY CLUSTERED  " & _
                       "( " & _
                       "	[ID] ASC " & _
                       ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                       ") ON [PRIMARY]"

            myCommand.CommandText = varS
            myCommand.ExecuteNonQuery()

            'CONSTRAINTS
            '********************************************************
            varS = " ALTER TABLE [dbo].[LOG] ADD  CONSTRAINT [DF_LOG_ID]  DEFAULT ((0)) FOR [ID]; " & _
                    "ALTER TABLE [dbo].[LOG] ADD  CONSTRAINT [DF_LOG_Centrala]  DEFAULT ((0)) FOR [Centrala]; " & _
                    "ALTER TABLE [dbo].[LOG] ADD  CONSTRAINT [DF_LOG_MT]  DEFAULT ((0)) FOR [MT]; " & _
                    "ALTER TABLE [dbo].[LOG] ADD  CONSTRAINT [DF_LOG_Kasa]  DEFAULT ((0)) FOR [Kasa]; " & _
                    "ALTER TABLE [dbo].[LOG] ADD  CONSTRAINT [DF_LOG_Godina]  DEFAULT ((0)) FOR [Godina]; " & _
                    "ALTER TABLE [dbo].[LOG] ADD  CONSTRAINT [DF_LOG_Datum]  DEFAULT ((0)) FOR [Datum]; " & _
                    "ALTER TABLE [dbo].[LOG] ADD  CONSTRAINT [DF_LOG_Operater]  DEFAULT ('') FOR [Operater]; " & _
                    "ALTER TABLE [dbo].[LOG] ADD  CONSTRAINT [DF_LOG_Aplikacija]  DEFAULT ('') FOR [Aplikacija]; " & _
                    "ALTER TABLE [dbo].[LOG] ADD  CONSTRAINT [DF_LOG_Akcija]  DEFAULT ('') FOR [Akcija]; " & _
                    "ALTER TABLE [dbo].[LOG] ADD  CONSTRAINT [DF_LOG_PC]  DEFAULT ('') FOR [PC]; " & _
                    "ALTER TABLE [dbo].[LOG] ADD  CONSTRAINT [DF_LOG_SmartCommStatus]  DEFAULT ((0)) FOR [SmartCommStatus]"

            ' Datum's default of 0 becomes 1900-01-01. Akcija is varchar(max), non-Unicode, while
            ' the other text columns are nvarchar. On reruns this batch fails on the existing
            ' constraint names, and the Catch absorbs the error.
            myCommand.CommandText = varS
            myCommand.ExecuteNonQuery()

        Catch ex As System.Exception

        End Try

    End Sub

    ''' <summary>
    ''' Existing Adresar2 rows get 1900-01-01 in DATUM_IZMJENE (0 converted to datetime) and 1 in
    ''' PROMJENA. Both additions share a Try, so a failure on the first leaves PROMJENA unadded.
    ''' </summary>
    Private Sub Adresar2_DatumIzmjene(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim varS As String = ""
        Dim myCommand As New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        Try
            varS = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                    "WHERE TABLE_NAME = 'Adresar2' AND COLUMN_NAME = 'DATUM_IZMJENE') " & _
                    "ALTER TABLE Adresar2 ADD DATUM_IZMJENE DateTime NOT NULL DEFAULT 0"

            myCommand.CommandText = varS
            myCommand.ExecuteNonQuery()

            varS = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                    "WHERE TABLE_NAME = 'Adresar2' AND COLUMN_NAME = 'PROMJENA') " & _
                    "ALTER TABLE Adresar2 ADD PROMJENA int NOT NULL DEFAULT 1"

            myCommand.CommandText = varS
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Adds StanjeArtikala to Config as an int, with 1 filled into existing rows.
    ''' </summary>
    Private Sub Config_StanjeArtikala(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim varS As String = ""
        Dim myCommand As New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        Try
            varS = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                    "WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'StanjeArtikala') " & _
                    "ALTER TABLE Config ADD StanjeArtikala int NOT NULL DEFAULT 1"

            myCommand.CommandText = varS
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Adds VrstaNC to Config as an int, with 1 filled into existing rows.
    ''' </summary>
    Private Sub Config_VrstaNC(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim varS As String = ""
        Dim myCommand As New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        Try
            varS = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                    "WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'VrstaNC') " & _
                    "ALTER TABLE Config ADD VrstaNC int NOT NULL DEFAULT 1"

            myCommand.CommandText = varS
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Creates the UskladjenjeSankaG and UskladjenjeSankaS tables and their defaults inside one
    ''' Try. Apart from the header defaults, every step depends on the ones before it.
    ''' </summary>
    Private Sub UskladjenjeSankova_tbl(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim varS As String = ""
        Dim myCommand As New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        Try
            'ZAGLAVLJE USKLADJIVANJA SANKOVA
            varS = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES " & _
                       "WHERE TABLE_NAME = 'UskladjenjeSankaG' ) " & _
                       " CREATE TABLE [dbo].[UskladjenjeSankaG]( " & _
                       "	[ID] [bigint] NOT NULL, " & _
                       "	[MT] [int] NOT NULL, " & _
                       "	[Broj] [int] NOT NULL, " & _
                       "	[Godina] [int] NOT NULL, " & _
                       "	[Datum] [datetime] NOT NULL, " & _
                       "	[UserZaklj] [nvarchar](255) NOT NULL, " & _
                       " CONSTRAINT [PK_UskladjenjeSankaG] PRIMARY KEY CLUSTERED  " & _
                       "( " & _
                       "	[ID] ASC " & _
                       ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                       ") ON [PRIMARY]"

            ' UskladjenjeSankaG's ID has no IDENTITY, so values must come from the inserting code;
            ' the default 0 can be used by only one row under the primary key.
            myCommand.CommandText = varS
            myCommand.ExecuteNonQuery()

            'CONSTRAINTS
            '********************************************************
            varS = " ALTER TABLE [dbo].[UskladjenjeSankaG] ADD  CONSTRAINT [DF_UskladjenjeSankaG_ID]  DEFAULT ((0)) FOR [ID]; " & _
                       "ALTER TABLE [dbo].[UskladjenjeSankaG] ADD  CONSTRAINT [DF_UskladjenjeSankaG_MT]  DEFAULT ((0)) FOR [MT]; " & _
                       "ALTER TABLE [dbo].[UskladjenjeSankaG] ADD  CONSTRAINT [DF_UskladjenjeSankaG_Broj]  DEFAULT ((0)) FOR [Broj]; " & _
                       "ALTER TABLE [dbo].[UskladjenjeSankaG] ADD  CONSTRAINT [DF_UskladjenjeSankaG_Godina]  DEFAULT ((0)) FOR [Godina]; " & _
                       "ALTER TABLE [dbo].[UskladjenjeSankaG] ADD  CONSTRAINT [DF_UskladjenjeSankaG_Datum]  DEFAULT ((0)) FOR [Datum]; " & _
                       "ALTER TABLE [dbo].[UskladjenjeSankaG] ADD  CONSTRAINT [DF_UskladjenjeSankaG_UserZaklj]  DEFAULT ('') FOR [UserZaklj]"

            ' On a rerun with UskladjenjeSankaG already present, this batch errors. Its own Try
            ' absorbs that, so UskladjenjeSankaS is still created.
            Try
                myCommand.CommandText = varS
                myCommand.ExecuteNonQuery()
            Catch ex As System.Exception
            End Try

            'STAVKE USKLADJIVANJA SANKOVA
            varS = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES " & _
                       "WHERE TABLE_NAME = 'UskladjenjeSankaS' ) " & _
                       " CREATE TABLE [dbo].[UskladjenjeSankaS]( " & _
                       "	[ID] [bigint] NOT NULL, " & _
                       "	[SaSanka] [bigint] NOT NULL, " & _
                       "	[NaSank] [bigint] NOT NULL, " & _
                       "	[IDArtikla] [bigint] NOT NULL, " & _
                       "	[Kolicina] [numeric](18, 3) NOT NULL " & _
                       ") ON [PRIMARY]"

            ' UskladjenjeSankaS declares no primary key, so the schema enforces no uniqueness on
            ' any of its columns.
            myCommand.CommandText = varS
            myCommand.ExecuteNonQuery()

            'CONSTRAINTS
            '********************************************************
            varS = " ALTER TABLE [dbo].[UskladjenjeSankaS] ADD  CONSTRAINT [DF_UskladjenjeSankaS_ID]  DEFAULT ((0)) FOR [ID]; " & _
                       "ALTER TABLE [dbo].[UskladjenjeSankaS] ADD  CONSTRAINT [DF_UskladjenjeSankaS_SaSanka]  DEFAULT ((0)) FOR [SaSanka]; " & _
                       "ALTER TABLE [dbo].[UskladjenjeSankaS] ADD  CONSTRAINT [DF_UskladjenjeSankaS_NaSank]  DEFAULT ((0)) FOR [NaSank]; " & _
                       "ALTER TABLE [dbo].[UskladjenjeSankaS] ADD  CONSTRAINT [DF_UskladjenjeSankaS_IDArtikla]  DEFAULT ((0)) FOR [IDArtikla]; " & _
                       "ALTER TABLE [dbo].[UskladjenjeSankaS] ADD  CONSTRAINT [DF_UskladjenjeSankaS_Kolicina]  DEFAULT ((0)) FOR [Kolicina]"

            ' On reruns this batch errors on the existing constraint names. The outer Catch
            ' absorbs the error, and as the last step it skips nothing.
            myCommand.CommandText = varS
            myCommand.ExecuteNonQuery()

        Catch ex As System.Exception

        End Try

    End Sub


End Module
