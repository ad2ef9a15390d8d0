' Brings an existing SQL Server database up to the schema the program expects by adding missing
' tables, columns, default constraints and a primary key. Each public routine builds T-SQL text
' for one group of changes and runs it through a single SqlCommand on the connection the caller
' passes; no routine opens or closes that connection. Most statements are guarded by
' INFORMATION_SCHEMA checks, so a routine can run again and only adds what is still missing. New
' NOT NULL columns carry defaults that fill rows already in the table. Every routine swallows all
' exceptions, so callers get no failure signal, and a failure inside a Try skips the rest of that
' Try. Artikli_Akcija_LorrarenStatus alters the table that Artikli_Akcija creates, so
' Artikli_Akcija has to run first.
Imports System.Data.SqlClient

Partial Module modUpdateBazeStaro
    ''' <summary>
    ''' Adds Naziv and LorrarenStatus to Artikli_Akcija when each is missing. The ALTERs need the
    ''' table itself, which Artikli_Akcija creates; on a database without that table the first ALTER
    ''' fails, the Catch swallows the error and neither column is added.
    ''' </summary>
    Public Sub Artikli_Akcija_LorrarenStatus(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim myCommand As SqlCommand
        Dim sSQL As String = ""

        ' The command uses the caller's connection as given and never opens it. With the default
        ' Nothing, or with a closed connection, ExecuteNonQuery throws and the empty Catch ends
        ' the routine with no change; the same holds for every routine in this module.
        myCommand = New SqlCommand("", myConnection)

        ' Both steps share one Try, so if Naziv cannot be added the LorrarenStatus step never
        ' runs.
        Try
            'Artikli_Akcija - Naziv
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_Akcija' AND COLUMN_NAME = 'Naziv') ALTER TABLE Artikli_Akcija ADD Naziv [nvarchar] (200) NOT NULL DEFAULT ('')"
            ' Because the new column is NOT NULL with a default, SQL Server writes that default
            ' into each row already in the table, so existing rows take the default as their
            ' Naziv.
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            'Artikli_Akcija - LorrarenStatus NKassa4.0
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_Akcija' AND COLUMN_NAME = 'LorrarenStatus') ALTER TABLE Artikli_Akcija ADD LorrarenStatus [int] NOT NULL DEFAULT (0)"
            ' Existing rows get LorrarenStatus 0 from the default, so new rows and old rows look
            ' the same until something sets the status.
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

        Catch ex2 As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Creates Artikli_Akcija if it is missing, then attaches a named zero default to each date and
    ''' price column.
    ''' </summary>
    Public Sub Artikli_Akcija(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim myCommand As SqlCommand
        Dim sSQL As String = ""

        myCommand = New SqlCommand("", myConnection)
        ' A CommandTimeout of 0 lets each statement run with no time limit instead of the default
        ' of 30 seconds.
        myCommand.CommandTimeout = 0

        ' If CREATE TABLE fails, the error is swallowed and the constraint Try below still runs;
        ' each of its ALTERs then fails on the missing table.
        Try
            'Artikli_Akcija - NKassa4.0
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'Artikli_Akcija' )  CREATE TABLE [dbo].[Artikli_Akcija](  [MT] [bigint] NOT NULL, [IDArtikla] [bigint] NOT NULL, [DatumOd] [datetime] NOT NULL, [DatumDo] [datetime] NOT NULL, [MPC1] [numeric](18, 2) NOT NULL, [MPC2] [numeric](18, 2) NOT NULL, [MPC3] [numeric](18, 2) NOT NULL, [MPC4] [numeric](18, 2) NOT NULL, [MPC5] [numeric](18, 2) NOT NULL ) ON [PRIMARY]"
            ' The existence check covers only the table name; a table that is already present is
            ' left exactly as it is, whatever its columns.
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

        Catch ex2 As Exception
        End Try

        ' The constraint statements sit in a second Try so they run even when the CREATE step
        ' failed. They have no existence check: on a later run the first ADD CONSTRAINT fails
        ' because DF_Artikli_Akcija_DatumOd already exists, and the remaining ones in this Try are
        ' skipped.
        Try
            ' For a datetime column the integer 0 converts to 1900-01-01 00:00, so a row inserted
            ' without DatumOd gets that date.
            sSQL = "ALTER TABLE [dbo].[Artikli_Akcija] ADD  CONSTRAINT [DF_Artikli_Akcija_DatumOd]  DEFAULT ((0)) FOR [DatumOd]"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "ALTER TABLE [dbo].[Artikli_Akcija] ADD  CONSTRAINT [DF_Artikli_Akcija_DatumDo]  DEFAULT ((0)) FOR [DatumDo]"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            ' MPC1 to MPC5 are numeric(18,2), so each of these defaults stores 0.00.
            sSQL = "ALTER TABLE [dbo].[Artikli_Akcija] ADD  CONSTRAINT [DF_Artikli_Akcija_MPC1]  DEFAULT ((0)) FOR [MPC1]"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "ALTER TABLE [dbo].[Artikli_Akcija] ADD  CONSTRAINT [DF_Artikli_Akcija_MPC2]  DEFAULT ((0)) FOR [MPC2]"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "ALTER TABLE [dbo].[Artikli_Akcija] ADD  CONSTRAINT [DF_Artikli_Akcija_MPC3]  DEFAULT ((0)) FOR [MPC3]"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "ALTER TABLE [dbo].[Artikli_Akcija] ADD  CONSTRAINT [DF_Artikli_Akcija_MPC4]  DEFAULT ((0)) FOR [MPC4]"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "ALTER TABLE [dbo].[Artikli_Akcija] ADD  CONSTRAINT [DF_Artikli_Akcija_MPC5]  DEFAULT ((0)) FOR [MPC5]"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

        Catch ex2 As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds the bit column Aktivan to JMJ with default 1, so every row already in JMJ starts with
    ''' Aktivan = 1.
    ''' </summary>
    Public Sub JMJAktivan(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim myCommand As SqlCommand
        Dim sSQL As String = ""

        myCommand = New SqlCommand("", myConnection)

        Try
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'JMJ' AND COLUMN_NAME = 'Aktivan') ALTER TABLE JMJ ADD Aktivan [bit] NOT NULL DEFAULT 1"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

        Catch ex2 As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds JMJDodatno and KoefJMJDodatno to Artikli. Both default to 1, so an existing article
    ''' gets JMJDodatno 1 and KoefJMJDodatno 1.000000, given the six decimal places of
    ''' numeric(18,6).
    ''' </summary>
    Public Sub JMJDodatno(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim myCommand As SqlCommand
        Dim sSQL As String = ""

        myCommand = New SqlCommand("", myConnection)

        ' If the JMJDodatno step fails, the KoefJMJDodatno step is skipped as well because both
        ' share this Try.
        Try
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli' AND COLUMN_NAME = 'JMJDodatno') ALTER TABLE Artikli ADD JMJDodatno int NOT NULL DEFAULT 1"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli' AND COLUMN_NAME = 'KoefJMJDodatno') ALTER TABLE Artikli ADD KoefJMJDodatno numeric(18,6) NOT NULL DEFAULT 1"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

        Catch ex2 As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds KolicinaNesukladno as numeric(18,3) to PovratS; existing rows get 0.000 from the
    ''' default.
    ''' </summary>
    Public Sub PovratNesukladno(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim myCommand As SqlCommand
        Dim sSQL As String = ""

        myCommand = New SqlCommand("", myConnection)

        Try
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PovratS' AND COLUMN_NAME = 'KolicinaNesukladno') ALTER TABLE PovratS ADD KolicinaNesukladno numeric (18,3) NOT NULL DEFAULT ((0))"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

        Catch ex2 As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Changes the type of Narudzbe.Kolicina to numeric(18,3) while keeping a zero default named
    ''' DF_Narudzbe_Kolicina. All statements go to the server as one batch.
    ''' </summary>
    Public Sub NarudzbeKolicina(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim myCommand As SqlCommand
        Dim sSQL As String = ""

        myCommand = New SqlCommand("", myConnection)

        Try
            ' Each IF governs only the single statement after it, so the final ADD CONSTRAINT runs
            ' whether or not the column exists. The default is dropped before ALTER COLUMN because
            ' SQL Server refuses to change the type of a column that a default constraint depends
            ' on. It is then added back under the same name, which lets the routine run again.
            ' After conversion a stored 5 reads back as 5.000.
            sSQL = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Narudzbe' AND COLUMN_NAME = 'Kolicina') " & _
                   " ALTER TABLE Narudzbe DROP CONSTRAINT DF_Narudzbe_Kolicina " & _
                   " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Narudzbe' AND COLUMN_NAME = 'Kolicina') " & _
                   " ALTER TABLE Narudzbe ALTER COLUMN Kolicina numeric(18,3) NOT NULL " & _
                   " ALTER TABLE Narudzbe WITH NOCHECK ADD CONSTRAINT DF_Narudzbe_Kolicina DEFAULT (0) FOR Kolicina "
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

        Catch ex2 As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds four columns to Operateri and then a clustered primary key on ID and MT.
    ''' </summary>
    Public Sub Operatori2(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim myCommand As SqlCommand
        Dim sSQL As String = ""

        myCommand = New SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0

        Try
            ' The constraints in this routine are named, so the DF_Operateri_... names can be
            ' dropped or found later; existing operators start with SamoKasa 0.
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Operateri' AND COLUMN_NAME = 'SamoKasa') ALTER TABLE Operateri ADD SamoKasa bit NOT NULL CONSTRAINT DF_Operateri_SamoKasa  DEFAULT ((0))"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            ' The default comes from this machine's BrBrivovik setting, read with GetSetting, or "0"
            ' when the setting is absent. With BrBrivovik = 3 the clause reads DEFAULT ((3)), and
            ' every existing operator row gets MT = 3. The setting goes straight into the SQL
            ' text. A non-numeric value makes this statement fail and skips the remaining steps in
            ' this Try, including the primary key.
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Operateri' AND COLUMN_NAME = 'MT') ALTER TABLE Operateri ADD MT bigint NOT NULL CONSTRAINT DF_Operateri_MT  DEFAULT ((" & GetSetting(My.Application.Info.AssemblyName, "Param", "BrBrivovik", "0") & "))"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            ' IDGrupeOpcijaOper starts at 0 for every operator already in the table.
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Operateri' AND COLUMN_NAME = 'IDGrupeOpcijaOper') ALTER TABLE Operateri ADD IDGrupeOpcijaOper int NOT NULL CONSTRAINT DF_Operateri_IDGrupeOpcijaOper  DEFAULT ((0))"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            ' Aktivno is an int rather than a bit, and existing operators start at 1.
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Operateri' AND COLUMN_NAME = 'Aktivno') ALTER TABLE Operateri ADD Aktivno int NOT NULL CONSTRAINT DF_Operateri_Aktivno  DEFAULT ((1))"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            ' The key has its own Try, so its failure stays inside it. It must come after the MT
            ' step because it references that column. It fails when the table already has a
            ' primary key, or when two rows share one (ID, MT) pair. All existing rows got the
            ' same MT default, so their IDs alone must already be distinct; IDs 1, 2, 2 with MT 3
            ' give the duplicate pair (2, 3) and no key is added.
            Try
                sSQL = " ALTER TABLE Operateri ADD  CONSTRAINT [PK_Operateri_1] PRIMARY KEY CLUSTERED  " & _
                    " ( " & _
                    " [ID] ASC, " & _
                    " [MT] Asc " & _
                    " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] "

                myCommand.CommandText = sSQL
                myCommand.ExecuteNonQuery()

            Catch ex3 As Exception
            End Try

        Catch ex2 As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds the bit column Aktivan to Odjeli with default 1, so existing departments start as 1.
    ''' </summary>
    Public Sub OdjeliAktivnost(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim myCommand As SqlCommand
        Dim sSQL As String = ""

        myCommand = New SqlCommand("", myConnection)

        Try
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Odjeli' AND COLUMN_NAME = 'Aktivan') ALTER TABLE Odjeli ADD Aktivan [bit] NOT NULL DEFAULT 1"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

        Catch ex2 As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds Funk1 through Funk5 to Brivovik, each with its own constant default, so an existing row
    ''' reads Funk1 = 1, Funk2 = 2 and so on up to Funk5 = 5.
    ''' </summary>
    Public Sub FunkcijskeTipke(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim myCommand As SqlCommand
        Dim sSQL As String = ""

        myCommand = New SqlCommand("", myConnection)

        Try
            ' A failure at any column skips the later ones; if Funk3 fails, Funk1 and Funk2 exist
            ' but Funk3 to Funk5 do not.
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Brivovik' AND COLUMN_NAME = 'Funk1') ALTER TABLE Brivovik ADD Funk1 [int] NOT NULL DEFAULT 1"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Brivovik' AND COLUMN_NAME = 'Funk2') ALTER TABLE Brivovik ADD Funk2 [int] NOT NULL DEFAULT 2"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Brivovik' AND COLUMN_NAME = 'Funk3') ALTER TABLE Brivovik ADD Funk3 [int] NOT NULL DEFAULT 3"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Brivovik' AND COLUMN_NAME = 'Funk4') ALTER TABLE Brivovik ADD Funk4 [int] NOT NULL DEFAULT 4"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Brivovik' AND COLUMN_NAME = 'Funk5') ALTER TABLE Brivovik ADD Funk5 [int] NOT NULL DEFAULT 5"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

        Catch ex2 As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds an int LorrarenStatus column to eighteen tables, and a Trg column to
    ''' TMP_InventuraSBrivovik.
    ''' </summary>
    Public Sub LorrarenStatus(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim myCommand As SqlCommand
        Dim sSQL As String = ""

        myCommand = New SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0

        ' All tables share one Try. If any table in this list is missing, its ALTER fails and
        ' every table after it is skipped, so the order decides what gets updated. Existing rows
        ' start with LorrarenStatus 0.
        Try
            'ProizvodnjaG - LorrarenStatus NKassa4.0
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'ProizvodnjaG' AND COLUMN_NAME = 'LorrarenStatus') ALTER TABLE ProizvodnjaG ADD LorrarenStatus [int] NOT NULL DEFAULT (0)"
            ' ProizvodnjaG comes first, so if that table is missing no table in this list is
            ' changed.
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            'TMP_InventuraSBrivovik - LorrarenStatus NKassa4.0
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'TMP_InventuraSBrivovik' AND COLUMN_NAME = 'Trg') ALTER TABLE TMP_InventuraSBrivovik ADD Trg [int] NOT NULL DEFAULT 1"
            ' This step adds Trg, an int defaulting to 1, before the next step adds LorrarenStatus
            ' to the same table.
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'TMP_InventuraSBrivovik' AND COLUMN_NAME = 'LorrarenStatus') ALTER TABLE TMP_InventuraSBrivovik ADD LorrarenStatus [int] NOT NULL DEFAULT (0)"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            'PovratG - LorrarenStatus NKassa4.0
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PovratG' AND COLUMN_NAME = 'LorrarenStatus') ALTER TABLE PovratG ADD LorrarenStatus [int] NOT NULL DEFAULT (0)"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            'InventuraG - LorrarenStatus NKassa4.0
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'InventuraG' AND COLUMN_NAME = 'LorrarenStatus') ALTER TABLE InventuraG ADD LorrarenStatus [int] NOT NULL DEFAULT (0)"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            'MPRGlava - LorrarenStatus NKassa4.0
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'LorrarenStatus') ALTER TABLE MPRGlava ADD LorrarenStatus [int] NOT NULL DEFAULT (0)"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            'Kalkulacije - LorrarenStatus NKassa4.0
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'KalkulacijeG' AND COLUMN_NAME = 'LorrarenStatus') ALTER TABLE KalkulacijeG ADD LorrarenStatus [int] NOT NULL DEFAULT (0)"
            ' The tables changed here and in the next step are KalkulacijeG and PrimkeG.
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()


            'Primke - LorrarenStatus NKassa4.0
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PrimkeG' AND COLUMN_NAME = 'LorrarenStatus') ALTER TABLE PrimkeG ADD LorrarenStatus [int] NOT NULL DEFAULT (0)"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            'CjenikPriprema - LorrarenStatus NKassa4.0
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'CjenikPriprema' AND COLUMN_NAME = 'LorrarenStatus') ALTER TABLE CjenikPriprema ADD LorrarenStatus [int] NOT NULL DEFAULT (0)"
            ' From CjenikPriprema to PoreziPP the tables are the same, and in the same order, as
            ' the end of the VanjskiID list. A missing table in that stretch therefore stops both
            ' routines at the same point.
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            'Brivovik - LorrarenStatus NKassa4.0
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Brivovik' AND COLUMN_NAME = 'LorrarenStatus') ALTER TABLE Brivovik ADD LorrarenStatus [int] NOT NULL DEFAULT (0)"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            'Adresar - LorrarenStatus NKassa4.0
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Adresar' AND COLUMN_NAME = 'LorrarenStatus') ALTER TABLE Adresar ADD LorrarenStatus [int] NOT NULL DEFAULT (0)"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            'Artikli - LorrarenStatus NKassa4.0
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli' AND COLUMN_NAME = 'LorrarenStatus') ALTER TABLE Artikli ADD LorrarenStatus [int] NOT NULL DEFAULT (0)"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            'JMJ - LorrarenStatus NKassa4.0
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'JMJ' AND COLUMN_NAME = 'LorrarenStatus') ALTER TABLE JMJ ADD LorrarenStatus [int] NOT NULL DEFAULT (0)"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            'MT - LorrarenStatus NKassa4.0
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MT' AND COLUMN_NAME = 'LorrarenStatus') ALTER TABLE MT ADD LorrarenStatus [int] NOT NULL DEFAULT (0)"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            'Odjeli - LorrarenStatus NKassa4.0
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Odjeli' AND COLUMN_NAME = 'LorrarenStatus') ALTER TABLE Odjeli ADD LorrarenStatus [int] NOT NULL DEFAULT (0)"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            'Operateri - LorrarenStatus NKassa4.0
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Operateri' AND COLUMN_NAME = 'LorrarenStatus') ALTER TABLE Operateri ADD LorrarenStatus [int] NOT NULL DEFAULT (0)"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            'VrstePlacanja - LorrarenStatus NKassa4.0
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'VrstePlacanja' AND COLUMN_NAME = 'LorrarenStatus') ALTER TABLE VrstePlacanja ADD LorrarenStatus [int] NOT NULL DEFAULT (0)"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            'PoreziPDV - LorrarenStatus NKassa4.0
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PoreziPDV' AND COLUMN_NAME = 'LorrarenStatus') ALTER TABLE PoreziPDV ADD LorrarenStatus [int] NOT NULL DEFAULT (0)"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            'PoreziPP - LorrarenStatus NKassa4.0
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PoreziPP' AND COLUMN_NAME = 'LorrarenStatus') ALTER TABLE PoreziPP ADD LorrarenStatus [int] NOT NULL DEFAULT (0)"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

        Catch ex2 As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds an nvarchar(80) EAN column to KalkulacijeS; existing rows take its default.
    ''' </summary>
    Public Sub KalkulacijeSEAN(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim myCommand As SqlCommand
        Dim sSQL As String = ""

        myCommand = New SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0

        Try
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'KalkulacijeS' AND COLUMN_NAME = 'EAN') ALTER TABLE KalkulacijeS ADD EAN [nvarchar] (80) NOT NULL DEFAULT ('')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex2 As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds VanjskiID as nvarchar(255) NOT NULL to fourteen tables, each guarded by its own column
    ''' check, so a rerun adds only the ones still missing. All steps share one Try, so a missing
    ''' table ends the list there: if MT did not exist, Odjeli through PoreziPP would get no
    ''' VanjskiID, while the earlier tables would still have it.
    ''' </summary>
    Public Sub VanjskiID(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim myCommand As SqlCommand
        Dim sSQL As String = ""

        myCommand = New SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0

        Try
            'PovratG
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PovratG' AND COLUMN_NAME = 'VanjskiID') ALTER TABLE PovratG ADD VanjskiID [nvarchar] (255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            'KalkulacijeG
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'KalkulacijeG' AND COLUMN_NAME = 'VanjskiID') ALTER TABLE KalkulacijeG ADD VanjskiID [nvarchar] (255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            'PrimkeG
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PrimkeG' AND COLUMN_NAME = 'VanjskiID') ALTER TABLE PrimkeG ADD VanjskiID [nvarchar] (255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            'CjenikPriprema
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'CjenikPriprema' AND COLUMN_NAME = 'VanjskiID') ALTER TABLE CjenikPriprema ADD VanjskiID [nvarchar] (255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            'Brivovik
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Brivovik' AND COLUMN_NAME = 'VanjskiID') ALTER TABLE Brivovik ADD VanjskiID [nvarchar] (255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            'Adresar
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Adresar' AND COLUMN_NAME = 'VanjskiID') ALTER TABLE Adresar ADD VanjskiID [nvarchar] (255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            'Artikli
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli' AND COLUMN_NAME = 'VanjskiID') ALTER TABLE Artikli ADD VanjskiID [nvarchar] (255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            'JMJ
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'JMJ' AND COLUMN_NAME = 'VanjskiID') ALTER TABLE JMJ ADD VanjskiID [nvarchar] (255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            'MT
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MT' AND COLUMN_NAME = 'VanjskiID') ALTER TABLE MT ADD VanjskiID [nvarchar] (255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            'Odjeli
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Odjeli' AND COLUMN_NAME = 'VanjskiID') ALTER TABLE Odjeli ADD VanjskiID [nvarchar] (255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            'Operateri
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Operateri' AND COLUMN_NAME = 'VanjskiID') ALTER TABLE Operateri ADD VanjskiID [nvarchar] (255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            'VrstePlacanja
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'VrstePlacanja' AND COLUMN_NAME = 'VanjskiID') ALTER TABLE VrstePlacanja ADD VanjskiID [nvarchar] (255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            'PoreziPDV
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PoreziPDV' AND COLUMN_NAME = 'VanjskiID') ALTER TABLE PoreziPDV ADD VanjskiID [nvarchar] (255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            'PoreziPP
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PoreziPP' AND COLUMN_NAME = 'VanjskiID') ALTER TABLE PoreziPP ADD VanjskiID [nvarchar] (255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

        Catch ex2 As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds DatumOtklj and UserOtklj to PrimkeG.
    ''' </summary>
    Public Sub OtkljucajPrimke(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim myCommand As SqlCommand
        Dim sSQL As String = ""

        myCommand = New SqlCommand("", myConnection)

        Try
            ' The integer default 0 converts to the datetime 1900-01-01 00:00, so every existing
            ' PrimkeG row starts with that date rather than NULL.
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PrimkeG' AND COLUMN_NAME = 'DatumOtklj') ALTER TABLE PrimkeG ADD DatumOtklj [datetime] NOT NULL DEFAULT (0)"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            ' Runs only when the DatumOtklj step succeeded, since both share one Try.
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PrimkeG' AND COLUMN_NAME = 'UserOtklj') ALTER TABLE PrimkeG ADD UserOtklj [nvarchar] (255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

        Catch ex2 As Exception
        End Try
    End Sub


End Module
