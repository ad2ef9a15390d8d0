' Brings a SQL Server database up to an expected layout by running DDL statements that each check
' for their object first, over a caller-supplied connection. TMPArtikli creates seven TMP tables
' one after another, each guarded by an INFORMATION_SCHEMA.TABLES lookup. DozvoljenPopust adds one
' column to Artikli_Dodatno, guarded by an INFORMATION_SCHEMA.COLUMNS lookup. Both routines reuse
' one SqlCommand, change only its CommandText between statements, and catch every exception
' without reporting it. Because every guard turns a statement into a no-op once its object exists,
' either routine can be run repeatedly against the same database.
#Region " Imports "

Imports System.Data.SqlClient

#End Region

Partial Module modUpdateBazeStaro

    ''' <summary>
    ''' Runs seven CREATE TABLE statements in a fixed sequence, with no transaction around them.
    ''' None of the tables reference each other, so the sequence matters only on failure: tables
    ''' created before the failing statement remain, and the later ones are skipped. A repeat call
    ''' creates whatever is still missing, because the guards pass over finished tables.
    ''' </summary>
    Private Sub TMPArtikli(Optional ByVal myConnection As SqlConnection = Nothing)
        '-------------------------------------------------------------------------------------
        'Tabela: TMPArtikli 
        '-------------------------------------------------------------------------------------

        Dim mySQL As String
        ' The connection defaults to Nothing. A command with no connection, or with a closed one,
        ' throws on ExecuteNonQuery, and the Catch below turns that into a silent no-op, so the
        ' caller must pass an open connection.
        Dim myCommand As New SqlCommand("", myConnection)
        ' Zero removes the command time limit, so a slow DDL statement waits as long as the server
        ' needs instead of failing after SqlCommand's default 30 seconds.
        myCommand.CommandTimeout = 0

        ' Any exception jumps straight to the empty Catch, so every table after the failing
        ' statement is left uncreated on this call.
        Try

            ' The guard matches TABLE_NAME only, not the schema, so a TMPArtikli in any schema
            ' suppresses creation. An existing table is left unchanged even if its columns differ
            ' from this definition, so columns added here never reach databases that already have
            ' the table. Every column except ID is nullable with a default, so an INSERT that
            ' names only a few columns fills the rest with '' or 0. For the two datetime columns,
            ' SQL Server converts that 0 to 1900-01-01.
            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'TMPArtikli' ) " & _
            " CREATE TABLE TMPArtikli ( " & _
            " [ID] [bigint] IDENTITY(1,1) NOT NULL, " & _
            " [Sifra] [nvarchar](80) NULL CONSTRAINT [DF_TMPArtikli_Sifra]  DEFAULT (''), " & _
            " [Naziv] [nvarchar](50) NULL CONSTRAINT [DF_TMPArtikli_Naziv]  DEFAULT (''), " & _
            " [NazivKasa] [nvarchar](30) NULL CONSTRAINT [DF_TMPArtikli_NazivKasa]  DEFAULT (''), " & _
            " [Slika] [bit] NULL CONSTRAINT [DF_TMPArtikli_Slika]  DEFAULT ((0)), " & _
            " [Odjel] [int] NULL CONSTRAINT [DF_TMPArtikli_Odjel]  DEFAULT ((0)), " & _
            " [Porez] [int] NULL CONSTRAINT [DF_TMPArtikli_Porez]  DEFAULT ((0)), " & _
            " [PPDa] [bit] NULL CONSTRAINT [DF_TMPArtikli_PPDa]  DEFAULT ((0)), " & _
            " [PP] [int] NULL CONSTRAINT [DF_TMPArtikli_PP]  DEFAULT ((0)), " & _
            " [Vrsta] [int] NULL CONSTRAINT [DF_TMPArtikli_Vrsta]  DEFAULT ((0)), " & _
            " [Promjena] [bit] NULL CONSTRAINT [DF_TMPArtikli_Promjena]  DEFAULT ((0)), " & _
            " [Opis] [nvarchar](255) NULL CONSTRAINT [DF_TMPArtikli_Opis]  DEFAULT (''), " & _
            " [Printer] [int] NULL CONSTRAINT [DF_TMPArtikli_Printer]  DEFAULT ((0)), " & _
            " [Opcija1] [int] NULL CONSTRAINT [DF_TMPArtikli_Opcija1]  DEFAULT ((0)), " & _
            " [Opcija2] [int] NULL CONSTRAINT [DF_TMPArtikli_Opcija2]  DEFAULT ((0)), " & _
            " [Opcija3] [int] NULL CONSTRAINT [DF_TMPArtikli_Opcija3]  DEFAULT ((0)), " & _
            " [Opcija4] [int] NULL CONSTRAINT [DF_TMPArtikli_Opcija4]  DEFAULT ((0)), " & _
            " [Opcija5] [int] NULL CONSTRAINT [DF_TMPArtikli_Opcija5]  DEFAULT ((0)), " & _
            " [Aktivan] [bit] NULL CONSTRAINT [DF_TMPArtikli_Aktivan]  DEFAULT ((0)), " & _
            " [Ambalaza] [numeric](18,2) NULL CONSTRAINT [DF_TMPArtikli_Ambalaza]  DEFAULT ((0)), " & _
            " [Iden1] [int] NULL CONSTRAINT [DF_TMPArtikli_Iden1]  DEFAULT ((0)), " & _
            " [Iden2] [int] NULL CONSTRAINT [DF_TMPArtikli_Iden2]  DEFAULT ((0)), " & _
            " [Iden3] [int] NULL CONSTRAINT [DF_TMPArtikli_Iden3]  DEFAULT ((0)), " & _
            " [Iden4] [int] NULL CONSTRAINT [DF_TMPArtikli_Iden4]  DEFAULT ((0)), " & _
            " [Iden5] [int] NULL CONSTRAINT [DF_TMPArtikli_Iden5]  DEFAULT ((0)), " & _
            " [Orderman] [bit] NULL CONSTRAINT [DF_TMPArtikli_Orderman]  DEFAULT ((0)), " & _
            " [Oman_ID] [int] NULL CONSTRAINT [DF_TMPArtikli_Oman_ID]  DEFAULT ((0)), " & _
            " [Kalo] [numeric](18,2) NULL CONSTRAINT [DF_TMPArtikli_Kalo]  DEFAULT ((0)), " & _
            " [Hrana] [bit] NULL CONSTRAINT [DF_TMPArtikli_Hrana]  DEFAULT ((0)), " & _
            " [StraniNaziv] [nvarchar](50) NULL CONSTRAINT [DF_TMPArtikli_StraniNaziv]  DEFAULT (''), " & _
            " [OpisJela] [nvarchar](255) NULL CONSTRAINT [DF_TMPArtikli_OpisJela]  DEFAULT (''), " & _
            " [UserOrg] [nvarchar](255) NULL CONSTRAINT [DF_TMPArtikli_UserOrg]  DEFAULT (''), " & _
            " [DatumOrg] [datetime] NULL CONSTRAINT [DF_TMPArtikli_DatumOrg]  DEFAULT ((0)), " & _
            " [UserLast] [nvarchar](255) NULL CONSTRAINT [DF_TMPArtikli_UserLast]  DEFAULT (''), " & _
            " [DatumLast] [datetime] NULL CONSTRAINT [DF_TMPArtikli_DatumLast]  DEFAULT ((0)), " & _
            " [IDArtiklaVanjski] [bigint] NULL CONSTRAINT [DF_TMPArtikli_IDArtiklaVanjski]  DEFAULT ((0)), " & _
            " [Uskladjenje] [bit] NULL CONSTRAINT [DF_TMPArtikli_Uskladjenje]  DEFAULT ((0)), " & _
            " [RokUpotrebe] [int] NULL CONSTRAINT [DF_TMPArtikli_RokUpotrebe]  DEFAULT ((0)), " & _
            " [JMJ] [int] NULL CONSTRAINT [DF_TMPArtikli_JMJ]  DEFAULT ((0)), " & _
            " [IDOdjelVanjski] [int] NULL CONSTRAINT [DF_TMPArtikli_IDOdjelVanjski]  DEFAULT ((0)), " & _
            " CONSTRAINT [PK_TMPArtikli] PRIMARY KEY CLUSTERED  " & _
            " ( " & _
            " [ID] ASC " & _
            " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
            " ) ON [PRIMARY] "

            ' The same command object carries every statement and only its text changes, so the
            ' connection and timeout set above apply to all seven.
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

            '-------------------------------------------------------------------------------------
            'Tabela: TMPArtikli_Dobavljaci 
            '-------------------------------------------------------------------------------------

            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'TMPArtikli_Dobavljaci' ) " & _
            " CREATE TABLE TMPArtikli_Dobavljaci ( " & _
            " [IDArtikla] [bigint] NOT NULL CONSTRAINT [DF_TMPArtikli_Dobavljaci_new_IDArtikla]  DEFAULT ((0)), " & _
            " [IDDobavljaca] [bigint] NOT NULL CONSTRAINT [DF_TMPArtikli_Dobavljaci_new_IDDobavljaca]  DEFAULT ((0)), " & _
            " CONSTRAINT [PK_TMPArtikli_Dobavljaci] PRIMARY KEY CLUSTERED  " & _
            " ( " & _
            " [IDArtikla] ASC , " & _
            " [IDDobavljaca] ASC  " & _
            " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
            " ) ON [PRIMARY] "

            ' The composite key lets an article appear with many IDDobavljaca values but rejects a
            ' repeated pair. For example, inserting (5, 9) twice fails on the second row. Both key
            ' columns are NOT NULL and default to 0.
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

            '-------------------------------------------------------------------------------------
            'Tabela: TMPArtikli_Dodatno 
            '-------------------------------------------------------------------------------------

            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'TMPArtikli_Dodatno' ) " & _
            " CREATE TABLE TMPArtikli_Dodatno ( " & _
            " [IDArtikla] [bigint] NOT NULL CONSTRAINT [DF_TMPArtikli_Dodatno_IDArtikla]  DEFAULT ((0)), " & _
            " [Proizvodjac] [nvarchar](100) NULL CONSTRAINT [DF_TMPArtikli_Dodatno_Proizvodjac]  DEFAULT (''), " & _
            " [ZemljaPorijekla] [nvarchar](100) NULL CONSTRAINT [DF_TMPArtikli_Dodatno_ZemljaPorijekla]  DEFAULT (''), " & _
            " [Uvoznik] [nvarchar](100) NULL CONSTRAINT [DF_TMPArtikli_Dodatno_Uvoznik]  DEFAULT (''), " & _
            " [VaganiArtikl] [bit] NULL CONSTRAINT [DF_TMPArtikli_Dodatno_VaganiArtikl]  DEFAULT ((0)), " & _
            " [IdeNaVagu] [bit] NULL CONSTRAINT [DF_TMPArtikli_Dodatno_ArtiklZaVagu]  DEFAULT ((0)), " & _
            " [SifraNaVagi] [int] NULL CONSTRAINT [DF_TMPArtikli_Dodatno_SifraNaVagi]  DEFAULT ((0)), " & _
            " [DirTipkaVaga] [int] NULL CONSTRAINT [DF_TMPArtikli_Dodatno_DirTipkaVaga]  DEFAULT ((0)), " & _
            " [Hotel] [bit] NOT NULL CONSTRAINT [DF_TMPArtikli_Dodatno_Hotel]  DEFAULT ((0)), " & _
            " [UnosMase] [bit] NOT NULL CONSTRAINT [DF_TMPArtikli_Dodatno_UnosMase] DEFAULT ((0)), " & _
            " [DnevnaPonuda] [bit] NOT NULL CONSTRAINT [DF_TMPArtikli_Dodatno_DnevnaPonuda] DEFAULT ((0)), " & _
            " CONSTRAINT [PK_TMPArtikli_Dodatno] PRIMARY KEY CLUSTERED  " & _
            " ( " & _
            " [IDArtikla] ASC " & _
            " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
            " ) ON [PRIMARY] "

            ' TMPArtikli_Dodatno is keyed on IDArtikla alone, so it holds at most one row per
            ' article. Hotel, UnosMase and DnevnaPonuda are NOT NULL, so inserts that omit them
            ' rely on their 0 defaults.
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

            '-------------------------------------------------------------------------------------
            'Tabela: TMPEAN 
            '-------------------------------------------------------------------------------------

            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'TMPEAN' ) " & _
            " CREATE TABLE TMPEAN ( " & _
            " [EAN] [nvarchar](80) NOT NULL CONSTRAINT [DF_TMPEAN_EAN]  DEFAULT (''), " & _
            " [IDArtikla] [bigint] NULL CONSTRAINT [DF_TMPEAN_IDArtikla]  DEFAULT ((0)), " & _
            " [GlavniEAN] [bit] NOT NULL CONSTRAINT [DF_TMPEAN_GlavniEAN]  DEFAULT ((0)), " & _
            " CONSTRAINT [PK_TMPEAN] PRIMARY KEY CLUSTERED  " & _
            " ( " & _
            " [EAN] ASC " & _
            " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
            " ) ON [PRIMARY] "

            ' The key is the EAN text itself, so each code maps to a single IDArtikla, while one
            ' IDArtikla may appear under several codes. GlavniEAN is a NOT NULL bit defaulting to
            ' 0.
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

            '-------------------------------------------------------------------------------------
            'Tabela: TMPEANZbirni 
            '-------------------------------------------------------------------------------------

            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'TMPEANZbirni' ) " & _
            " CREATE TABLE TMPEANZbirni ( " & _
            " [ZbirniEAN] [nvarchar](80) NOT NULL CONSTRAINT [DF_TMPEANZbirni_ZbirniEAN]  DEFAULT (''), " & _
            " [EAN] [nvarchar](80) NULL CONSTRAINT [DF_TMPEANZbirni_EAN]  DEFAULT (''), " & _
            " [Kolicina] [decimal](18, 2) NULL CONSTRAINT [DF_TMPEANZbirni_Kolicina]  DEFAULT ((0)), " & _
            " CONSTRAINT [PK_TMPEANZbirni] PRIMARY KEY CLUSTERED  " & _
            " ( " & _
            " [ZbirniEAN] ASC " & _
            " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
            " ) ON [PRIMARY] "

            ' The key on ZbirniEAN alone allows one row per ZbirniEAN, so each such code links to
            ' exactly one EAN, with a Kolicina kept to two decimal places.
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

            '-------------------------------------------------------------------------------------
            'Tabela: TMPArtikliRazlike 
            '-------------------------------------------------------------------------------------

            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'TMPArtikliRazlike' ) " & _
            " CREATE TABLE TMPArtikliRazlike ( " & _
            " [MT] [bigint] NULL CONSTRAINT [DF_TMPArtikliRazlike_MT]  DEFAULT ((0)), " & _
            " [IDArtikla] [bigint] NULL CONSTRAINT [DF_TMPArtikliRazlike_IDArtikla]  DEFAULT ((0)), " & _
            " [IDArtiklaCent] [bigint] NULL CONSTRAINT [DF_TMPArtikliRazlike_IDArtiklaCent]  DEFAULT ((0)), " & _
            " [Naziv] [nvarchar](100) NULL CONSTRAINT [DF_TMPArtikliRazlike_Naziv]  DEFAULT (''), " & _
            " [NazivCent] [nvarchar](100) NULL CONSTRAINT [DF_TMPArtikliRazlike_NazivCent]  DEFAULT (''), " & _
            " [EAN] [nvarchar](80) NULL CONSTRAINT [DF_TMPArtikliRazlike_EAN]  DEFAULT (''), " & _
            " [MPC] [decimal](18, 2) NULL CONSTRAINT [DF_TMPArtikliRazlike_MPC]  DEFAULT ((0)), " & _
            " [MPCCent] [decimal](18, 2) NULL CONSTRAINT [DF_TMPArtikliRazlike_MPCCent]  DEFAULT ((0)))"

            ' TMPArtikliRazlike has no primary key or index, so duplicate rows are accepted. Its
            ' columns come in pairs with and without the Cent suffix: IDArtikla, Naziv and MPC
            ' each have a Cent counterpart.
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

            '-------------------------------------------------------------------------------------
            'Tabela: TMPNoviArtikli 
            '-------------------------------------------------------------------------------------

            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'TMPNoviArtikli' ) " & _
            " CREATE TABLE TMPNoviArtikli ( " & _
            " [IDArtikla] [bigint] NULL CONSTRAINT [DF_TMPNoviArtikli_IDArtikla]  DEFAULT ((0)), " & _
            " [Naziv] [nvarchar](100) NULL CONSTRAINT [DF_TMPNoviArtikli_Naziv]  DEFAULT (''), " & _
            " [EAN] [nvarchar](80) NULL CONSTRAINT [DF_TMPNoviArtikli_EAN]  DEFAULT ('')) "

            ' TMPNoviArtikli likewise has no key. Its Naziv allows 100 characters, twice the 50
            ' allowed by TMPArtikli.Naziv.
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Adds the DozvoljenPopust column to Artikli_Dodatno when it is missing. Because the new
    ''' column is NOT NULL with a default of 1, SQL Server writes 1 into every existing row, so rows
    ''' present before this call come out set rather than cleared. If Artikli_Dodatno itself does
    ''' not exist, the ALTER fails and the Catch hides the error.
    ''' </summary>
    Public Sub DozvoljenPopust(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim mySQL As String = ""
        ' The same connection rule as in TMPArtikli applies: an open connection must be supplied,
        ' or the call ends without any visible effect.
        Dim myCommand As New SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0

        Try

            ' Checking COLUMNS by both table and column name makes the ALTER run at most once. On
            ' a second call the IF is false, and the batch completes without changes.
            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_Dodatno' AND COLUMN_NAME = 'DozvoljenPopust') " & _
                    "ALTER TABLE Artikli_Dodatno ADD DozvoljenPopust bit NOT NULL CONSTRAINT DF_Artikli_Dodatno_DozvoljenPopust DEFAULT ((1))"

            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

        Catch ex As System.Exception

        End Try

    End Sub

End Module
