' Brings a SQL Server database schema up to date by adding tables, columns and named DEFAULT
' constraints. Each public Sub stands alone, takes a connection and runs its DDL through one
' reused SqlCommand with ExecuteNonQuery. Column and table additions check INFORMATION_SCHEMA
' first, so they can be rerun without effect. The named DEFAULT constraints are added without such
' a check; once they exist they fail, and the error is swallowed. Every statement runs inside a
' Try with an empty Catch, so a missing, closed or failing connection makes a Sub silently do
' nothing, and the caller gets no sign of success. Where a Sub creates a table, the CREATE runs
' before its constraint block, because each ALTER names that table.
Imports System.Data.SqlClient

Partial Module modUpdateBazeStaro

    ''' <summary>
    ''' Adds DatumOtklj and UserOtklj to PovratG when they are missing. The connection must be open:
    ''' with Nothing or a closed connection, ExecuteNonQuery throws, and the empty Catch hides it.
    ''' </summary>
    Public Sub OtkljucajPovrate(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim SQL As String = ""
        ' One command object is reused, and only CommandText changes between statements, so each
        ' ExecuteNonQuery runs whatever text was set just before it.
        Dim myCommand As New SqlCommand("", myConnection)

        Try
            ' DEFAULT (0) on a datetime column resolves to 1900-01-01 00:00:00, and because the
            ' column is NOT NULL, SQL Server writes that value into every existing row.
            SQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PovratG' AND COLUMN_NAME = 'DatumOtklj') ALTER TABLE PovratG ADD DatumOtklj [datetime] NOT NULL DEFAULT (0)"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
            ' This statement shares one Try with the first, so if the first ALTER throws, this one
            ' never runs.
            SQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PovratG' AND COLUMN_NAME = 'UserOtklj') ALTER TABLE PovratG ADD UserOtklj [nvarchar] (255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same guarded pattern for UreIre: DatumKnjizenja gets datetime 0 (1900-01-01) and
    ''' IDVanjski gets an empty string of up to 100 characters.
    ''' </summary>
    Public Sub UreIreDatumKnjizenja(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim SQL As String = ""
        Dim myCommand As New SqlCommand("", myConnection)

        Try
            SQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'UreIre' AND COLUMN_NAME = 'DatumKnjizenja') ALTER TABLE UreIre ADD DatumKnjizenja [datetime] NOT NULL DEFAULT (0)"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
            SQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'UreIre' AND COLUMN_NAME = 'IDVanjski') ALTER TABLE UreIre ADD IDVanjski [nvarchar] (100) NOT NULL DEFAULT ('')"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub VagaTipke(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim SQL As String = ""
        Dim myCommand As New SqlCommand("", myConnection)
        ' A timeout of 0 makes the command wait indefinitely instead of the default 30 seconds,
        ' and that covers both the creation and the constraint statements below.
        myCommand.CommandTimeout = 0

        Try
            ' The TABLE_NAME check ignores the schema, so a VagaTipke table in any schema stops
            ' dbo.VagaTipke from being created. ID has no IDENTITY, so inserts must supply it. The
            ' primary key spans all five columns, so one ID may repeat with a different MT,
            ' Funkcija, Tipka or IDArtikla, and only an exact duplicate row is rejected.
            SQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'VagaTipke' ) " & _
                        " CREATE TABLE [dbo].[VagaTipke]( " & _
                        " [ID] [bigint] NOT NULL," & _
                        " [MT] [bigint] NOT NULL," & _
                        " [Funkcija] [int] NOT NULL," & _
                        " [Tipka] [int] NOT NULL," & _
                        " [IDArtikla] [int] NOT NULL," & _
                        " CONSTRAINT [PK_VagaTipke] PRIMARY KEY CLUSTERED  (  [ID] ASC ,  [MT] ASC ," & _
                        "  [Funkcija] ASC ,  [Tipka] ASC ,  [IDArtikla] ASC   ) WITH " & _
                        "(PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  " & _
                        "= ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]  ) ON [PRIMARY]"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' These defaults are added with no existence check. On a rerun the first ALTER fails
        ' because MT already has a default, and since all four share one Try, the other three are
        ' skipped as well.
        Try
            SQL = "ALTER TABLE [dbo].[VagaTipke] ADD  CONSTRAINT [DF_VagaTipke_MT]  DEFAULT (0) FOR [MT]"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
            SQL = "ALTER TABLE [dbo].[VagaTipke] ADD  CONSTRAINT [DF_VagaTipke_Funkcija]  DEFAULT (0) FOR [Funkcija]"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
            SQL = "ALTER TABLE [dbo].[VagaTipke] ADD  CONSTRAINT [DF_VagaTipke_Tipka]  DEFAULT (0) FOR [Tipka]"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
            SQL = "ALTER TABLE [dbo].[VagaTipke] ADD  CONSTRAINT [DF_VagaTipke_IDArtikla]  DEFAULT (0) FOR [IDArtikla]"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Creates dbo.VagaPostavke if it is absent, then attaches a named default to every column
    ''' except ID.
    ''' </summary>
    Public Sub VagaPostavke(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim SQL As String = ""
        Dim myCommand As New SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0

        Try
            ' IDENTITY(1,1) numbers the rows 1, 2, 3 and so on. Fifteen characters is exactly the
            ' length of the text 255.255.255.255.
            SQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'VagaPostavke' ) " & _
                        " CREATE TABLE [dbo].[VagaPostavke]( " & _
                        " [ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                        " [MT] [bigint] NOT NULL," & _
                        " [Naziv] [nvarchar](100) NOT NULL," & _
                        " [ModelVage] [int] NOT NULL," & _
                        " [VrstaKomunikacije] [int] NOT NULL," & _
                        " [IPAdresa] [nvarchar](15) NOT NULL," & _
                        " [BrojTipki] [int] NOT NULL," & _
                        " [Aktivno] [bit] NOT NULL," & _
                        " CONSTRAINT [PK_VagaPostavke] PRIMARY KEY CLUSTERED  (  [ID] ASC  ) WITH " & _
                        "(PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  " & _
                        "= ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]  ) ON [PRIMARY]"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            SQL = "ALTER TABLE [dbo].[VagaPostavke] ADD  CONSTRAINT [DF_VagaPostavke_MT]  DEFAULT (0) FOR [MT]"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
            SQL = "ALTER TABLE [dbo].[VagaPostavke] ADD  CONSTRAINT [DF_VagaPostavke_Naziv]  DEFAULT ('') FOR [Naziv]"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
            SQL = "ALTER TABLE [dbo].[VagaPostavke] ADD  CONSTRAINT [DF_VagaPostavke_ModelVage]  DEFAULT ((0)) FOR [ModelVage]"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
            ' VrstaKomunikacije defaults to 1 rather than 0, and Aktivno below also defaults to 1
            ' (true), so inserts that omit these columns get 1.
            SQL = "ALTER TABLE [dbo].[VagaPostavke] ADD  CONSTRAINT [DF_VagaPostavke_VrstaKomunikacije]  DEFAULT ((1)) FOR [VrstaKomunikacije]"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
            SQL = "ALTER TABLE [dbo].[VagaPostavke] ADD  CONSTRAINT [DF_VagaPostavke_IPAdresa]  DEFAULT ('') FOR [IPAdresa]"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
            SQL = "ALTER TABLE [dbo].[VagaPostavke] ADD  CONSTRAINT [DF_VagaPostavke_BrojTipki]  DEFAULT (0) FOR [BrojTipki]"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
            SQL = "ALTER TABLE [dbo].[VagaPostavke] ADD  CONSTRAINT [DF_VagaPostavke_Aktivno]  DEFAULT ((1)) FOR [Aktivno]"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds an int KonekcijaAuth column to Config, with 0 in existing and new rows.
    ''' </summary>
    Public Sub KonekcijaAuth(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim SQL As String = ""
        Dim myCommand As New SqlCommand("", myConnection)

        Try
            SQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'KonekcijaAuth') ALTER TABLE Config ADD KonekcijaAuth [int] NOT NULL DEFAULT (0)"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Adds StaraNC to ZapisnikS as numeric(18,5), which holds up to 13 digits before the point and
    ''' 5 after, such as 12345.67891; existing rows get 0.
    ''' </summary>
    Public Sub Zapisnik_NovaNC(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim SQL As String = ""
        Dim myCommand As New SqlCommand("", myConnection)

        Try
            SQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'ZapisnikS' AND COLUMN_NAME = 'StaraNC') ALTER TABLE ZapisnikS ADD StaraNC [numeric](18,5) NOT NULL DEFAULT (0)"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs three steps, each in its own Try: create dbo.Dostavljaci, attach its defaults, then add
    ''' the Dostava and Dostavljac columns to Narudzbe, RacuniG and MPRGlava. A failure in one step
    ''' does not stop the next, but if the creation fails, every default ALTER that follows fails
    ''' too.
    ''' </summary>
    Public Sub Dostava(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim SQL As String = ""
        Dim myCommand As New SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0

        Try
            ' Every column is NOT NULL, so inserts must supply each value or rely on the defaults
            ' added below. Isplata, as numeric(18,2), holds up to 16 digits before the point and 2
            ' after.
            SQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'Dostavljaci' ) " & _
                        " CREATE TABLE [dbo].[Dostavljaci]( " & _
                        " [ID] [int] IDENTITY(1,1) NOT NULL," & _
                        " [Ime] [nvarchar](100) NOT NULL," & _
                        " [Adresa] [nvarchar](100) NOT NULL," & _
                        " [PTT] [int] NOT NULL," & _
                        " [Grad] [nvarchar](50) NOT NULL," & _
                        " [Drzava] [nvarchar](50) NOT NULL," & _
                        " [Tel1] [nvarchar](50) NOT NULL," & _
                        " [Tel2] [nvarchar](50) NOT NULL," & _
                        " [Email] [nvarchar](50) NOT NULL," & _
                        " [DatumRodjenja] [datetime] NOT NULL," & _
                        " [OIB] [nvarchar](50) NOT NULL," & _
                        " [JMBG] [nvarchar](50) NOT NULL," & _
                        " [NacinDostave] [int] NOT NULL," & _
                        " [NacinIsplate] [int] NOT NULL," & _
                        " [Isplata] [numeric](18, 2) NOT NULL," & _
                        " [UserOrg] [nvarchar](255) NOT NULL," & _
                        " [DatumOrg] [datetime] NOT NULL," & _
                        " [UserLast] [nvarchar](255) NOT NULL," & _
                        " [DatumLast] [datetime] NOT NULL," & _
                        " [Aktivan] [bit] NOT NULL," & _
                        " CONSTRAINT [PK_Dostavljaci] PRIMARY KEY CLUSTERED  (  [ID] ASC  ) WITH " & _
                        "(PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]  ) ON [PRIMARY]"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' The named defaults give text columns '', numeric columns 0, datetime columns 1900-01-01
        ' (datetime 0) and Aktivan 1. On a rerun the first ALTER fails because Ime already has a
        ' default, and every later ALTER in this block is skipped.
        Try
            SQL = "ALTER TABLE [dbo].[Dostavljaci] ADD  CONSTRAINT [DF_Dostavljaci_Ime]  DEFAULT ('') FOR [Ime]"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
            SQL = "ALTER TABLE [dbo].[Dostavljaci] ADD  CONSTRAINT [DF_Dostavljaci_Adresa]  DEFAULT ('') FOR [Adresa]"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
            SQL = "ALTER TABLE [dbo].[Dostavljaci] ADD  CONSTRAINT [DF_Dostavljaci_PTT]  DEFAULT ((0)) FOR [PTT]"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
            SQL = "ALTER TABLE [dbo].[Dostavljaci] ADD  CONSTRAINT [DF_Dostavljaci_Grad]  DEFAULT ('') FOR [Grad]"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
            SQL = "ALTER TABLE [dbo].[Dostavljaci] ADD  CONSTRAINT [DF_Dostavljaci_Drzava]  DEFAULT ('') FOR [Drzava]"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
            SQL = "ALTER TABLE [dbo].[Dostavljaci] ADD  CONSTRAINT [DF_Dostavljaci_Tel1]  DEFAULT ('') FOR [Tel1]"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
            SQL = "ALTER TABLE [dbo].[Dostavljaci] ADD  CONSTRAINT [DF_Dostavljaci_Tel2]  DEFAULT ('') FOR [Tel2]"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
            SQL = "ALTER TABLE [dbo].[Dostavljaci] ADD  CONSTRAINT [DF_Dostavljaci_Email]  DEFAULT ('') FOR [Email]"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
            SQL = "ALTER TABLE [dbo].[Dostavljaci] ADD  CONSTRAINT [DF_Dostavljaci_DatumRodjenja]  DEFAULT ((0)) FOR [DatumRodjenja]"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
            SQL = "ALTER TABLE [dbo].[Dostavljaci] ADD  CONSTRAINT [DF_Dostavljaci_OIB]  DEFAULT ('') FOR [OIB]"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
            SQL = "ALTER TABLE [dbo].[Dostavljaci] ADD  CONSTRAINT [DF_Dostavljaci_JMBG]  DEFAULT ('') FOR [JMBG]"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
            SQL = "ALTER TABLE [dbo].[Dostavljaci] ADD  CONSTRAINT [DF_Dostavljaci_NacinDostave]  DEFAULT ((0)) FOR [NacinDostave]"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
            SQL = "ALTER TABLE [dbo].[Dostavljaci] ADD  CONSTRAINT [DF_Dostavljaci_NacinIsplate]  DEFAULT ((0)) FOR [NacinIsplate]"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
            SQL = "ALTER TABLE [dbo].[Dostavljaci] ADD  CONSTRAINT [DF_Dostavljaci_Isplata]  DEFAULT ((0)) FOR [Isplata]"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
            SQL = "ALTER TABLE [dbo].[Dostavljaci] ADD  CONSTRAINT [DF_Dostavljaci_UserOrg]  DEFAULT ('') FOR [UserOrg]"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
            SQL = "ALTER TABLE [dbo].[Dostavljaci] ADD  CONSTRAINT [DF_Dostavljaci_DatumOrg]  DEFAULT ((0)) FOR [DatumOrg]"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
            SQL = "ALTER TABLE [dbo].[Dostavljaci] ADD  CONSTRAINT [DF_Dostavljaci_UserLast]  DEFAULT ('') FOR [UserLast]"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
            SQL = "ALTER TABLE [dbo].[Dostavljaci] ADD  CONSTRAINT [DF_Dostavljaci_DatumLast]  DEFAULT ((0)) FOR [DatumLast]"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
            SQL = "ALTER TABLE [dbo].[Dostavljaci] ADD  CONSTRAINT [DF_Dostavljaci_Aktivan]  DEFAULT ((1)) FOR [Aktivan]"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' The bit column Dostava goes onto all three tables, while Dostavljac goes only onto
            ' RacuniG and MPRGlava. Each ALTER is guarded, so on reruns these are no-ops.
            SQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Narudzbe' AND COLUMN_NAME = 'Dostava') ALTER TABLE Narudzbe ADD Dostava [bit] NOT NULL DEFAULT 0"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
            SQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'Dostava') ALTER TABLE RacuniG ADD Dostava [bit] NOT NULL DEFAULT 0"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
            SQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'Dostava') ALTER TABLE MPRGlava ADD Dostava [bit] NOT NULL DEFAULT 0"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()

            ' Dostavljaci.ID is an identity that starts at 1, so the default 0 matches no row of
            ' that table.
            SQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'Dostavljac') ALTER TABLE RacuniG ADD Dostavljac int NOT NULL DEFAULT ((0))"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
            SQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'Dostavljac') ALTER TABLE MPRGlava ADD Dostavljac int NOT NULL DEFAULT ((0))"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Adds the same nvarchar(255) Napomena2 column, defaulting to an empty string, to OtpremnicaG,
    ''' VPRGlava and PonudaG. Because the three share one Try, an error on one table skips the
    ''' tables after it.
    ''' </summary>
    Public Sub Napomena2(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim SQL As String = ""
        Dim myCommand As New SqlCommand("", myConnection)

        Try
            SQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'OtpremnicaG' AND COLUMN_NAME = 'Napomena2') ALTER TABLE OtpremnicaG ADD Napomena2 [nvarchar](255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
            SQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'VPRGlava' AND COLUMN_NAME = 'Napomena2') ALTER TABLE VPRGlava ADD Napomena2 [nvarchar](255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
            SQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PonudaG' AND COLUMN_NAME = 'Napomena2') ALTER TABLE PonudaG ADD Napomena2 [nvarchar](255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds a bit column DeviznaKalk to KalkulacijeG, so existing rows get 0 (false).
    ''' </summary>
    Public Sub KalkulacijaDev(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim SQL As String = ""
        Dim myCommand As New SqlCommand("", myConnection)

        Try
            SQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'KalkulacijeG' AND COLUMN_NAME = 'DeviznaKalk') ALTER TABLE KalkulacijeG ADD DeviznaKalk [bit] NOT NULL DEFAULT 0"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Adds SobeTuristSoft to TSDCU_Lokacije. The integer default 0 is converted for the nvarchar
    ''' column, so existing rows hold the text '0' rather than an empty string.
    ''' </summary>
    Public Sub PutanjaSobeTuristSoft(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim SQL As String = ""
        Dim myCommand As New SqlCommand("", myConnection)

        Try
            SQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'TSDCU_Lokacije' AND COLUMN_NAME = 'SobeTuristSoft') ALTER TABLE TSDCU_Lokacije ADD SobeTuristSoft [nvarchar](255) NOT NULL DEFAULT 0"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Creates dbo.LockPodaci keyed on RB plus IDArtikla, so a given IDArtikla can appear once for
    ''' each RB value. NC and Zaliha keep 5 decimals, while MPC keeps 2.
    ''' </summary>
    Public Sub LockPodaci(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim SQL As String = ""
        Dim myCommand As New SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0

        Try
            ' RB and IDArtikla get no default anywhere in this Sub, so every insert must supply
            ' both key values.
            SQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'LockPodaci' ) " & _
                        " CREATE TABLE [dbo].[LockPodaci]( " & _
                        " [RB] [int] NOT NULL," & _
                        " [IDArtikla] [bigint] NOT NULL," & _
                        " [NC] [numeric](18, 5) NOT NULL," & _
                        " [Zaliha] [numeric](18, 5) NOT NULL," & _
                        " [MPC] [numeric](18, 2) NOT NULL," & _
                        " CONSTRAINT [PK_LockPodaci] PRIMARY KEY CLUSTERED  (  [RB] ASC, [IDArtikla] ASC  ) WITH " & _
                        "(PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]  ) ON [PRIMARY]"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' Unlike the other Subs, this one gives each default its own Try, so if one constraint
        ' already exists or fails, the remaining ones are still attempted.
        Try
            SQL = "ALTER TABLE [dbo].[LockPodaci] ADD  CONSTRAINT [DF_LockPodaci_NC]  DEFAULT ((0)) FOR [NC]"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            SQL = "ALTER TABLE [dbo].[LockPodaci] ADD  CONSTRAINT [DF_LockPodaci_Zaliha]  DEFAULT ((0)) FOR [Zaliha]"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            SQL = "ALTER TABLE [dbo].[LockPodaci] ADD  CONSTRAINT [DF_LockPodaci_MPC]  DEFAULT ((0)) FOR [MPC]"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Drops VrstaArtikala from OpcijeArtiklaGastro and adds a column of that name to
    ''' GrupeGastroArtikala. No values are copied between the two tables, so every group row starts
    ''' at 0.
    ''' </summary>
    Public Sub VrstaGastroOpcija(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim SQL As String = ""
        Dim myCommand As New SqlCommand("", myConnection)

        Try
            ' The drop is guarded with IF EXISTS, so after the first successful run the column is
            ' gone and this statement does nothing.
            SQL = "IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'OpcijeArtiklaGastro' AND COLUMN_NAME = 'VrstaArtikala') ALTER TABLE OpcijeArtiklaGastro DROP COLUMN VrstaArtikala"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        ' This is a separate Try, so the add still runs when the drop throws, for example when a
        ' constraint or index depends on the column being dropped.
        Try
            SQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'GrupeGastroArtikala' AND COLUMN_NAME = 'VrstaArtikala') ALTER TABLE GrupeGastroArtikala ADD VrstaArtikala int NOT NULL DEFAULT 0"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Adds ObvezneOpcije to Artikli with a default of 1, so every existing Artikli row gets true
    ''' rather than false.
    ''' </summary>
    Public Sub ObvezneOpcije(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim SQL As String = ""
        Dim myCommand As New SqlCommand("", myConnection)

        Try
            SQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli' AND COLUMN_NAME = 'ObvezneOpcije') ALTER TABLE Artikli ADD ObvezneOpcije bit NOT NULL DEFAULT 1"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub

End Module
