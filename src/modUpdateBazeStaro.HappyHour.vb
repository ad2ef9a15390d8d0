' Brings a SQL Server database schema forward by running DDL statements over ADO.NET on a
' connection the caller passes in. Each public Sub covers one feature's tables or columns and
' builds its own SqlCommand, so the Subs share no state and can be called in any order. Inside a
' Sub the steps run top to bottom, and later steps assume the tables made by earlier ones. Every
' ExecuteNonQuery sits inside a Try with an empty Catch, so a step that fails is skipped silently
' and the Sub carries on. Column additions check INFORMATION_SCHEMA first, so repeated runs do not
' add them twice.
Partial Module modUpdateBazeStaro

    ''' <summary>
    ''' Creates the HHGlava, HHStavke and HH tables, then reshapes HH: it drops the SatOd and SatDo
    ''' columns and adds a start and end time column for each weekday plus audit columns. On a
    ''' database that already has these tables, the CREATE and constraint steps fail and are
    ''' absorbed, and only the guarded column steps can still take effect.
    ''' </summary>
    Public Sub HH(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)

        Dim sSQL As String = ""
        ' One command object is reused for every step, and only CommandText changes. The
        ' connection must already be open. If it is Nothing, each ExecuteNonQuery throws
        ' InvalidOperationException, the empty Catch swallows it, and the Sub returns having
        ' changed nothing.
        Dim myCommand As New SqlClient.SqlCommand("", myConnection)
        ' A CommandTimeout of 0 lets a statement run with no time limit, so a long ALTER on a
        ' large table is not cut off partway.
        myCommand.CommandTimeout = 0

        Try
            ' Header table. ID is an identity column starting at 1 with step 1, so the first row
            ' gets 1 and the next gets 2. HHStavke and HH hold those same ID values as bigint.
            sSQL = " CREATE TABLE [dbo].[HHGlava]( " & _
                   " [ID] [bigint] IDENTITY(1,1) NOT NULL, " & _
                   " [Naziv] [nvarchar](100) NOT NULL, " & _
                   " [Vrsta] [int] NOT NULL, " & _
                   " [Postotak] [numeric](18, 2) NOT NULL, " & _
                   " [VrstaCijene] [int] NOT NULL, " & _
                   " [UserOrg] [nvarchar](255) NOT NULL, " & _
                   " [DatumOrg] [datetime] NOT NULL, " & _
                   " [UserLast] [nvarchar](255) NOT NULL, " & _
                   " [DatumLast] [datetime] NOT NULL, " & _
                   " CONSTRAINT [PK_HHGlava] PRIMARY KEY CLUSTERED " & _
                   " ( " & _
                   " 	[ID] ASC " & _
                   " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                   " ) ON [PRIMARY]"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            sSQL = " ALTER TABLE [dbo].[HHGlava]  WITH CHECK ADD  CONSTRAINT [FK_HHGlava_HHGlava] FOREIGN KEY([ID]) " & _
                   " REFERENCES [dbo].[HHGlava] ([ID])"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' All nine statements go as a single batch. On a second run the constraint names
            ' already exist, so the batch raises an error that the Catch below absorbs.
            ' VrstaCijene defaults to 3, and the datetime defaults of 0 turn into 1900-01-01
            ' 00:00.
            sSQL = " ALTER TABLE [dbo].[HHGlava] CHECK CONSTRAINT [FK_HHGlava_HHGlava]; " & _
                   " ALTER TABLE [dbo].[HHGlava] ADD  CONSTRAINT [DF_HHGlava_Naziv]  DEFAULT ('') FOR [Naziv]; " & _
                   " ALTER TABLE [dbo].[HHGlava] ADD  CONSTRAINT [DF_HHGlava_Vrsta]  DEFAULT ((0)) FOR [Vrsta]; " & _
                   " ALTER TABLE [dbo].[HHGlava] ADD  CONSTRAINT [DF_HHGlava_Postotak]  DEFAULT ((0)) FOR [Postotak]; " & _
                   " ALTER TABLE [dbo].[HHGlava] ADD  CONSTRAINT [DF_HHGlava_VrstaCijene]  DEFAULT ((3)) FOR [VrstaCijene]; " & _
                   " ALTER TABLE [dbo].[HHGlava] ADD  CONSTRAINT [DF_HHGlava_UserOrg]  DEFAULT ('') FOR [UserOrg]; " & _
                   " ALTER TABLE [dbo].[HHGlava] ADD  CONSTRAINT [DF_HHGlava_DatumOrg]  DEFAULT ((0)) FOR [DatumOrg]; " & _
                   " ALTER TABLE [dbo].[HHGlava] ADD  CONSTRAINT [DF_HHGlava_UserLast]  DEFAULT ('') FOR [UserLast]; " & _
                   " ALTER TABLE [dbo].[HHGlava] ADD  CONSTRAINT [DF_HHGlava_DatumLast]  DEFAULT ((0)) FOR [DatumLast]"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try


        Try
            ' Item table keyed by the pair (ID, Brstavke), so one ID can own many numbered items,
            ' each pointing at an IDArtikla.
            sSQL = " CREATE TABLE [dbo].[HHStavke]( " & _
                   " [ID] [bigint] NOT NULL, " & _
                   " [Brstavke] [int] NOT NULL, " & _
                   " [IDArtikla] [bigint] NOT NULL, " & _
                   " CONSTRAINT [PK_HHStavke] PRIMARY KEY CLUSTERED " & _
                   " ( " & _
                   " 	[ID] ASC, " & _
                   " 	[Brstavke] ASC " & _
                   " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                   " ) ON [PRIMARY]"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' Deleting an HHGlava row also deletes every HHStavke row with the same ID, so callers
            ' need not delete items before their header.
            sSQL = " ALTER TABLE [dbo].[HHStavke]  WITH CHECK ADD  CONSTRAINT [FK_HHStavke_HHGlava] FOREIGN KEY([ID]) " & _
                   " REFERENCES [dbo].[HHGlava] ([ID]) " & _
                   " ON UPDATE CASCADE " & _
                   " ON DELETE CASCADE "
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            sSQL = " ALTER TABLE [dbo].[HHStavke] CHECK CONSTRAINT [FK_HHStavke_HHGlava]; " & _
                   " ALTER TABLE [dbo].[HHStavke] ADD  CONSTRAINT [DF_HHStavke_ID]  DEFAULT ((0)) FOR [ID]; " & _
                   " ALTER TABLE [dbo].[HHStavke] ADD  CONSTRAINT [DF_HHStavke_Brstavke]  DEFAULT ((0)) FOR [Brstavke]; " & _
                   " ALTER TABLE [dbo].[HHStavke] ADD  CONSTRAINT [DF_HHStavke_IDArtikla]  DEFAULT ((0)) FOR [IDArtikla]"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' The key is (ID, MT, Kasa), so the same ID can have one row for each MT and Kasa
            ' pairing, and each row carries its own flags and date range.
            sSQL = " CREATE TABLE [dbo].[HH]( " & _
                   " [ID] [bigint] NOT NULL, " & _
                   " [MT] [bigint] NOT NULL, " & _
                   " [Kasa] [int] NOT NULL, " & _
                   " [Automatski] [bit] NOT NULL, " & _
                   " [Aktivan] [bit] NOT NULL, " & _
                   " [DatumOd] [datetime] NOT NULL, " & _
                   " [DatumDo] [datetime] NOT NULL, " & _
                   " [DaniUTjednu] [int] NOT NULL, " & _
                   " [SatOd] [datetime] NOT NULL, " & _
                   " [SatDo] [datetime] NOT NULL, " & _
                   " CONSTRAINT [PK_HH] PRIMARY KEY CLUSTERED " & _
                   " ( " & _
                   " 	[ID] ASC, " & _
                   " 	[MT] ASC, " & _
                   " 	[Kasa] ASC " & _
                   " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                   " ) ON [PRIMARY]"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' One of these names, DF_Table_1_VrstaAktivacije, does not follow the DF_HH_ pattern.
            ' Code that looks up or drops constraints by name must use it exactly as written.
            sSQL = " ALTER TABLE [dbo].[HH] ADD  CONSTRAINT [DF_HH_ID]  DEFAULT ((0)) FOR [ID]; " & _
                   " ALTER TABLE [dbo].[HH] ADD  CONSTRAINT [DF_HH_MT]  DEFAULT ((0)) FOR [MT]; " & _
                   " ALTER TABLE [dbo].[HH] ADD  CONSTRAINT [DF_HH_Kasa]  DEFAULT ((0)) FOR [Kasa]; " & _
                   " ALTER TABLE [dbo].[HH] ADD  CONSTRAINT [DF_Table_1_VrstaAktivacije]  DEFAULT ((0)) FOR [Automatski]; " & _
                   " ALTER TABLE [dbo].[HH] ADD  CONSTRAINT [DF_HH_Aktivan]  DEFAULT ((0)) FOR [Aktivan]; " & _
                   " ALTER TABLE [dbo].[HH] ADD  CONSTRAINT [DF_HH_DatumOd]  DEFAULT ((0)) FOR [DatumOd]; " & _
                   " ALTER TABLE [dbo].[HH] ADD  CONSTRAINT [DF_HH_DatumDo]  DEFAULT ((0)) FOR [DatumDo]; " & _
                   " ALTER TABLE [dbo].[HH] ADD  CONSTRAINT [DF_HH_DaniUTjednu]  DEFAULT ((0)) FOR [DaniUTjednu]; " & _
                   " ALTER TABLE [dbo].[HH] ADD  CONSTRAINT [DF_HH_SatOd]  DEFAULT ((0)) FOR [SatOd]; " & _
                   " ALTER TABLE [dbo].[HH] ADD  CONSTRAINT [DF_HH_SatDo]  DEFAULT ((0)) FOR [SatDo]"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' The default constraint is dropped before its column because SQL Server refuses to drop a
        ' column that still has a default bound to it. Both statements share one Try, so if the
        ' first one throws, the column drop is skipped too.
        Try
            ' OBJECT_ID finds the constraint by name, and type 'D' limits the match to default
            ' constraints, so the DROP runs only when that default still exists.
            sSQL = " IF  EXISTS (SELECT * FROM dbo.sysobjects WHERE id = OBJECT_ID(N'[DF_HH_SatOd]') AND type = 'D') " & _
                   " BEGIN " & _
                   " ALTER TABLE [dbo].[HH] DROP CONSTRAINT [DF_HH_SatOd] " & _
                   " END"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            ' The existence check makes the drop a no-op on a database where SatOd is already
            ' gone, so this step also succeeds on later runs.
            sSQL = "IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'HH' AND COLUMN_NAME = 'SatOd') ALTER TABLE HH DROP COLUMN SatOd"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' Same drop-default-then-drop-column order as SatOd, applied to SatDo.
            sSQL = " IF  EXISTS (SELECT * FROM dbo.sysobjects WHERE id = OBJECT_ID(N'[DF_HH_SatDo]') AND type = 'D') " & _
                   " BEGIN " & _
                   " ALTER TABLE [dbo].[HH] DROP CONSTRAINT [DF_HH_SatDo] " & _
                   " END"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'HH' AND COLUMN_NAME = 'SatDo') ALTER TABLE HH DROP COLUMN SatDo"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' Adding a NOT NULL column to a table that already has rows is allowed only because of
            ' the DEFAULT, which fills existing rows. Here each existing HH row gets 1900-01-01
            ' 00:00 for PonSatOd. The default constraint gets a name generated by the server, not
            ' a DF_HH_ name. The same pattern repeats for each weekday's Od and Do columns below.
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'HH' AND COLUMN_NAME = 'PonSatOd') ALTER TABLE HH ADD PonSatOd [datetime] NOT NULL DEFAULT ((0))"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'HH' AND COLUMN_NAME = 'PonSatDo') ALTER TABLE HH ADD PonSatDo [datetime] NOT NULL DEFAULT ((0))"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'HH' AND COLUMN_NAME = 'UtoSatOd') ALTER TABLE HH ADD UtoSatOd [datetime] NOT NULL DEFAULT ((0))"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'HH' AND COLUMN_NAME = 'UtoSatDo') ALTER TABLE HH ADD UtoSatDo [datetime] NOT NULL DEFAULT ((0))"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'HH' AND COLUMN_NAME = 'SriSatOd') ALTER TABLE HH ADD SriSatOd [datetime] NOT NULL DEFAULT ((0))"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'HH' AND COLUMN_NAME = 'SriSatDo') ALTER TABLE HH ADD SriSatDo [datetime] NOT NULL DEFAULT ((0))"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'HH' AND COLUMN_NAME = 'CetSatOd') ALTER TABLE HH ADD CetSatOd [datetime] NOT NULL DEFAULT ((0))"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'HH' AND COLUMN_NAME = 'CetSatDo') ALTER TABLE HH ADD CetSatDo [datetime] NOT NULL DEFAULT ((0))"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'HH' AND COLUMN_NAME = 'PetSatOd') ALTER TABLE HH ADD PetSatOd [datetime] NOT NULL DEFAULT ((0))"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'HH' AND COLUMN_NAME = 'PetSatDo') ALTER TABLE HH ADD PetSatDo [datetime] NOT NULL DEFAULT ((0))"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'HH' AND COLUMN_NAME = 'SubSatOd') ALTER TABLE HH ADD SubSatOd [datetime] NOT NULL DEFAULT ((0))"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'HH' AND COLUMN_NAME = 'SubSatDo') ALTER TABLE HH ADD SubSatDo [datetime] NOT NULL DEFAULT ((0))"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'HH' AND COLUMN_NAME = 'NedSatOd') ALTER TABLE HH ADD NedSatOd [datetime] NOT NULL DEFAULT ((0))"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'HH' AND COLUMN_NAME = 'NedSatDo') ALTER TABLE HH ADD NedSatDo [datetime] NOT NULL DEFAULT ((0))"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' Unlike the time columns, this bit defaults to 1, so existing rows and rows inserted
            ' without a value start with the flag set.
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'HH' AND COLUMN_NAME = 'PrikaziOstaleArtikle') ALTER TABLE HH ADD PrikaziOstaleArtikle [bit] NOT NULL DEFAULT ((1))"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' These audit columns are added with IF NOT EXISTS guards instead of inside the CREATE
            ' TABLE, so an HH table built by the CREATE above gains them the same way as one that
            ' already existed. Existing rows get an empty string for the user columns and
            ' 1900-01-01 for the date columns.
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'HH' AND COLUMN_NAME = 'UserOrg') ALTER TABLE HH ADD UserOrg [nvarchar] (255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'HH' AND COLUMN_NAME = 'DatumOrg') ALTER TABLE HH ADD DatumOrg [datetime] NOT NULL DEFAULT ((0))"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'HH' AND COLUMN_NAME = 'UserLast') ALTER TABLE HH ADD UserLast [nvarchar] (255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'HH' AND COLUMN_NAME = 'DatumLast') ALTER TABLE HH ADD DatumLast [datetime] NOT NULL DEFAULT ((0))"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Adds the ObaveznaIdentifikacija flag to VrstePlacanja. Existing payment types get 0, so the
    ''' flag starts unset for all of them until someone changes it.
    ''' </summary>
    Public Sub ObaveznaIdentifikacijaKodPlacanja(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)

        Dim sSQL As String = ""
        Dim myCommand As New SqlClient.SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0

        Try
            ' If the VrstePlacanja table does not exist, the ALTER fails and the error is
            ' absorbed. The guard only prevents adding the column a second time.
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'VrstePlacanja' AND COLUMN_NAME = 'ObaveznaIdentifikacija') ALTER TABLE VrstePlacanja ADD ObaveznaIdentifikacija [bit] NOT NULL DEFAULT ((0))"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds the same Sifra column, nvarchar(100) defaulting to an empty string, to three tables.
    ''' Each table has its own Try, so a missing table does not stop the other two.
    ''' </summary>
    Public Sub SifraKartice(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)

        Dim sSQL As String = ""
        Dim myCommand As New SqlClient.SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0

        Try
            ' The guard checks the table name alone, with no schema filter, so a RacuniP table in
            ' any schema that already has a Sifra column makes this step do nothing.
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniP' AND COLUMN_NAME = 'Sifra') ALTER TABLE RacuniP ADD Sifra [nvarchar](100) NOT NULL DEFAULT ('')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRPlacanja' AND COLUMN_NAME = 'Sifra') ALTER TABLE MPRPlacanja ADD Sifra [nvarchar](100) NOT NULL DEFAULT ('')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'H_Placanja' AND COLUMN_NAME = 'Sifra') ALTER TABLE H_Placanja ADD Sifra [nvarchar](100) NOT NULL DEFAULT ('')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Creates the RepkaKartice table and its named defaults. The table is keyed on the text column
    ''' Sifra, so two rows cannot share a Sifra value.
    ''' </summary>
    Public Sub RepkaKartice(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)

        Dim sSQL As String = ""
        Dim myCommand As New SqlClient.SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0

        Try
            ' CREATE and the defaults share one Try. When the table already exists, CREATE throws
            ' and the defaults batch is skipped, so the defaults are added only on the run that
            ' creates the table.
            sSQL = " CREATE TABLE [dbo].[RepkaKartice]( " & _
                    " [Sifra] [nvarchar](100) NOT NULL, " & _
                    " [Ime] [nvarchar](100) NOT NULL, " & _
                    " [VrijediOd] [datetime] NOT NULL, " & _
                    " [VrijediDo] [datetime] NOT NULL, " & _
                    " [VrstaLimita] [int] NOT NULL, " & _
                    " [Limit] [numeric](18, 2) NOT NULL, " & _
                    " [NazivRepke] [nvarchar](100) NOT NULL, " & _
                    " [UserOrg] [nvarchar](255) NOT NULL, " & _
                    " [DatumOrg] [datetime] NOT NULL, " & _
                    " [UserLast] [nvarchar](255) NOT NULL, " & _
                    " [DatumLast] [datetime] NOT NULL, " & _
                    " CONSTRAINT [PK_RepkaKartice] PRIMARY KEY CLUSTERED " & _
                    " ( " & _
                    " 	[Sifra] ASC " & _
                    " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                    " ) ON [PRIMARY]"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            ' One batch adds the eleven named defaults. The date defaults of 0 resolve to
            ' 1900-01-01 00:00 and the Limit default is 0.00.
            sSQL = " ALTER TABLE [dbo].[RepkaKartice] ADD  CONSTRAINT [DF_RepkaKartice_Sifra]  DEFAULT ((0)) FOR [Sifra] ; " & _
                    " ALTER TABLE [dbo].[RepkaKartice] ADD  CONSTRAINT [DF_RepkaKartice_Ime]  DEFAULT ('') FOR [Ime] ; " & _
                    " ALTER TABLE [dbo].[RepkaKartice] ADD  CONSTRAINT [DF_RepkaKartice_VrijediOd]  DEFAULT ((0)) FOR [VrijediOd] ; " & _
                    " ALTER TABLE [dbo].[RepkaKartice] ADD  CONSTRAINT [DF_RepkaKartice_VrijediDo]  DEFAULT ((0)) FOR [VrijediDo] ; " & _
                    " ALTER TABLE [dbo].[RepkaKartice] ADD  CONSTRAINT [DF_RepkaKartice_VrstaLimita]  DEFAULT ((0)) FOR [VrstaLimita] ; " & _
                    " ALTER TABLE [dbo].[RepkaKartice] ADD  CONSTRAINT [DF_RepkaKartice_Limit]  DEFAULT ((0)) FOR [Limit] ; " & _
                    " ALTER TABLE [dbo].[RepkaKartice] ADD  CONSTRAINT [DF_RepkaKartice_NazivRepke]  DEFAULT ('') FOR [NazivRepke] ; " & _
                    " ALTER TABLE [dbo].[RepkaKartice] ADD  CONSTRAINT [DF_RepkaKartice_UserOrg]  DEFAULT ('') FOR [UserOrg] ; " & _
                    " ALTER TABLE [dbo].[RepkaKartice] ADD  CONSTRAINT [DF_RepkaKartice_DatumOrg]  DEFAULT ((0)) FOR [DatumOrg] ; " & _
                    " ALTER TABLE [dbo].[RepkaKartice] ADD  CONSTRAINT [DF_RepkaKartice_UserLast]  DEFAULT ('') FOR [UserLast] ; " & _
                    " ALTER TABLE [dbo].[RepkaKartice] ADD  CONSTRAINT [DF_RepkaKartice_DatumLast]  DEFAULT ((0)) FOR [DatumLast]"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub

End Module
