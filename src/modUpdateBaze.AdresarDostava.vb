' Applies schema upgrades to a SQL Server database. Each Sub builds T-SQL text, loads it into one
' SqlCommand tied to the passed connection and the module-level mTransaction, and runs it with
' ExecuteNonQuery. Most steps check INFORMATION_SCHEMA first, so they do nothing on a database
' that already has the change. The unguarded CREATE TABLE steps instead depend on their Catch to
' absorb the error raised when the table already exists. Failures are mostly ignored silently,
' though a few steps show an XtraMessageBox. Within one Try, the first exception skips every later
' statement in that block, so the order of statements decides what still gets applied.
Imports DevExpress.XtraEditors
Imports Infragistics.Win.UltraWinGrid
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.Xml.Serialization

Partial Module modUpdateBaze

    ''' <summary>
    ''' Changes Kupac in RacuniG and MPRGlava to bigint NOT NULL. It first drops tuning-advisor
    ''' statistics on both tables. Then, for each table, it drops the default constraint, alters the
    ''' column and re-adds the default. Everything runs in one Try, so the first failure skips all
    ''' remaining steps and shows a single message box describing the int to bigint change.
    ''' </summary>
    Private Sub AdresarEvidencijski_Kupac(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        ' One command object is reused for every statement below, with only CommandText swapped
        ' each time. Each statement therefore runs on the same connection and inside mTransaction.
        Dim Naredba As String = "", myNaredba As New SqlClient.SqlCommand("", myConnection, mTransaction)
        Dim i As Integer = 0, dt As DataTable = Nothing

        ' A timeout of 0 removes the ADO.NET time limit, so a long ALTER COLUMN on a large table
        ' is not cut off.
        myNaredba.CommandTimeout = 0
        Try
            ' Lists every statistics object on RacuniG. This query goes through SelectResult
            ' rather than myNaredba.
            dt = SelectResult("SELECT name, OBJECT_NAME(OBJECT_ID) FROM sys.stats WHERE OBJECT_NAME(OBJECT_ID)='RacuniG'", Nothing, True)
            If dt.Rows.Count > 0 Then
                For i = 0 To dt.Rows.Count - 1
                    ' Left(...,10) takes exactly the length of "_dta_stat_". For example,
                    ' "_dta_stat_123_1_5" matches and "PK_RacuniG" does not. These statistics are
                    ' dropped so that they cannot block the ALTER COLUMN below.
                    If Left(dt.Rows(i)("name"), 10) = "_dta_stat_" Then
                        Naredba = "DROP STATISTICS RacuniG." & dt.Rows(i)("name")
                        myNaredba.CommandText = Naredba
                        myNaredba.ExecuteNonQuery()
                    End If
                Next
            End If

            ' Same statistics cleanup as for RacuniG, applied to MPRGlava before its Kupac column
            ' is altered.
            dt = SelectResult("SELECT name, OBJECT_NAME(OBJECT_ID) FROM sys.stats WHERE OBJECT_NAME(OBJECT_ID)='MPRGlava'", Nothing, True)
            If dt.Rows.Count > 0 Then
                For i = 0 To dt.Rows.Count - 1
                    If Left(dt.Rows(i)("name"), 10) = "_dta_stat_" Then
                        Naredba = "DROP STATISTICS MPRGlava." & dt.Rows(i)("name")
                        myNaredba.CommandText = Naredba
                        myNaredba.ExecuteNonQuery()
                    End If
                Next
            End If

           
            ' The default constraint must go first, because SQL Server refuses to change a
            ' column's type while a default constraint depends on it. Each IF EXISTS guards only
            ' the single statement after it, so the final ADD CONSTRAINT runs whether or not Kupac
            ' was found. WITH NOCHECK adds DEFAULT (0) back under the same constraint name.
            Naredba = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'Kupac') " & _
                      " ALTER TABLE RacuniG DROP CONSTRAINT DF_RacuniG_Kupac " & _
                      " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'Kupac') " & _
                      " ALTER TABLE RacuniG ALTER COLUMN " & _
                            "Kupac bigint NOT NULL " & _
                      " ALTER TABLE RacuniG WITH NOCHECK ADD CONSTRAINT DF_RacuniG_Kupac DEFAULT (0) FOR Kupac "
            ' The whole drop, alter and re-add sequence for RacuniG goes to the server as one
            ' batch.
            myNaredba.CommandText = Naredba
            myNaredba.ExecuteNonQuery()
            ' Same three-step sequence for MPRGlava. It only runs if the RacuniG batch above did
            ' not throw.
            Naredba = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'Kupac') " & _
                      " ALTER TABLE MPRGlava DROP CONSTRAINT DF_MPRGlava_Kupac " & _
                      " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'Kupac') " & _
                      " ALTER TABLE MPRGlava ALTER COLUMN " & _
                            "Kupac bigint NOT NULL " & _
                      " ALTER TABLE MPRGlava WITH NOCHECK ADD CONSTRAINT DF_MPRGlava_Kupac DEFAULT (0) FOR Kupac "
            myNaredba.CommandText = Naredba
            myNaredba.ExecuteNonQuery()

            

        Catch ex As Exception
            ' The error is shown but not rethrown, so the caller continues with its next upgrade
            ' step.
            XtraMessageBox.Show("GREŠKA PRI UPDATE DB - ADRESAR EVIDENCIJSKI - Polje Kupac - PROMJENA IZ int U bigint" & vbCrLf & vbCrLf & ex.Message, "UPDATE DB", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' Adds a POSRAW bit column to Orderman when it is missing. Any error is silently ignored.
    ''' </summary>
    Private Sub RAWIspis(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim Naredba As String = ""
        Dim myNaredba As New SqlClient.SqlCommand("", myConnection, mTransaction)

        myNaredba.CommandTimeout = 0
        Try
            ' Because the column is NOT NULL with DEFAULT ((1)), SQL Server fills every existing
            ' Orderman row with 1. Without that default, adding a NOT NULL column to a non-empty
            ' table would fail.
            Naredba = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Orderman' AND COLUMN_NAME = 'POSRAW') ALTER TABLE Orderman ADD POSRAW bit NOT NULL DEFAULT ((1))"
            myNaredba.CommandText = Naredba
            myNaredba.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Adds IDPoziva nvarchar(200) to StoloviNaziv, RacuniG and MPRGlava. Each table has its own
    ''' Try, so a failure on one does not stop the others. Only failures on RacuniG and MPRGlava are
    ''' reported to the user.
    ''' </summary>
    Private Sub StoloviNazivIDPoziva(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim Naredba As String = ""
        Dim myNaredba As New SqlClient.SqlCommand("", myConnection, mTransaction)

        myNaredba.CommandTimeout = 0
        Try
            ' Existing StoloviNaziv rows receive an empty string, which satisfies NOT NULL. An
            ' error here is ignored.
            Naredba = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'StoloviNaziv' AND COLUMN_NAME = 'IDPoziva') " & _
                      " ALTER TABLE StoloviNaziv ADD IDPoziva nvarchar(200) NOT NULL DEFAULT ('')"
            myNaredba.CommandText = Naredba
            myNaredba.ExecuteNonQuery()

        Catch ex As Exception

        End Try
        Try
            ' Runs even when the StoloviNaziv step above failed, because it sits in its own Try.
            Naredba = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'IDPoziva') " & _
                      " ALTER TABLE RacuniG ADD IDPoziva nvarchar(200) NOT NULL DEFAULT ('')"
            myNaredba.CommandText = Naredba
            myNaredba.ExecuteNonQuery()

        Catch ex As Exception
            XtraMessageBox.Show("GREŠKA PRI AŽURIRANJU BAZE." & vbCrLf & "Dodavanje novog polja ( IDPoziva ) u tablicu RacuniG" & vbCrLf & ex.Message, "UPDATE BAZE", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Try
            ' Same column added to MPRGlava, independent of the result for RacuniG.
            Naredba = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'IDPoziva') " & _
                      " ALTER TABLE MPRGlava ADD IDPoziva nvarchar(200) NOT NULL DEFAULT ('')"
            myNaredba.CommandText = Naredba
            myNaredba.ExecuteNonQuery()

        Catch ex As Exception
            XtraMessageBox.Show("GREŠKA PRI AŽURIRANJU BAZE." & vbCrLf & "Dodavanje novog polja ( IDPoziva ) u tablicu MPRGlava" & vbCrLf & ex.Message, "UPDATE BAZE", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Adds IDPoziva to NarudzbeTel. If NarudzbeTel does not exist, the column check finds nothing,
    ''' so the ALTER runs and fails. That error is silently absorbed.
    ''' </summary>
    Private Sub NarudzbeTel_IDPoziva(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim Naredba As String = ""
        Dim myNaredba As New SqlClient.SqlCommand("", myConnection, mTransaction)

        myNaredba.CommandTimeout = 0
        Try
            Naredba = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'NarudzbeTel' AND COLUMN_NAME = 'IDPoziva') " & _
                      " ALTER TABLE NarudzbeTel ADD IDPoziva nvarchar(200) NOT NULL DEFAULT ('')"
            myNaredba.CommandText = Naredba
            myNaredba.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Creates the Brojcanik counter table keyed on (MT, Kasa), which allows one row per MT and
    ''' Kasa pair. The CREATE has no existence check. On a database that already has the table it
    ''' throws, the Catch swallows the error, and the defaults batch is skipped. As a result, the
    ''' defaults are only added on the run that created the table.
    ''' </summary>
    Private Sub Brojcanik(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim Naredba As String = ""
        Dim myNaredba As New SqlClient.SqlCommand("", myConnection, mTransaction)

        myNaredba.CommandTimeout = 0
        Try
            Naredba = " CREATE TABLE [dbo].[Brojcanik]( " & _
                                          "	[MT] [int] NOT NULL, " & _
                                          "	[Kasa] [int] NOT NULL, " & _
                                          "	[UkNarudzbi] [bigint] NOT NULL, " & _
                                          "	[UkOtvaranjaLadice] [bigint] NOT NULL, " & _
                                          "	[UkKopijaRacuna] [bigint] NOT NULL, " & _
                                           " CONSTRAINT [PK_Brojcanik] PRIMARY KEY CLUSTERED " & _
                                          "( " & _
                                          "	[MT] ASC, " & _
                                          "	[Kasa] ASC " & _
                                          ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                                          ") ON [PRIMARY]"

            myNaredba.CommandText = Naredba
            myNaredba.ExecuteNonQuery()

            ' Five semicolon-separated statements sent as one batch. They give each column a
            ' default of 0, so an insert may omit any of them.
            Naredba = " ALTER TABLE [dbo].[Brojcanik] ADD  CONSTRAINT [DF_Brojcanik_MT]  DEFAULT ((0)) FOR [MT]; " & _
                        "ALTER TABLE [dbo].[Brojcanik] ADD  CONSTRAINT [DF_Brojcanik_Kasa]  DEFAULT ((0)) FOR [Kasa]; " & _
                        "ALTER TABLE [dbo].[Brojcanik] ADD  CONSTRAINT [DF_Table_1_RBNarudzbe]  DEFAULT ((0)) FOR [UkNarudzbi]; " & _
                              "ALTER TABLE [dbo].[Brojcanik] ADD  CONSTRAINT [DF_Table_1_RBLadica]  DEFAULT ((0)) FOR [UkOtvaranjaLadice]; " & _
                              "ALTER TABLE [dbo].[Brojcanik] ADD  CONSTRAINT [DF_Table_1_RBKopijaRacuna]  DEFAULT ((0)) FOR [UkKopijaRacuna]"

            myNaredba.CommandText = Naredba
            myNaredba.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Adds AdresarDostava nvarchar(50) to StoloviNaziv. Failures are ignored.
    ''' </summary>
    Public Sub StoloviNazivAdresarDostava(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim Naredba As String = ""
        Dim myNaredba As New SqlClient.SqlCommand("", myConnection, mTransaction)

        myNaredba.CommandTimeout = 0
        Try
            ' Existing StoloviNaziv rows get the text "0,0" as their value, because the column is
            ' NOT NULL with that default.
            Naredba = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'StoloviNaziv' AND COLUMN_NAME = 'AdresarDostava') " & _
                      " ALTER TABLE StoloviNaziv ADD AdresarDostava nvarchar(50) NOT NULL DEFAULT ('0,0')"
            myNaredba.CommandText = Naredba
            myNaredba.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Creates AdresarDostava and AdresarDostavaDodatno in one Try, each only if missing. If the
    ''' first CREATE throws, the second table and its defaults are never
    ''' created.
    ''' </summary>
    Public Sub AdresarDostava(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim Naredba As String = ""
        Dim myNaredba As New SqlClient.SqlCommand("", myConnection, mTransaction)

        myNaredba.CommandTimeout = 0
        Try
            ' The existence check matches on TABLE_NAME only, so a table with this name in any
            ' schema suppresses the CREATE.
            Naredba = " IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'AdresarDostava' ) " & _
                      " CREATE TABLE [dbo].[AdresarDostava]( " & _
                                        "	[ID] [bigint] IDENTITY(1,1) NOT NULL, " & _
                                        "	[MT] [int] NOT NULL, " & _
                                        "	[Kasa] [int] NOT NULL, " & _
                                        "	[BrojTelefona] [nvarchar](50) NOT NULL, " & _
                                        " CONSTRAINT [PK_AdresarDostava] PRIMARY KEY CLUSTERED " & _
                                        "( " & _
                                        "	[ID] ASC, " & _
                                        "	[MT] ASC, " & _
                                        "	[Kasa] ASC, " & _
                                        "	[BrojTelefona] ASC " & _
                                        ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                                        ") ON [PRIMARY]"
            myNaredba.CommandText = Naredba
            myNaredba.ExecuteNonQuery()

            ' Unlike AdresarDostava, ID and ID2 here are not identity columns, so inserts must
            ' supply them. The key is (ID, ID2, MT, Kasa).
            Naredba = " IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'AdresarDostavaDodatno' ) " & _
                      " CREATE TABLE [dbo].[AdresarDostavaDodatno]( " & _
                                        "	[ID] [bigint] NOT NULL, " & _
                                        "	[ID2] [bigint] NOT NULL, " & _
                                        "	[MT] [int] NOT NULL, " & _
                                        "	[Kasa] [int] NOT NULL, " & _
                                        "	[Naziv] [nvarchar](200) NOT NULL, " & _
                                        "	[Adresa] [nvarchar](200) NOT NULL, " & _
                                        "	[Grad] [nvarchar](200) NOT NULL, " & _
                                        "	[KontaktOsoba] [nvarchar](200) NOT NULL, " & _
                                        "	[OIB] [nvarchar](200) NOT NULL, " & _
                                        "	[Email] [nvarchar](200) NOT NULL, " & _
                                        "	[Odjel] [nvarchar](200) NOT NULL, " & _
                                        "	[Kat] [nvarchar](200) NOT NULL, " & _
                                        "	[Napomena1] [nvarchar](200) NOT NULL, " & _
                                        "	[Napomena2] [nvarchar](200) NOT NULL, " & _
                                        "CONSTRAINT [PK_AdresarDostavaDodatno] PRIMARY KEY CLUSTERED" & _
                                        "(" & _
                                        "	[ID] ASC," & _
                                        "	[ID2] ASC," & _
                                        "	[MT] ASC," & _
                                        "	[Kasa] ASC" & _
                                        ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                                        ") ON [PRIMARY]"
            myNaredba.CommandText = Naredba
            myNaredba.ExecuteNonQuery()

            ' Runs whether or not the CREATE above created anything. On a database that already
            ' has these constraint names, the batch raises an error, which the empty Catch
            ' absorbs. Every text column defaults to an empty string.
            Naredba = " ALTER TABLE [dbo].[AdresarDostavaDodatno] ADD  CONSTRAINT [DF_AdresarDostavaDodatno_Naziv]  DEFAULT ('') FOR [Naziv]; " & _
                        "ALTER TABLE [dbo].[AdresarDostavaDodatno] ADD  CONSTRAINT [DF_AdresarDostavaDodatno_Adresa]  DEFAULT ('') FOR [Adresa]; " & _
                        "ALTER TABLE [dbo].[AdresarDostavaDodatno] ADD  CONSTRAINT [DF_AdresarDostavaDodatno_Grad]  DEFAULT ('') FOR [Grad]; " & _
                        "ALTER TABLE [dbo].[AdresarDostavaDodatno] ADD  CONSTRAINT [DF_AdresarDostavaDodatno_KontaktOsoba]  DEFAULT ('') FOR [KontaktOsoba]; " & _
                        "ALTER TABLE [dbo].[AdresarDostavaDodatno] ADD  CONSTRAINT [DF_AdresarDostavaDodatno_OIB]  DEFAULT ('') FOR [OIB]; " & _
                        "ALTER TABLE [dbo].[AdresarDostavaDodatno] ADD  CONSTRAINT [DF_AdresarDostavaDodatno_Email]  DEFAULT ('') FOR [Email]; " & _
                        "ALTER TABLE [dbo].[AdresarDostavaDodatno] ADD  CONSTRAINT [DF_AdresarDostavaDodatno_Odjel]  DEFAULT ('') FOR [Odjel]; " & _
                        "ALTER TABLE [dbo].[AdresarDostavaDodatno] ADD  CONSTRAINT [DF_AdresarDostavaDodatno_Kat]  DEFAULT ('') FOR [Kat]; " & _
                        "ALTER TABLE [dbo].[AdresarDostavaDodatno] ADD  CONSTRAINT [DF_AdresarDostavaDodatno_Napomena1]  DEFAULT ('') FOR [Napomena1]; " & _
                        "ALTER TABLE [dbo].[AdresarDostavaDodatno] ADD  CONSTRAINT [DF_AdresarDostavaDodatno_Napomena2]  DEFAULT ('') FOR [Napomena2]"
            myNaredba.CommandText = Naredba
            myNaredba.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Creates NarudzbeTel with no primary key and no existence check. If the table is already
    ''' present, the CREATE throws and the defaults batch is skipped.
    ''' </summary>
    Public Sub NarudzbeTel(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim Naredba As String = ""
        Dim myNaredba As New SqlClient.SqlCommand("", myConnection, mTransaction)

        myNaredba.CommandTimeout = 0
        Try
            Naredba = " CREATE TABLE [dbo].[NarudzbeTel]( " & _
                                          "	[MT] [int] NOT NULL, " & _
                                          "	[Kasa] [int] NOT NULL, " & _
                                          "	[BrojTelefona] [nvarchar](50) NOT NULL, " & _
                                          "	[VrijemePoziva] [datetime] NOT NULL, " & _
                                          "	[Status] [int] NOT NULL " & _
                                          ") ON [PRIMARY]"
            myNaredba.CommandText = Naredba
            myNaredba.ExecuteNonQuery()

            ' In a datetime column, DEFAULT ((0)) converts to 1900-01-01 00:00. Status defaults to
            ' -1, while the other columns default to 0 or an empty string.
            Naredba = " ALTER TABLE [dbo].[NarudzbeTel] ADD  CONSTRAINT [DF_NarudzbeTel_MT]  DEFAULT (0) FOR [MT]; " & _
                        "ALTER TABLE [dbo].[NarudzbeTel] ADD  CONSTRAINT [DF_NarudzbeTel_Kasa]  DEFAULT (0) FOR [Kasa]; " & _
                        "ALTER TABLE [dbo].[NarudzbeTel] ADD  CONSTRAINT [DF_NarudzbeTel_BrojTelefona]  DEFAULT ('') FOR [BrojTelefona]; " & _
                        "ALTER TABLE [dbo].[NarudzbeTel] ADD  CONSTRAINT [DF_NarudzbeTel_VrijemePoziva]  DEFAULT ((0)) FOR [VrijemePoziva]; " & _
                        "ALTER TABLE [dbo].[NarudzbeTel] ADD  CONSTRAINT [DF_NarudzbeTel_Status]  DEFAULT ((-1)) FOR [Status]"
            myNaredba.CommandText = Naredba
            myNaredba.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Creates PrimkePretPorez if missing, then adds BruttoIznos and NettoIznos to PrimkeG. All
    ''' three steps share one Try, so if the table step throws, neither PrimkeG column is added.
    ''' </summary>
    Public Sub PrimkePretPorez(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim Naredba As String = ""
        Dim myNaredba As New SqlClient.SqlCommand("", myConnection, mTransaction)

        myNaredba.CommandTimeout = 0
        Try
            ' The key (ID, Stopa) allows one row per ID per rate. Stopa, Osnovica and Porez are
            ' stored as numeric(18,2).
            Naredba = " IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'PrimkePretPorez' ) " & _
                      " CREATE TABLE [dbo].[PrimkePretPorez](" & _
                                            " [ID] [bigint] NOT NULL," & _
                                            " [Stopa] [numeric](18, 2) NOT NULL," & _
                                            " [Osnovica] [numeric](18, 2) NOT NULL," & _
                                            " [Porez] [numeric](18, 2) NOT NULL," & _
                                            " CONSTRAINT [PK_PrimkePretPorez] PRIMARY KEY CLUSTERED " & _
                                            " (" & _
                                            " [ID] ASC," & _
                                            " [Stopa] ASC " & _
                                            ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                                            " ) ON [PRIMARY]"
            myNaredba.CommandText = Naredba
            myNaredba.ExecuteNonQuery()

            ' numeric(18,2) holds up to 16 digits before the decimal point and 2 after. Existing
            ' PrimkeG rows get 0.
            Naredba = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PrimkeG' AND COLUMN_NAME = 'BruttoIznos') " & _
                      " ALTER TABLE PrimkeG ADD BruttoIznos numeric(18,2) NOT NULL DEFAULT (0)"
            myNaredba.CommandText = Naredba
            myNaredba.ExecuteNonQuery()

            ' Only reached when the BruttoIznos step succeeded, and gets the same type and
            ' default.
            Naredba = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PrimkeG' AND COLUMN_NAME = 'NettoIznos') " & _
                      " ALTER TABLE PrimkeG ADD NettoIznos numeric(18,2) NOT NULL DEFAULT (0)"
            myNaredba.CommandText = Naredba
            myNaredba.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Creates PrijavaOdjavaDjelatnika, then adds SmartSRVStatus to it. The two parts use separate
    ''' Try blocks. When the CREATE throws because the table already exists, the column step still
    ''' runs.
    ''' </summary>
    Private Sub PrijavaOdjavaDjelatnika(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim Naredba As String = ""
        Dim myNaredba As New SqlClient.SqlCommand("", myConnection, mTransaction)
        myNaredba.CommandTimeout = 0

        Try
            ' ID has no IDENTITY, so callers must supply its value. It is the only key column, so
            ' each ID can appear once.
            Naredba = " CREATE TABLE [dbo].[PrijavaOdjavaDjelatnika]( " & _
                      "	[ID] [bigint] NOT NULL, " & _
                      "	[MT] [bigint] NOT NULL, " & _
                      "	[Kasa] [bigint] NOT NULL, " & _
                      "	[IDOper] [bigint] NOT NULL, " & _
                      "	[FiskalniDatum] [datetime] NOT NULL, " & _
                      "	[Prijava] [datetime] NOT NULL, " & _
                      "	[Odjava] [datetime] NOT NULL, " & _
                       " CONSTRAINT [PK_PrijavaOdjavaDjelatnika] PRIMARY KEY CLUSTERED " & _
                      "( " & _
                      "	[ID] ASC " & _
                      ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                      ") ON [PRIMARY]"
            myNaredba.CommandText = Naredba
            myNaredba.ExecuteNonQuery()

            ' The three datetime columns default to 0, which SQL Server stores as 1900-01-01
            ' 00:00. The numeric columns also default to 0.
            Naredba = " ALTER TABLE [dbo].[PrijavaOdjavaDjelatnika] ADD  CONSTRAINT [DF_PrijavaOdjavaDjelatnika_ID]  DEFAULT ((0)) FOR [ID]; " & _
                    "ALTER TABLE [dbo].[PrijavaOdjavaDjelatnika] ADD  CONSTRAINT [DF_PrijavaOdjavaDjelatnika_MT]  DEFAULT ((0)) FOR [MT]; " & _
                    "ALTER TABLE [dbo].[PrijavaOdjavaDjelatnika] ADD  CONSTRAINT [DF_PrijavaOdjavaDjelatnika_Kasa]  DEFAULT ((0)) FOR [Kasa]; " & _
                    "ALTER TABLE [dbo].[PrijavaOdjavaDjelatnika] ADD  CONSTRAINT [DF_PrijavaOdjavaDjelatnika_IDOper]  DEFAULT ((0)) FOR [IDOper]; " & _
                    "ALTER TABLE [dbo].[PrijavaOdjavaDjelatnika] ADD  CONSTRAINT [DF_PrijavaOdjavaDjelatnika_FiskalniDatum]  DEFAULT ((0)) FOR [FiskalniDatum]; " & _
                    "ALTER TABLE [dbo].[PrijavaOdjavaDjelatnika] ADD  CONSTRAINT [DF_PrijavaOdjavaDjelatnika_Prijava]  DEFAULT ((0)) FOR [Prijava]; " & _
                    "ALTER TABLE [dbo].[PrijavaOdjavaDjelatnika] ADD  CONSTRAINT [DF_PrijavaOdjavaDjelatnika_Odjava]  DEFAULT ((0)) FOR [Odjava]"
            myNaredba.CommandText = Naredba
            myNaredba.ExecuteNonQuery()


        Catch ex As Exception

        End Try

        Try
            ' Guarded by a column check, so it is skipped on later runs. Existing rows get
            ' SmartSRVStatus 0.
            Naredba = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PrijavaOdjavaDjelatnika' AND COLUMN_NAME = 'SmartSRVStatus') " & _
                      " ALTER TABLE PrijavaOdjavaDjelatnika ADD SmartSRVStatus INT NOT NULL DEFAULT (0)"
            myNaredba.CommandText = Naredba
            myNaredba.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Adds NazivMTCjenik nvarchar(150) to MT. Existing rows get an empty string, and failures are
    ''' ignored.
    ''' </summary>
    Public Sub NazivMTCjenici(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim Naredba As String = ""
        Dim myNaredba As New SqlClient.SqlCommand("", myConnection, mTransaction)

        myNaredba.CommandTimeout = 0
        Try
            Naredba = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MT' AND COLUMN_NAME = 'NazivMTCjenik') " & _
                      " ALTER TABLE MT ADD NazivMTCjenik nvarchar(150) NOT NULL DEFAULT ('')"
            myNaredba.CommandText = Naredba
            myNaredba.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Adds Konto nvarchar(20) to VrstePlacanja, with an empty-string default for existing rows.
    ''' Any error is swallowed.
    ''' </summary>
    Public Sub VrstePlacanja_Konto(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim Naredba As String = ""
        Dim myNaredba As New SqlClient.SqlCommand("", myConnection, mTransaction)

        myNaredba.CommandTimeout = 0
        Try
            Naredba = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'VrstePlacanja' AND COLUMN_NAME = 'Konto') " & _
                      " ALTER TABLE VrstePlacanja ADD Konto nvarchar(20) NOT NULL DEFAULT ('')"
            myNaredba.CommandText = Naredba
            myNaredba.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub
End Module
