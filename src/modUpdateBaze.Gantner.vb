' Brings a SQL Server schema up to date by running T-SQL batches that can be repeated. Each
' routine builds a statement string, guards it with an INFORMATION_SCHEMA existence check where it
' has one, and executes it through a SqlCommand bound to the caller's connection and the
' module-level transaction mTransaction. Together they create tables, add NOT NULL columns with
' defaults, attach named default constraints, drop one column and seed NormG and NormS from
' Normativi and NormativiS. Each routine wraps its work in a Try with an empty Catch, so a failing
' statement ends that routine silently and the caller carries on. UpdNormGS writes into NormG and
' NormS, so it only has an effect once NormGS has created those tables.
Imports System.Data.SqlClient

Partial Module modUpdateBaze

    ''' <summary>
    ''' Creates cjenik_podbroj keyed on all four columns, so an article can appear once for each
    ''' combination of mt, kasa and podbroj. The existence test looks in INFORMATION_SCHEMA.COLUMNS,
    ''' which lists a table only through its columns, so any table of that name with at least one
    ''' column counts as present.
    ''' </summary>
    Private Sub Cjenik_podbroj(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)

        Dim upd As String = ""
        ' The command joins mTransaction, so its DDL commits or rolls back together with the rest
        ' of that transaction, and the connection passed in has to be the one the transaction was
        ' opened on. If myConnection is left as Nothing, ExecuteNonQuery throws and the empty
        ' Catch swallows it, so nothing is created.
        Dim cmd As System.Data.SqlClient.SqlCommand = New SqlClient.SqlCommand("", myConnection, mTransaction)
        ' A timeout of 0 lets the statement wait without limit, so a long ALTER on a large table
        ' is not cut off partway.
        cmd.CommandTimeout = 0

        Try
            upd = _
                "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'cjenik_podbroj') " & _
                    "CREATE TABLE [dbo].[cjenik_podbroj]( " & vbLf & _
                    "[mt] [int] NOT NULL, " & vbLf & _
                    "[kasa] [int] NOT NULL, " & vbLf & _
                    "[podbroj] [int] NOT NULL, " & vbLf & _
                    "[idartikla] [int] NOT NULL, " & vbLf & _
                    "CONSTRAINT [PK_cjenik_podbroj] PRIMARY KEY CLUSTERED " & vbLf & _
                    "( " & vbLf & _
                    "[mt] ASC, " & vbLf & _
                    "[kasa] ASC, " & vbLf & _
                    "[podbroj] ASC, " & vbLf & _
                    "[idartikla] ASC " & vbLf & _
                    ")WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY] " & vbLf & _
                    ") ON [PRIMARY] "
            cmd.CommandText = upd
            cmd.ExecuteNonQuery()




        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Adds PrepaidAuthCode to RacuniG and MPRGlava, the same two columns that Prepaid_AuthCode
    ''' adds. The existence checks make whichever routine runs second leave the schema as it is.
    ''' Both steps share one Try, so an error on RacuniG skips MPRGlava. Existing rows receive the
    ''' empty string because the column is NOT NULL with a default.
    ''' </summary>
    Private Sub Racuni_AuthCode(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)

        Dim upd As String = ""
        Dim cmd As System.Data.SqlClient.SqlCommand = New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0

        Try
            upd = _
                "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'PrepaidAuthCode') " & _
                 " ALTER TABLE RacuniG ADD PrepaidAuthCode nvarchar(50) NOT NULL DEFAULT '' "
            cmd.CommandText = upd
            cmd.ExecuteNonQuery()
            upd = _
                "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'PrepaidAuthCode') " & _
                " ALTER TABLE MPRGlava ADD PrepaidAuthCode nvarchar(50) NOT NULL DEFAULT '' "
            cmd.CommandText = upd
            cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Creates gantner_narudzbe with one row per IDnarudzbe. gantner_medij and postpaid are
    ''' nullable, so a row can be inserted with only its key.
    ''' </summary>
    Private Sub gantner_narudzbe(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)

        Dim upd As String = ""
        Dim cmd As System.Data.SqlClient.SqlCommand = New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0

        Try
            upd = _
                " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'gantner_narudzbe' ) " & vbLf & _
                "CREATE TABLE [dbo].[gantner_narudzbe]( " & vbLf & _
                "[IDnarudzbe] [bigint] NOT NULL, " & vbLf & _
                "[gantner_medij] [nvarchar](50) NULL, " & vbLf & _
                "[postpaid] [bit] NULL, " & vbLf & _
                "CONSTRAINT [PK_gantner_narudzbe_1] PRIMARY KEY CLUSTERED " & vbLf & _
                "( " & vbLf & _
                "[IDnarudzbe] ASC " & vbLf & _
                ")WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY] " & vbLf & _
                ") ON [PRIMARY] "
            cmd.CommandText = upd
            cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds five Gantner columns to Artikli_Dodatno, then removes gantner_mpc_prekoracenja together
    ''' with any default constraint that matches. All steps share one Try, so an error in any step
    ''' skips every later step until the routine runs again. Because each step is guarded, a rerun
    ''' then completes whatever is still missing.
    ''' </summary>
    Private Sub artikli_dodatno_gantner(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)

        Dim upd As String = ""
        Dim cmd As System.Data.SqlClient.SqlCommand = New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0

        Try
            upd = _
                "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_Dodatno' AND COLUMN_NAME = 'gantner_id') " & _
                 " ALTER TABLE Artikli_Dodatno ADD gantner_id int NOT NULL DEFAULT 0 "
            cmd.CommandText = upd
            cmd.ExecuteNonQuery()
            ' gantner_id_prekoracenja is decimal(18,2), not int, so it holds two decimal places,
            ' such as 12.50. Existing rows get 0.
            upd = _
                "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_Dodatno' AND COLUMN_NAME = 'gantner_id_prekoracenja') " & _
                " ALTER TABLE Artikli_Dodatno ADD gantner_id_prekoracenja decimal(18,2) NOT NULL DEFAULT 0 "
            cmd.CommandText = upd
            cmd.ExecuteNonQuery()
            upd = _
                "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_Dodatno' AND COLUMN_NAME = 'gantner_postpaid') " & _
                 " ALTER TABLE Artikli_Dodatno ADD gantner_postpaid bit NOT NULL DEFAULT 0 "
            cmd.CommandText = upd
            cmd.ExecuteNonQuery()
            ' Both quantity bounds default to 1, so every existing article starts with a minimum
            ' and a maximum of 1.
            upd = _
                "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_Dodatno' AND COLUMN_NAME = 'gantner_min_kol') " & _
                " ALTER TABLE Artikli_Dodatno ADD gantner_min_kol INT NOT NULL DEFAULT 1 "
            cmd.CommandText = upd
            cmd.ExecuteNonQuery()
            upd = _
                "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_Dodatno' AND COLUMN_NAME = 'gantner_max_kol') " & _
                " ALTER TABLE Artikli_Dodatno ADD gantner_max_kol INT NOT NULL DEFAULT 1 "
            cmd.CommandText = upd
            cmd.ExecuteNonQuery()

            Dim rezultat As DataTable

            ' Lists the default constraints on Artikli_Dodatno whose constraint name contains
            ' mpc_prekorac. The match is on the constraint's name, not the column's. The join on
            ' parent_column_id also returns the bound column, but only naziv_const is read below.
            rezultat = SelectResult( _
                "SELECT " & _
                "df.name naziv_const, " & _
                "t.name naziv_tbl, " & _
                "c.NAME naziv_col " & _
                "FROM sys.default_constraints df " & _
                "INNER JOIN sys.tables t ON df.parent_object_id = t.object_id " & _
                "INNER JOIN sys.columns c ON df.parent_object_id = c.object_id " & _
                "AND df.parent_column_id = c.column_id " & _
                "where t.name = 'Artikli_Dodatno' and df.name like '%mpc_prekorac%' ", Nothing, True)

            'ovim brišem ograničenje jer sam procesom napravio da pogrešnoj vrsti u bazi postavi ograničenje a i taj stupac gantner_mpc_prekoracenja više nije potreban
            For i As Integer = 0 To rezultat.Rows.Count - 1
                ' Each matching constraint is dropped before the column drop that follows, because
                ' SQL Server refuses DROP COLUMN while a default constraint is still bound to that
                ' column. When the query finds no rows, the loop body never runs.
                upd = " ALTER TABLE Artikli_Dodatno DROP CONSTRAINT " & rezultat.Rows(i)("naziv_const")
                cmd.CommandText = upd
                cmd.ExecuteNonQuery()
            Next

            ' Guarded by IF EXISTS, so once the column is gone, later runs of this statement do
            ' nothing.
            upd = "IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_Dodatno' AND COLUMN_NAME = 'gantner_mpc_prekoracenja') " & _
               " ALTER TABLE Artikli_Dodatno DROP COLUMN gantner_mpc_prekoracenja  "
            cmd.CommandText = upd
            cmd.ExecuteNonQuery()


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Creates images with one binary picture per row. The key combines the identity id_slike with
    ''' mjesto_primjene and id_primjene, so id_slike alone already makes each key distinct.
    ''' TEXTIMAGE_ON keeps the image column's data in the PRIMARY filegroup.
    ''' </summary>
    Private Sub images(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)

        Dim upd As String = ""
        Dim cmd As System.Data.SqlClient.SqlCommand = New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0

        Try
            upd = _
                " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'images' ) " & _
                "CREATE TABLE [dbo].[images]( " & vbLf & _
                "[id_slike] [int] IDENTITY(1,1) NOT NULL, " & vbLf & _
                "[mjesto_primjene] [int] NOT NULL, " & vbLf & _
                "[id_primjene] [int] NOT NULL, " & vbLf & _
                "[image] [image] NULL, " & vbLf & _
                "CONSTRAINT [PK_images] PRIMARY KEY CLUSTERED " & vbLf & _
                "( " & vbLf & _
                "[id_slike] ASC, " & vbLf & _
                "[mjesto_primjene] ASC, " & vbLf & _
                "[id_primjene] ASC " & vbLf & _
                ")WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY] " & vbLf & _
                ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY] "
            cmd.CommandText = upd
            cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Creates app_opcije, where an option is addressed by Aplikacija, MT, Kasa, Podbr and
    ''' BrOpcije. Named defaults let an insert omit any of these, with BrOpcije starting at 1 and
    ''' Naziv at '--no name--'. Opcija is nvarchar, but its default is the number 0, which SQL
    ''' Server stores as the text '0'.
    ''' </summary>
    Private Sub app_opcije(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)

        Dim upd As String = ""
        Dim cmd As System.Data.SqlClient.SqlCommand = New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0

        Try
            upd = _
                " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'app_opcije' ) " & _
                "CREATE TABLE [dbo].[app_opcije]( " & vbLf & _
                "[Aplikacija] [int] NOT NULL CONSTRAINT [DF_app_opcije_Aplikacija]  DEFAULT ((0)), " & vbLf & _
                "[MT] [int] NOT NULL CONSTRAINT [DF_app_opcije_MT]  DEFAULT ((0)), " & vbLf & _
                "[Kasa] [int] NOT NULL CONSTRAINT [DF_app_opcije_Kasa]  DEFAULT ((0)), " & vbLf & _
                "[Podbr] [int] NOT NULL CONSTRAINT [DF_app_opcije_Podbr]  DEFAULT ((0)), " & vbLf & _
                "[BrOpcije] [int] NOT NULL CONSTRAINT [DF_app_opcije_BrOpcije]  DEFAULT ((1)), " & vbLf & _
                "[GrupaOpcije] [int] NOT NULL CONSTRAINT [DF_app_opcije_GrupaOpcije]  DEFAULT ((0)), " & vbLf & _
                "[Naziv] [nvarchar](50) NOT NULL CONSTRAINT [DF_app_opcije_Naziv]  DEFAULT (N'--no name--'), " & vbLf & _
                "[Opcija] [nvarchar](50) NOT NULL CONSTRAINT [DF_app_opcije_Opcija]  DEFAULT ((0)), " & vbLf & _
                "CONSTRAINT [PK_app_opcije_1] PRIMARY KEY CLUSTERED " & vbLf & _
                "( " & vbLf & _
                "[Aplikacija] ASC, " & vbLf & _
                "[MT] ASC, " & vbLf & _
                "[Kasa] ASC, " & vbLf & _
                "[Podbr] ASC, " & vbLf & _
                "[BrOpcije] ASC " & vbLf & _
                ")WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY] " & vbLf & _
                ") ON [PRIMARY] "
            cmd.CommandText = upd
            cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds the aktivirano flag to MenuDesignerPriprema, setting it to 0 on existing rows. The
    ''' table, created by the MenuDesignerPriprema routine, has to exist first. If it is missing,
    ''' the ALTER fails and the Catch discards the error.
    ''' </summary>
    Private Sub MenuDesignerPriprema_aktivirano(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)

        Dim upd As String = ""
        Dim cmd As System.Data.SqlClient.SqlCommand = New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0

        Try
            upd = _
                "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MenuDesignerPriprema' AND COLUMN_NAME = 'aktivirano') " & _
                 " ALTER TABLE MenuDesignerPriprema ADD aktivirano bit NOT NULL DEFAULT 0 "
            cmd.CommandText = upd
            cmd.ExecuteNonQuery()



        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds moj_caffe_voucher to VrstePlacanja as decimal(18,5), which keeps five decimal places.
    ''' Existing payment types get 0.
    ''' </summary>
    Private Sub vrste_placanja_moj_caffe_voucher(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)

        Dim upd As String = ""
        Dim cmd As System.Data.SqlClient.SqlCommand = New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0

        Try
            upd = _
                "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'VrstePlacanja' AND COLUMN_NAME = 'moj_caffe_voucher') " & _
                 " ALTER TABLE VrstePlacanja ADD moj_caffe_voucher decimal(18,5) NOT NULL DEFAULT 0 "
            cmd.CommandText = upd
            cmd.ExecuteNonQuery()



        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Creates MenuDesignerPriprema and then attaches named defaults to its columns. VrijediOd is
    ''' part of the key, so the same menu and article at one MT and Kasa can have several rows that
    ''' differ only in their starting date.
    ''' </summary>
    Private Sub MenuDesignerPriprema(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)

        Dim upd As String = ""
        Dim cmd As System.Data.SqlClient.SqlCommand = New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0

        Try
            upd = _
                " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'MenuDesignerPriprema' ) " & _
                "CREATE TABLE [dbo].[MenuDesignerPriprema]( " & vbLf & _
                "[MT] [bigint] NOT NULL, " & vbLf & _
                "[Kasa] [int] NOT NULL, " & vbLf & _
                "[IDMenu] [bigint] NOT NULL, " & vbLf & _
                "[IDArtikla] [bigint] NOT NULL, " & vbLf & _
                "[Kolicina] [numeric](18, 3) NULL, " & vbLf & _
                "[Grupa] [int] NOT NULL, " & vbLf & _
                "[NazivGrupe] [nvarchar](50) NOT NULL, " & vbLf & _
                "[Promjena] [bit] NOT NULL, " & vbLf & _
                "[Min] [int] NOT NULL, " & vbLf & _
                "[Max] [int] NOT NULL, " & vbLf & _
                "[VrijediOd] [datetime] NOT NULL, " & vbLf & _
                "CONSTRAINT [PK_MenuDesignerPriprema] PRIMARY KEY CLUSTERED " & vbLf & _
                "( " & vbLf & _
                "[MT] ASC, " & vbLf & _
                "[Kasa] ASC, " & vbLf & _
                "[IDMenu] ASC, " & vbLf & _
                "[IDArtikla] ASC, " & vbLf & _
                "[VrijediOd] ASC " & vbLf & _
                ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & vbLf & _
                ") ON [PRIMARY] "
            cmd.CommandText = upd
            cmd.ExecuteNonQuery()

            ' These constraints have fixed names and no existence check. Once they exist, this
            ' batch raises on every later run and the empty Catch discards the error. Because this
            ' is the routine's last step, nothing after it is skipped. VrijediOd defaults to the
            ' date literal '2010-01-01'.
            upd = _
                "ALTER TABLE [dbo].[MenuDesignerPriprema] ADD  CONSTRAINT [DF_MenuDesignerPriprema_MT]  DEFAULT ((0)) FOR [MT] ; " & vbLf & _
                "ALTER TABLE [dbo].[MenuDesignerPriprema] ADD  CONSTRAINT [DF_MenuDesignerPriprema_Kasa]  DEFAULT ((0)) FOR [Kasa] ; " & vbLf & _
                "ALTER TABLE [dbo].[MenuDesignerPriprema] ADD  CONSTRAINT [DF_MenuDesignerPriprema_IDMenu]  DEFAULT ((0)) FOR [IDMenu] ; " & vbLf & _
                "ALTER TABLE [dbo].[MenuDesignerPriprema] ADD  CONSTRAINT [DF_MenuDesignerPriprema_IDArtikla]  DEFAULT ((0)) FOR [IDArtikla] ; " & vbLf & _
                "ALTER TABLE [dbo].[MenuDesignerPriprema] ADD  CONSTRAINT [DF_MenuDesignerPriprema_Kolicina]  DEFAULT ((0)) FOR [Kolicina] ; " & vbLf & _
                "ALTER TABLE [dbo].[MenuDesignerPriprema] ADD  CONSTRAINT [DF_MenuDesignerPriprema_Grupa]  DEFAULT ((0)) FOR [Grupa] ; " & vbLf & _
                "ALTER TABLE [dbo].[MenuDesignerPriprema] ADD  CONSTRAINT [DF_MenuDesignerPriprema_NazivGrupe]  DEFAULT ('') FOR [NazivGrupe] ; " & vbLf & _
                "ALTER TABLE [dbo].[MenuDesignerPriprema] ADD  CONSTRAINT [DF_MenuDesignerPriprema_Promjena]  DEFAULT ((0)) FOR [Promjena] ; " & vbLf & _
                "ALTER TABLE [dbo].[MenuDesignerPriprema] ADD  CONSTRAINT [DF_MenuDesignerPriprema_Min]  DEFAULT ((0)) FOR [Min] ; " & vbLf & _
                "ALTER TABLE [dbo].[MenuDesignerPriprema] ADD  CONSTRAINT [DF_MenuDesignerPriprema_Max]  DEFAULT ((1)) FOR [Max] ; " & vbLf & _
                "ALTER TABLE [dbo].[MenuDesignerPriprema] ADD  CONSTRAINT [DF_MenuDesignerPriprema_VrijediOd]  DEFAULT ('2010-01-01') FOR [VrijediOd] "
            cmd.CommandText = upd
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Seeds NormG and NormS once from Normativi and NormativiS. Every generated header gets MT -1,
    ''' vrsta 'U' or 'P', aktivan 1, UserOrg 'update' and the current server time. It relies on
    ''' NormGS having created both tables; without them the batch fails and the Catch discards the
    ''' error.
    ''' </summary>
    Private Sub UpdNormGS(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)

        Dim upd As String = ""
        Dim cmd As System.Data.SqlClient.SqlCommand = New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0

        Try
            ' Header rows come from Normativi with vrsta 'U' and from NormativiS with vrsta 'P',
            ' one per IDArtikla because of GROUP BY. Each NormS row takes its idNorm by joining on
            ' idartikla, mt -1 and its vrsta. For example, three Normativi rows for one article give
            ' one NormG row and three NormS rows.
            upd = _
                "IF NOT EXISTS (SELECT * FROM dbo.NormG WHERE mt=-1) " & vbLf & _
                "BEGIN " & vbLf & _
                "INSERT INTO dbo.NormG( idartikla ,MT ,vrsta ,aktivan , " & vbLf & _
                "UserOrg ,DatumOrg) " & vbLf & _
                "SELECT IDArtikla,-1,'U',1,'update',GETDATE() " & vbLf & _
                "FROM dbo.Normativi " & vbLf & _
                "GROUP BY IDArtikla " & vbLf & _
                "INSERT INTO dbo.NormS( idNorm ,idsastojka ,NormativNeto ,NormativBruto) " & vbLf & _
                "SELECT ng.idNorm,n.IDSastojka,n.NormativNeto,n.NormativBruto " & vbLf & _
                "FROM dbo.Normativi n " & vbLf & _
                "LEFT JOIN dbo.NormG ng ON n.IDArtikla=ng.idartikla AND ng.mt=-1 AND ng.vrsta='U' " & vbLf & _
                "INSERT INTO dbo.NormG( idartikla ,MT ,vrsta ,aktivan , " & vbLf & _
                "UserOrg ,DatumOrg) " & vbLf & _
                "SELECT IDArtikla,-1,'P',1,'update',GETDATE() " & vbLf & _
                "FROM dbo.NormativiS " & vbLf & _
                "GROUP BY IDArtikla " & vbLf & _
                "INSERT INTO dbo.NormS( idNorm ,idsastojka ,NormativNeto ,NormativBruto) " & vbLf & _
                "SELECT ng.idNorm,n.IDSastojka,n.NormativNeto,n.NormativBruto " & vbLf & _
                "FROM dbo.NormativiS n " & vbLf & _
                "LEFT JOIN dbo.NormG ng ON n.IDArtikla=ng.idartikla AND ng.mt=-1 AND ng.vrsta='P' " & vbLf & _
                "END "
            ' The IF NOT EXISTS guard covers the whole BEGIN...END block. Once any header with MT
            ' -1 exists, nothing is inserted again, so a second run leaves NormS as it is rather
            ' than doubling its rows. All four inserts run as one batch inside mTransaction.
            cmd.CommandText = upd
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Creates NormG, the header table with an identity idNorm. It then adds defaults for NormG's
    ''' audit columns and creates NormS, whose rows refer to a header through idNorm.
    ''' </summary>
    Private Sub NormGS(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)

        Dim upd As String = ""
        Dim cmd As System.Data.SqlClient.SqlCommand = New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0

        Try
            upd = _
                " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'NormG' ) " & _
                "CREATE TABLE [dbo].[NormG]( " & vbLf & _
                "[idNorm] [int] IDENTITY(1,1) NOT NULL, " & vbLf & _
                "[idartikla] [bigint] NOT NULL, " & vbLf & _
                "[MT] [bigint] NOT NULL, " & vbLf & _
                "[vrsta] [nvarchar](1) NOT NULL, " & vbLf & _
                "[aktivan] [bit] NOT NULL, " & vbLf & _
                "[UserOrg] [nvarchar](255) NULL, " & vbLf & _
                "[DatumOrg] [datetime] NULL, " & vbLf & _
                "[UserLast] [nvarchar](255) NULL, " & vbLf & _
                "[DatumLast] [datetime] NULL, " & vbLf & _
                "CONSTRAINT [PK_NormG] PRIMARY KEY CLUSTERED " & vbLf & _
                "( " & vbLf & _
                "[idNorm] ASC " & vbLf & _
                ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & vbLf & _
                ") ON [PRIMARY] "
            cmd.CommandText = upd
            cmd.ExecuteNonQuery()

            ' There is no existence check here. Once these defaults exist, this batch raises on
            ' later runs; its own Try discards that, so the NormS step below is still reached. The
            ' value 0 as a datetime default converts to the datetime base date.
            upd = _
                "ALTER TABLE [dbo].[NormG] ADD  CONSTRAINT [DF_NormG_UserOrg]  DEFAULT ('') FOR [UserOrg] ; " & vbLf & _
                "ALTER TABLE [dbo].[NormG] ADD  CONSTRAINT [DF_NormG_DatumOrg]  DEFAULT ((0)) FOR [DatumOrg] ; " & vbLf & _
                "ALTER TABLE [dbo].[NormG] ADD  CONSTRAINT [DF_NormG_UserLast]  DEFAULT ('') FOR [UserLast]; " & vbLf & _
                "ALTER TABLE [dbo].[NormG] ADD  CONSTRAINT [DF_NormG_DatumLast]  DEFAULT ((0)) FOR [DatumLast] "
            cmd.CommandText = upd
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            ' NormS has no foreign key to NormG, so the link through idNorm is kept only by the
            ' code that inserts the rows, as UpdNormGS does by joining on idartikla, MT and vrsta.
            upd = _
                " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'NormS' ) " & _
                "CREATE TABLE [dbo].[NormS]( " & vbLf & _
                "[idNormS] [int] IDENTITY(1,1) NOT NULL, " & vbLf & _
                "[idNorm] [int] NOT NULL, " & vbLf & _
                "[idsastojka] [bigint] NOT NULL, " & vbLf & _
                "[NormativNeto] [decimal](18, 5) NULL, " & vbLf & _
                "[NormativBruto] [decimal](18, 5) NULL, " & vbLf & _
                "CONSTRAINT [PK_NormS] PRIMARY KEY CLUSTERED " & vbLf & _
                "( " & vbLf & _
                "[idNormS] ASC " & vbLf & _
                ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & vbLf & _
                ") ON [PRIMARY] "
            cmd.CommandText = upd
            cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds multiplikator_kolicine to Artikli_Dodatno as decimal(18,5). Existing articles get 0.
    ''' </summary>
    Private Sub artikli_dodatno_multiplikator_kolicine(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)

        Dim upd As String = ""
        Dim cmd As System.Data.SqlClient.SqlCommand = New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0

        Try
            upd = _
                 "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_Dodatno' AND COLUMN_NAME = 'multiplikator_kolicine') " & _
                 " ALTER TABLE Artikli_Dodatno ADD multiplikator_kolicine decimal(18,5) NOT NULL DEFAULT 0 "
            cmd.CommandText = upd
            cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds the int column ZnakovaUReduSlip to POSPrinteri. Existing printers get 0.
    ''' </summary>
    Private Sub POSPrinteri_ZnakovaUreduSlip(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)

        Dim upd As String = ""
        Dim cmd As System.Data.SqlClient.SqlCommand = New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0

        Try

            upd = _
                "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'POSPrinteri' AND COLUMN_NAME = 'ZnakovaUReduSlip') " & _
                " ALTER TABLE POSPrinteri ADD ZnakovaUReduSlip int NOT NULL DEFAULT 0 "
            cmd.CommandText = upd
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds the int column FeedSlipHeader_AddExtraRowsOn_n_Page to POSPrinteri. Existing printers
    ''' get 0.
    ''' </summary>
    Private Sub POSPrinteri_FeedSlipHeader_AddExtraRowsOn_n_Page(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)

        Dim upd As String = ""
        Dim cmd As System.Data.SqlClient.SqlCommand = New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0

        Try

            upd = _
                "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'POSPrinteri' AND COLUMN_NAME = 'FeedSlipHeader_AddExtraRowsOn_n_Page') " & _
                " ALTER TABLE POSPrinteri ADD FeedSlipHeader_AddExtraRowsOn_n_Page int NOT NULL DEFAULT 0 "
            cmd.CommandText = upd
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds the same two PrepaidAuthCode columns as Racuni_AuthCode, so whichever routine runs
    ''' second finds both columns present and changes nothing.
    ''' </summary>
    Private Sub Prepaid_AuthCode(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)

        Dim upd As String = ""
        Dim cmd As System.Data.SqlClient.SqlCommand = New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0

        Try
            upd = _
                "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'PrepaidAuthCode')" & _
                " ALTER TABLE RacuniG ADD PrepaidAuthCode nvarchar(50) NOT NULL DEFAULT '' "
            cmd.CommandText = upd
            cmd.ExecuteNonQuery()
            upd = _
                "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'PrepaidAuthCode')" & _
                " ALTER TABLE MPRGlava ADD PrepaidAuthCode nvarchar(50) NOT NULL DEFAULT '' "
            cmd.CommandText = upd
            cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' This routine is Public, unlike the others, so code outside the module can call it. It adds
    ''' gantner_id to Narudzbe, RacuniS and MprStavke. Each table has its own Try, so a failure on
    ''' one table does not stop the others from being updated.
    ''' </summary>
    Public Sub narudzbe_racuni_gantner_id(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)

        Dim upd As String = ""
        Dim cmd As System.Data.SqlClient.SqlCommand = New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0

        Try
            upd = _
                "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Narudzbe' AND COLUMN_NAME = 'gantner_id') " & _
                " ALTER TABLE Narudzbe ADD gantner_id int NOT NULL DEFAULT 0 "
            cmd.CommandText = upd
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            upd = _
                "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniS' AND COLUMN_NAME = 'gantner_id') " & _
                " ALTER TABLE RacuniS ADD gantner_id int NOT NULL DEFAULT 0 "
            cmd.CommandText = upd
            cmd.ExecuteNonQuery()
            ' This statement has no existence check and runs on every call. If it raises, this
            ' block's Catch discards the error. The ADD above has already run by then, and the
            ' MprStavke block still follows.
            upd = _
               " ALTER TABLE RacuniS ALTER COLUMN gantner_id int NOT NULL DEFAULT 0 "
            cmd.CommandText = upd
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            upd = _
               "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MprStavke' AND COLUMN_NAME = 'gantner_id') " & _
                " ALTER TABLE MprStavke ADD gantner_id int NOT NULL DEFAULT 0 "
            cmd.CommandText = upd
            cmd.ExecuteNonQuery()
            ' As with RacuniS, any error here is discarded after the ADD above has run. This is
            ' the routine's last step.
            upd = _
               " ALTER TABLE MprStavke ALTER COLUMN gantner_id int NOT NULL DEFAULT 0 "
            cmd.CommandText = upd
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try


    End Sub

End Module
