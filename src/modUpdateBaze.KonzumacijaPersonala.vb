' Adds missing schema elements (columns, tables, default constraints and one table-valued
' function) to the application's SQL Server database, each upgrade as its own private Sub on the
' modUpdateBaze module. Every routine builds one SqlCommand on the passed connection, usually
' enlisted in the module's shared mTransaction, and reuses it for each statement. Each statement
' runs inside its own Try/Catch whose handler is empty, so a failing step is skipped and the rest
' continue. Most statements carry an IF NOT EXISTS guard or fail harmlessly when the object is
' already there, so running the routines again leaves the schema as it is. If myConnection is left
' as Nothing, ExecuteNonQuery throws and the catch swallows it, so nothing changes.
Imports SmartOffice.modSmartOffice
Imports smartPosServer
Imports System.Data.OracleClient
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.FormattedLinkLabel
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports System.Data.SqlClient
Imports ChilkatDotNet2
Imports TNB.Responses
Imports System.Data.Entity.Validation
Imports System.ServiceModel
Imports TNB.ServicePartner.Contract
Imports SmartSRVConector
Imports SmartOffice.TNB.Requests


Partial Module modUpdateBaze

    ''' <summary>
    ''' Adds an integer broj_osoba column to both MPRGlava and RacuniG. Because the column is NOT
    ''' NULL with DEFAULT 0, SQL Server fills every existing row with 0 when it is added.
    ''' </summary>
    Private Sub _broj_osoba_u_racunima(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSQL As String = ""
        Dim comm As New SqlCommand("", myConnection, mTransaction)
        ' A timeout of 0 means no limit, so an ALTER on a large table is not cut off partway.
        comm.CommandTimeout = 0

        Try
            ' The INFORMATION_SCHEMA check turns the ALTER into a no-op on later runs. Each table
            ' has its own Try, so a failure on MPRGlava still lets RacuniG be upgraded.
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'broj_osoba') " & _
                " ALTER TABLE MPRGlava ADD broj_osoba int NOT NULL DEFAULT 0 "
            comm.CommandText = sSQL
            comm.ExecuteNonQuery()
        Catch ex As Exception
            'ovaj column vec postoji
        End Try

        Try
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'broj_osoba') " & _
                " ALTER TABLE RacuniG ADD broj_osoba int NOT NULL DEFAULT 0 "
            comm.CommandText = sSQL
            comm.ExecuteNonQuery()
        Catch ex As Exception
            'ovaj column vec postoji
        End Try

    End Sub

    ''' <summary>
    ''' Adds a Statistika integer flag to MPRGlava, set to 0 for existing rows, using the same
    ''' guarded-ALTER pattern as the broj_osoba upgrade.
    ''' </summary>
    Private Sub _MPRGlava_Nadogradnja_za_statistiku(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSQL As String = ""
        Dim comm As New SqlCommand("", myConnection, mTransaction)
        comm.CommandTimeout = 0

        Try
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'Statistika') " & _
                " ALTER TABLE MPRGlava ADD Statistika int NOT NULL DEFAULT 0 "
            comm.CommandText = sSQL
            comm.ExecuteNonQuery()
        Catch ex As Exception
            'ovaj column vec postoji
        End Try

    End Sub

    ''' <summary>
    ''' Adds the upozori_na_promjenu_nc setting to Config as a NOT NULL int, so existing
    ''' configuration rows start at 0.
    ''' </summary>
    Private Sub _upozori_na_promjenu_nc(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim comm As New SqlCommand("", myConnection, mTransaction)
        comm.CommandTimeout = 0
        Dim sSQL As String = ""

        Try
            sSQL = "if not exists (select column_name from INFORMATION_SCHEMA.columns where TABLE_NAME = 'Config' AND COLUMN_NAME = 'upozori_na_promjenu_nc' ) " & _
                " ALTER TABLE [Config] add upozori_na_promjenu_nc int not null DEFAULT 0"
            comm.CommandText = sSQL
            comm.ExecuteNonQuery()
        Catch Ex As Exception
            'ko nece da dodje
        End Try

    End Sub

    ''' <summary>
    ''' Adds dozvoljena_pansionska_prehrana to Artikli_dodatno. Every existing row gets 0 from the
    ''' default.
    ''' </summary>
    Private Sub _pansionska_prehrana_na_artiklu(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim comm As New SqlCommand("", myConnection, mTransaction)
        comm.CommandTimeout = 0
        Dim sSQL As String = ""

        Try
            sSQL = "if not exists (select column_name from INFORMATION_SCHEMA.columns where TABLE_NAME = 'Artikli_dodatno' AND COLUMN_NAME = 'dozvoljena_pansionska_prehrana' ) " & _
                " ALTER TABLE [Artikli_dodatno] add dozvoljena_pansionska_prehrana int not null DEFAULT 0"
            comm.CommandText = sSQL
            comm.ExecuteNonQuery()
        Catch Ex As Exception
            'ko nece da dodje
        End Try

    End Sub


    ''' <summary>
    ''' Converts OmanFax in Narudzbe and in NarudzbeCook to NVARCHAR(MAX) with a named empty-string
    ''' default. For each table it first drops whatever default constraints the query finds on the
    ''' column, then alters the type and adds the named default.
    ''' </summary>
    Private Sub _omanfax_u_nvarchar(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSQL As String = ""
        Dim constr As DataTable
        Dim constrCook As DataTable
        ' Unlike most routines in this module, this command is created without mTransaction.
        Dim comm As New SqlCommand("", myConnection)
        comm.CommandTimeout = 0

        ' Reads the names of the default constraints bound to dbo.Narudzbe.OmanFax from the
        ' catalog views. SQL Server refuses ALTER COLUMN while a default depends on the column, so
        ' they are removed first.
        constr = SelectResult("SELECT default_constraints.name FROM sys.all_columns INNER Join sys.tables ON all_columns.object_id = tables.object_id INNER Join sys.schemas " & _
                   " ON tables.schema_id = schemas.schema_id INNER Join sys.default_constraints ON all_columns.default_object_id = default_constraints.object_id " & _
                   "WHERE schemas.name = 'dbo' AND tables.name = 'Narudzbe' AND all_columns.name = 'OmanFax'", Nothing, True)
        ' On a second run this finds DF_Narudzbe_omanfax from the earlier run and drops it, which
        ' lets the ADD CONSTRAINT below succeed again rather than collide on the name.
        For i = 0 To constr.Rows.Count - 1
            Try
                ' The name goes inside square brackets with any ] doubled, so a constraint name
                ' holding a bracket still forms a valid quoted identifier.
                sSQL = "alter table Narudzbe drop constraint [" & CStr(constr.Rows(0).Item("name")).Replace("]", "]]") & "]"
                comm.CommandText = sSQL
                comm.ExecuteNonQuery()
            Catch ex As Exception
                'ovo moze pasti
            End Try
        Next

        Try
            ' The type change and the new default are sent as one command, so if the ALTER COLUMN
            ' fails, that failure drops into the catch and the default is not added.
            sSQL = "BEGIN ALTER TABLE Narudzbe ALTER COLUMN OmanFax NVARCHAR(MAX);" & _
                " ALTER TABLE dbo.narudzbe" & _
                " ADD CONSTRAINT DF_Narudzbe_omanfax DEFAULT '' FOR OmanFax END"
            comm.CommandText = sSQL
            comm.ExecuteNonQuery()
        Catch ex As Exception
            'ko zna sta nije dobro ali nije puklo,hvala bogu
        End Try

        'NARUDZBE COOK
        constrCook = SelectResult("SELECT default_constraints.name FROM sys.all_columns INNER Join sys.tables ON all_columns.object_id = tables.object_id INNER Join sys.schemas " & _
                   " ON tables.schema_id = schemas.schema_id INNER Join sys.default_constraints ON all_columns.default_object_id = default_constraints.object_id " & _
                   "WHERE schemas.name = 'dbo' AND tables.name = 'NarudzbeCook' AND all_columns.name = 'OmanFax'", Nothing, True)
        ' Same drop-then-alter sequence for NarudzbeCook, using its own constraint list and its
        ' own default name, DF_Narudzbecook_omanfax.
        For i = 0 To constrCook.Rows.Count - 1
            Try
                sSQL = "alter table NarudzbeCook drop constraint [" & CStr(constrCook.Rows(0).Item("name")).Replace("]", "]]") & "]"
                comm.CommandText = sSQL
                comm.ExecuteNonQuery()
            Catch ex As Exception
                'ovo moze pasti
            End Try
        Next

        Try
            sSQL = "BEGIN ALTER TABLE NarudzbeCook ALTER COLUMN OmanFax NVARCHAR(MAX);" & _
                " ALTER TABLE dbo.narudzbecook" & _
                " ADD CONSTRAINT DF_Narudzbecook_omanfax DEFAULT '' FOR OmanFax END"
            comm.CommandText = sSQL
            comm.ExecuteNonQuery()
        Catch ex As Exception
            'ko zna sta nije dobro ali nije puklo,hvala bogu
        End Try
    End Sub

    ''' <summary>
    ''' Creates grupe_konta and, only when that table did not exist yet, also adds thorfin_grupa to
    ''' Artikli_dodatno and inserts two seed rows.
    ''' </summary>
    Private Sub _grupe_konta_thorfin(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim comm As New SqlCommand("", myConnection, mTransaction)
        comm.CommandTimeout = 0
        Dim sSQL As String = ""
        Try
            ' Everything up to END sits inside the IF NOT EXISTS block. On later runs the column
            ' add and the seed inserts are skipped, so the seed rows are never duplicated.
            ' Existing Artikli_dodatno rows get thorfin_grupa = -1. The first seed row (vrsta 0)
            ' fills only konto_mp and konto_vp, and the second (vrsta 1) fills only konto_trosak
            ' and konto_zaliha.
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'grupe_konta') BEGIN" & _
                " CREATE TABLE [dbo].[grupe_konta]( " & vbLf & _
                "[id] [int] IDENTITY(1,1) NOT NULL, " & vbLf & _
                "[vrsta] [int] NOT NULL, " & vbLf & _
                "[naziv] [nvarchar](100) NULL, " & vbLf & _
                "[konto_mp] [nvarchar](10) NULL, " & vbLf & _
                "[konto_vp] [nvarchar](10) NULL, " & vbLf & _
                "[konto_trosak] [nvarchar](10) NULL, " & vbLf & _
                "[konto_zaliha] [nvarchar](10) NULL, " & vbLf & _
                "CONSTRAINT [PK_grupe_konta] PRIMARY KEY CLUSTERED " & vbLf & _
                "( " & vbLf & _
                "[id] ASC " & vbLf & _
                ")WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY] " & vbLf & _
                ") ON [PRIMARY] Alter TABLE Artikli_dodatno add thorfin_grupa int not null DEFAULT -1" & _
                " Insert into grupe_konta (naziv, vrsta, konto_mp, konto_vp) values ('STANDARDNI KONTO',0,'7511','7511')" & _
                " Insert into grupe_konta (naziv, vrsta, konto_trosak, konto_zaliha) values ('STANDARDNI KONTO',1,'4000','3100')" & _
                " END"
            comm.CommandText = sSQL
            comm.ExecuteNonQuery()
        Catch ex As Exception
            'vec postoji
        End Try
    End Sub

    ''' <summary>
    ''' Creates racuni_nenaplaceni keyed by id_racuna, then attaches defaults to gg_uid and
    ''' gg_status in a separate step.
    ''' </summary>
    Private Sub _nenaplaceni_racuni(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim comm As New SqlCommand("", myConnection, mTransaction)
        comm.CommandTimeout = 0
        Dim sSQL As String = ""
        Try
            ' A missing table is created here. An existing one makes the IF NOT EXISTS skip the
            ' CREATE, so this step raises no error.
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'racuni_nenaplaceni') CREATE TABLE [dbo].[racuni_nenaplaceni]( " & vbLf & _
                "[id_racuna] [bigint] NOT NULL, " & vbLf & _
                "[gg_uid] [uniqueidentifier] NOT NULL, " & vbLf & _
                "[gg_status] [int] NOT NULL, " & vbLf & _
                "CONSTRAINT [PK_racuni_nenaplaceni] PRIMARY KEY CLUSTERED " & vbLf & _
                "( " & vbLf & _
                "[id_racuna] ASC " & vbLf & _
                ")WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY] " & vbLf & _
                ") ON [PRIMARY] "
            comm.CommandText = sSQL
            comm.ExecuteNonQuery()
        Catch ex As Exception
            'vec postoji
        End Try

        ' These defaults are unnamed and unguarded. A column can carry only one default, so on a
        ' second run the first ALTER fails and the catch also skips the second. Both were added on
        ' the first run, so the table ends up the same.
        Try
            ' NEWSEQUENTIALID is allowed only as a column default, which is why gg_uid gets its
            ' value this way rather than from an INSERT.
            sSQL = "ALTER TABLE [dbo].[racuni_nenaplaceni] ADD  DEFAULT (newsequentialid()) FOR [gg_uid] "
            comm.CommandText = sSQL
            comm.ExecuteNonQuery()

            sSQL = "ALTER TABLE [dbo].[racuni_nenaplaceni] ADD  DEFAULT ((0)) FOR [gg_status] "
            comm.CommandText = sSQL
            comm.ExecuteNonQuery()
        Catch ex As Exception
            'vec postoji
        End Try
    End Sub

    Private Sub _sifra_vidljiva_samo_operateru(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim comm As New SqlCommand("", myConnection, mTransaction)
        comm.CommandTimeout = 0
        Dim sSQL As String = ""

        Try
            sSQL = "if not exists (select column_name from INFORMATION_SCHEMA.columns where TABLE_NAME = 'operateri' AND COLUMN_NAME = 'sifra_vidljiva_samo_operateru' ) " & _
                " ALTER TABLE [operateri] add sifra_vidljiva_samo_operateru int not null DEFAULT 0"
            comm.CommandText = sSQL
            comm.ExecuteNonQuery()
        Catch Ex As Exception
            'ko nece da dodje
        End Try
    End Sub

    Private Sub _poslano_u_thorfin_blagajnu(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim comm As New SqlCommand("", myConnection, mTransaction)
        comm.CommandTimeout = 0
        Dim sSQL As String = ""

        Try
            sSQL = "if not exists (select column_name from INFORMATION_SCHEMA.columns where TABLE_NAME = 'Z' AND COLUMN_NAME = 'thorfin_blagajna_poslano' ) " & _
                " ALTER TABLE [Z] add thorfin_blagajna_poslano int not null DEFAULT 0"
            comm.CommandText = sSQL
            comm.ExecuteNonQuery()
        Catch Ex As Exception
            'ko nece da dodje
        End Try
    End Sub

    ''' <summary>
    ''' Creates konzumacije_personal with a composite key of group and article, plus its named
    ''' defaults. It then creates konzumacije_personal_grupe, whose identity id_grupe numbers the
    ''' groups.
    ''' </summary>
    Private Sub _konzumacija_personala(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim comm As New SqlCommand("", myConnection, mTransaction)
        comm.CommandTimeout = 0
        Dim sSQL As String = ""
        Try
            ' The primary key on (id_grupe, id_artikla) allows one row per article in each group.
            ' Inserting the same pair twice fails with a key violation.
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'konzumacije_personal') CREATE TABLE [dbo].[konzumacije_personal]( " & vbLf & _
                "[id_grupe] [int] NOT NULL, " & vbLf & _
                "[id_artikla] [bigint] NOT NULL, " & vbLf & _
                "[dnevna_kolicina] [int] NOT NULL, " & vbLf & _
                "[cijena] [decimal](18, 2) NOT NULL, " & vbLf & _
                "[potroseno] [int] NOT NULL, " & vbLf & _
                "CONSTRAINT [PK_konzumacija_personal] PRIMARY KEY CLUSTERED " & vbLf & _
                "( " & vbLf & _
                "[id_grupe] ASC, " & vbLf & _
                "[id_artikla] ASC " & vbLf & _
                ")WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY] " & vbLf & _
                ") ON [PRIMARY] "
            comm.CommandText = sSQL
            comm.ExecuteNonQuery()
        Catch ex As Exception
            'vec postoji
        End Try

        ' The named default constraints can be added only once. On later runs the first ADD fails
        ' on the existing name and the catch skips the second as well.
        Try
            sSQL = "ALTER TABLE [dbo].[konzumacije_personal] ADD  CONSTRAINT [DF_konzumacije_personal_cijena]  DEFAULT ((0)) FOR [cijena]"
            comm.CommandText = sSQL
            comm.ExecuteNonQuery()

            sSQL = "ALTER TABLE [dbo].[konzumacije_personal] ADD  CONSTRAINT [DF_konzumacije_personal_potroseno]  DEFAULT ((0)) FOR [potroseno]"
            comm.CommandText = sSQL
            comm.ExecuteNonQuery()
        Catch ex As Exception
            'vec postoji
        End Try

        ''''''''''''''''''''''''''''
        'KONZUMACIJA PO GRUPAMA
        ''''''''''''''''''''''''''''
        Try

            ' CREATE and the following ADD CONSTRAINT share one Try. If the table exists, the
            ' CREATE is skipped silently and the ADD then fails on the existing constraint name,
            ' which the catch swallows.
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'konzumacije_personal_grupe') CREATE TABLE [dbo].[konzumacije_personal_grupe]( " & vbLf & _
                "[id_grupe] [int] IDENTITY(1,1) NOT NULL, " & vbLf & _
                "[naziv_grupe] [nvarchar](100) NULL, " & vbLf & _
                "[kolicina] [int] NULL, " & vbLf & _
                "[potroseno] [int] NULL, " & vbLf & _
                "CONSTRAINT [PK_konzumacije_personal_grupe] PRIMARY KEY CLUSTERED " & vbLf & _
                "( " & vbLf & _
                "[id_grupe] ASC " & vbLf & _
                ")WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY] " & vbLf & _
                ") ON [PRIMARY] "
            comm.CommandText = sSQL
            comm.ExecuteNonQuery()

            ' Only potroseno gets a default. kolicina and potroseno are nullable here, unlike the
            ' NOT NULL columns of konzumacije_personal.
            sSQL = "ALTER TABLE [dbo].[konzumacije_personal_grupe] ADD  CONSTRAINT [DF_konzumacije_personal_grupe_potroseno]  DEFAULT ((0)) FOR [potroseno] "
            comm.CommandText = sSQL
            comm.ExecuteNonQuery()

        Catch ex As Exception
            'vec postoji

        End Try
    End Sub

    ''' <summary>
    ''' Creates dbo.CSVToTable, which splits a comma-separated string into a one-column table of
    ''' ints. There is no existence check, so on every run after the first the CREATE fails because
    ''' the object already exists, and the catch ignores it.
    ''' </summary>
    Private Sub _funkcija_csv2table(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim comm As New SqlCommand("", myConnection, mTransaction)
        comm.CommandTimeout = 0
        Dim sSQL As String = ""

        Try
            ' CREATE FUNCTION must open its batch, which it does as the whole CommandText. The
            ' vbLf after each fragment matters: without it the -- comment line would swallow the
            ' rest of the body. Trace for '1,2,3': it becomes '1,2,3,'; the first comma is at
            ' position 2, so '1' is inserted and STUFF leaves '2,3,'; then '2' and '3' follow,
            ' giving rows 1, 2 and 3. Empty input becomes ',', which yields one row whose empty
            ' string converts to 0, while a non-numeric piece raises a conversion error.
            sSQL = "CREATE FUNCTION [dbo].[CSVToTable] (@InStr VARCHAR(MAX)) " & vbLf & _
                "RETURNS @TempTab TABLE " & vbLf & _
                "(id int not null) " & vbLf & _
                "AS " & vbLf & _
                "BEGIN " & vbLf & _
                ";-- Ensure input ends with comma " & vbLf & _
                "SET @InStr = REPLACE(@InStr + ',', ',,', ',') " & vbLf & _
                "DECLARE @SP INT " & vbLf & _
                "DECLARE @VALUE VARCHAR(1000) " & vbLf & _
                "WHILE PATINDEX('%,%', @INSTR ) <> 0 " & vbLf & _
                "BEGIN " & vbLf & _
                "SELECT  @SP = PATINDEX('%,%',@INSTR) " & vbLf & _
                "SELECT  @VALUE = LEFT(@INSTR , @SP - 1) " & vbLf & _
                "SELECT  @INSTR = STUFF(@INSTR, 1, @SP, '') " & vbLf & _
                "INSERT INTO @TempTab(id) VALUES (@VALUE) " & vbLf & _
                "END " & vbLf & _
                "RETURN " & vbLf & _
                "END "
            comm.CommandText = sSQL
            comm.ExecuteNonQuery()
        Catch Ex As Exception
            'ko nece da dodje
        End Try
    End Sub

    ''' <summary>
    ''' Adds za_naplatu to Narudzbe as numeric(18,3), so amounts keep three decimal places, and
    ''' existing orders get 0.
    ''' </summary>
    Private Sub _narudzbe_fld_za_naplatu(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim comm As New SqlCommand("", myConnection, mTransaction)
        comm.CommandTimeout = 0
        Dim sSQL As String = ""
      
        Try
            ' Guarded by INFORMATION_SCHEMA, so repeat runs leave the column and its data
            ' untouched.
            sSQL = "if not exists (select column_name from INFORMATION_SCHEMA.columns where TABLE_NAME = 'Narudzbe' AND COLUMN_NAME = 'za_naplatu' ) " & _
                " ALTER TABLE [Narudzbe] add za_naplatu numeric(18,3) not null DEFAULT 0"
            comm.CommandText = sSQL
            comm.ExecuteNonQuery()
        Catch Ex As Exception
            'ko nece da dodje
        End Try
    End Sub

    ''' <summary>
    ''' Creates Mpr_kopije for logging MPR copies. The table has no primary key and every column is
    ''' nullable, so nothing stops duplicate or partial rows.
    ''' </summary>
    Private Sub MPR_Kopije(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim sSQL As String = ""
        ' This command is not given mTransaction, unlike the transactional routines above.
        Dim comm As New SqlCommand("", myConnection)
        comm.CommandTimeout = 0

        'MPR Logg
        Try

            ' fiskalni_dan is a date without time, while datum keeps the full DateTime of the
            ' entry.
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'Mpr_kopije') " & _
                " CREATE TABLE [dbo].[Mpr_kopije]( " & _
                "	[ID] [bigint]  NULL , " & _
                "	[fiskalni_dan] [date] NULL, " & _
                "	[datum] [DateTime] NULL, " & _
                "	[operater] [Int] NULL)"

            comm.CommandText = sSQL
            comm.ExecuteNonQuery()
        Catch ex As Exception
            'vec postoji
        End Try

    End Sub


    ''' <summary>
    ''' Brings Narudzbe_iz_servisa to the layout with an identity ID, adds Popust if it is missing
    ''' and widens app_opcije.Opcija. All four statements share one Try, so the first failure skips
    ''' every later step.
    ''' </summary>
    Private Sub Lunch_Nadogradnja(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSQL As String = ""
        Dim comm As New SqlCommand("", myConnection)
        comm.CommandTimeout = 0
        Try

            ' A Narudzbe_iz_servisa table with no ID column is dropped together with its rows, so
            ' the CREATE below can rebuild it with the identity key.
            sSQL = "IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'Narudzbe_iz_servisa') AND NOT EXISTS (select column_name from INFORMATION_SCHEMA.columns where TABLE_NAME = 'Narudzbe_iz_servisa' AND COLUMN_NAME = 'ID')" & _
                " DROP TABLE Narudzbe_iz_servisa"
            comm.CommandText = sSQL
            comm.ExecuteNonQuery()

            ' Runs both when the table never existed and right after the drop above. Every numeric
            ' column defaults to 0, so an insert can name only the columns it sets.
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'Narudzbe_iz_servisa') " & _
                " CREATE TABLE [dbo].[Narudzbe_iz_servisa]( " & _
                "	[ID] [bigint] NOT NULL IDENTITY(1,1) PRIMARY KEY, " & _
                "	[BrojNarudzbe] [int] NOT NULL " & _
                " DEFAULT ((0)), " & _
                "	[IDPlacanja] [int] NOT NULL " & _
                " DEFAULT ((0)), " & _
                "	[Popust] [decimal](18, 5) NOT NULL" & _
                " DEFAULT ((0)), " & _
                "	[Racun_ID] [bigint] NOT NULL" & _
                " DEFAULT ((0)), " & _
                "	[Racun_IDOrg] [bigint] NOT NULL" & _
                " DEFAULT ((0)), " & _
                "	[Kupac_ID] [bigint] NOT NULL" & _
                " DEFAULT ((0)))"
            comm.CommandText = sSQL
            comm.ExecuteNonQuery()

            ' Needed only for a table that already had ID but not Popust. A table just created by
            ' the statement above already has it, so the guard skips it.
            sSQL = "IF NOT EXISTS (select column_name from INFORMATION_SCHEMA.columns where TABLE_NAME = 'Narudzbe_iz_servisa' AND COLUMN_NAME = 'Popust') " & _
                "alter table Narudzbe_iz_servisa add Popust decimal(18, 5) NOT NULL DEFAULT ((0)) "
            comm.CommandText = sSQL
            comm.ExecuteNonQuery()

            ' This statement has no guard and runs on every call. Widening a column to
            ' nvarchar(100) again leaves its data intact.
            sSQL = "alter table app_opcije alter column Opcija nvarchar(100)"
            comm.CommandText = sSQL
            comm.ExecuteNonQuery()

        Catch ex As Exception
            'vec postoji
        End Try

    End Sub

    ''' <summary>
    ''' Creates slip_template and, in the same guarded block, seeds its 11 field definitions.
    ''' </summary>
    Private Sub _slip_template(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSQL As String = ""
        Dim comm As New SqlCommand("", myConnection, mTransaction)
        comm.CommandTimeout = 0
        Try
            ' COLUMNS is filtered only by TABLE_NAME, so any existing column of slip_template
            ' counts as the table existing and skips both the CREATE and the seed insert. Every
            ' seeded row starts at red 1, kolona 60, broj_redova 1, bold 0. Only TOTAL ('UKUPNO:
            ' ') and NASTAVAK (the continuation text) get a non-empty tekst_ispred.
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'slip_template' ) BEGIN " & _
                "CREATE TABLE [dbo].[slip_template]( " & vbLf & _
                "[id] [int] IDENTITY(1,1) NOT NULL, " & vbLf & _
                "[oznaka] [nvarchar](50) NOT NULL, " & vbLf & _
                "[opis] [nvarchar](50) NOT NULL, " & vbLf & _
                "[red] [int] NOT NULL, " & vbLf & _
                "[kolona] [int] NOT NULL, " & vbLf & _
                "[tekst_ispred] [nvarchar](50) NOT NULL, " & vbLf & _
                "[broj_redova] [int] NOT NULL, " & vbLf & _
                "[bold] [int] NOT NULL, " & vbLf & _
                "CONSTRAINT [PK_slip_template] PRIMARY KEY CLUSTERED " & vbLf & _
                "( " & vbLf & _
                "[id] ASC " & vbLf & _
                ")WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY] " & vbLf & _
                ") ON [PRIMARY] ;Insert into slip_template (oznaka, opis, red, kolona, tekst_ispred, broj_redova, bold)" & _
                " select 'NAZ_KUP', 'Naziv kupca',1,60,'',1,0 UNION ALL" & _
                " select 'ADR_KUP', 'Adresa kupca',1,60,'',1,0 UNION ALL" & _
                " select 'OIB_KUP', 'OIB kupca',1,60,'',1,0 UNION ALL" & _
                " select 'KONOBAR', 'Naziv konobara',1,60,'',1,0 UNION ALL" & _
                " select 'STOL', 'Stol',1,60,'',1,0 UNION ALL" & _
                " select 'DATUM', 'Datum računa',1,60,'',1,0 UNION ALL" & _
                " select 'Racun', 'Broj računa',1,60,'',1,0 UNION ALL" & _
                " select 'TOTAL', 'Iznos računa',1,60,'UKUPNO: ',1,0 UNION ALL" & _
                " select 'NAPOMENA', 'Napomena',1,60,'',1,0 UNION ALL" & _
                " select 'STAVKE', 'Početak stavaka',1,60,'',1,0 UNION ALL" & _
                " select 'NASTAVAK', 'Tekst nastavka',1,60,'--Nastavak na slijedećoj stranici--',1,0 " & _
                " END"
            comm.CommandText = sSQL
            comm.ExecuteNonQuery()


        Catch ex As Exception
            'vec postoji

        End Try
    End Sub


    ''' <summary>
    ''' Creates spajanje_artikala, which links article ids id_ok and id_nok together with mt_norm.
    ''' </summary>
    Private Sub _spajanje_artikala(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSQL As String = ""
        Dim comm As New SqlCommand("", myConnection, mTransaction)
        comm.CommandTimeout = 0
        Try
            ' The key covers all three columns, so one id_ok/id_nok pair may appear once for each
            ' distinct mt_norm value.
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'spajanje_artikala' ) " & _
                "CREATE TABLE [dbo].[spajanje_artikala]( " & vbLf & _
                "[id_ok] [bigint] NOT NULL, " & vbLf & _
                "[id_nok] [bigint] NOT NULL, " & vbLf & _
                "[mt_norm] [int] NOT NULL, " & vbLf & _
                "CONSTRAINT [PK_spajanje_artikala] PRIMARY KEY CLUSTERED " & vbLf & _
                "( " & vbLf & _
                "[id_ok] ASC, " & vbLf & _
                "[id_nok] ASC, " & vbLf & _
                "[mt_norm] ASC " & vbLf & _
               ")WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY] " & vbLf & _
                ") ON [PRIMARY] "
            comm.CommandText = sSQL
            comm.ExecuteNonQuery()


        Catch ex As Exception
            'vec postoji

        End Try
    End Sub

    ''' <summary>
    ''' Gives every base table a gg_uid uniqueidentifier (defaulting to NEWSEQUENTIALID) and a
    ''' gg_status int (defaulting to 0). Only tables present when this runs get the columns from it.
    ''' Tables that already have them, such as racuni_nenaplaceni, are skipped by the guards.
    ''' </summary>
    Private Sub _add_unique_id(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim comm As New SqlCommand("", myConnection, mTransaction)
        comm.CommandTimeout = 0
        Dim sSQL As String = ""
        Dim TABELE As DataTable = Nothing
        Try
            ' Filtering on BASE TABLE leaves views out, since a view cannot take ALTER TABLE ADD.
            sSQL = "SELECT tbl.TABLE_NAME FROM INFORMATION_SCHEMA.TABLES tbl where tbl.TABLE_TYPE = 'BASE TABLE' "
            TABELE = SelectResult(sSQL, Nothing, True)

            ' Each table has its own Try, so one that refuses the columns is skipped and the loop
            ' goes on with the rest.
            For i = 0 To TABELE.Rows.Count - 1
                Try

                ' The same command is reused on every pass. Clearing first keeps AddWithValue from
                ' adding a second @tabela, which would make the command fail.
                comm.Parameters.Clear()
                comm.Parameters.AddWithValue("@tabela", TABELE.Rows(i).Item("TABLE_NAME"))

                ' The table name can be a parameter in the existence check, but an identifier
                ' cannot be parameterized in ALTER TABLE. It is therefore concatenated in brackets
                ' with any ] doubled.
                sSQL = "if not exists (select column_name from INFORMATION_SCHEMA.columns where TABLE_NAME = @tabela AND COLUMN_NAME = 'gg_uid' ) " & _
                    " ALTER TABLE [" & CStr(TABELE.Rows(i).Item("TABLE_NAME")).Replace("]", "]]") & "] add gg_uid uniqueidentifier not null DEFAULT NEWSEQUENTIALID()"

                comm.CommandText = sSQL
                comm.ExecuteNonQuery()

                ' Checked separately from gg_uid, so a table that already has one column still
                ' gets the other. Existing rows receive gg_status 0.
                sSQL = "if not exists (select column_name from INFORMATION_SCHEMA.columns where TABLE_NAME = @tabela AND COLUMN_NAME = 'gg_status' ) " & _
                    " ALTER TABLE [" & CStr(TABELE.Rows(i).Item("TABLE_NAME")).Replace("]", "]]") & "] add gg_status int not null DEFAULT 0"

                comm.CommandText = sSQL
                comm.ExecuteNonQuery()


                Catch exTabela As Exception
                    'ova tabela se preskace, ostale se nastavljaju
                End Try
            Next

        Catch Ex As Exception
            'ko zna sta
        End Try
    End Sub

End Module
