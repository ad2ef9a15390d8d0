' Brings a SQL Server database up to a layout with order and menu tables. Narudzbe creates the
' Narudzbe and NarudzbeMenu pair and three menu detail tables (RacuniMenu, MPRMenu, H_Menu), then
' ties each one to its parent tables by foreign keys. MenuDesigner adds two columns to
' MenuDesigner and, on the run that adds the first one, clears some Normativi rows. Both methods
' send raw T-SQL through one SqlCommand on the caller's connection, which must already be open.
' Each step is guarded by an existence check or an empty Catch, so the methods can be run again: a
' step that fails or was already done is skipped silently, and each table is created before the
' keys that point from it.
Imports System.Data.SqlClient
Partial Module modUpdateBazeStaro


    ''' <summary>
    ''' The connection defaults to Nothing. In that case every Execute call throws and the Catch
    ''' blocks swallow it, so nothing changes and nothing reports it. Apart from the first two
    ''' CREATE statements, each statement has its own Try, so one failure does not stop the
    ''' statements after it.
    ''' </summary>
    Private Sub Narudzbe(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)

        Dim cmd As System.Data.SqlClient.SqlCommand
        cmd = New System.Data.SqlClient.SqlCommand("", myConnection)
        ' No limit is set because adding a key WITH CHECK scans every existing child row, and on a
        ' large table that can take longer than the usual 30 seconds.
        cmd.CommandTimeout = 0 '-----bez timeouta


        Dim sCom As String
        ' This one Try covers both CREATE statements, so if creating Narudzbe throws, NarudzbeMenu
        ' is not attempted on that run.
        Try

            ' The check matches on table name alone, in any schema. If the table already exists
            ' the statement does nothing, so an existing Narudzbe keeps its columns and never
            ' gains, say, Status or Fax here. The five-column clustered key makes each order line
            ' unique: a second insert of MT, Kasa, Stol, BrojNarudzbe, BrStavke = (1, 2, 5, 10, 3)
            ' fails.
            sCom = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'Narudzbe' ) " & _
            " CREATE TABLE Narudzbe ( " & _
            " [MT] [int] NOT NULL CONSTRAINT [DF_Narudzbe_MT]  DEFAULT ((0)), " & _
            " [Kasa] [int] NOT NULL CONSTRAINT [DF_Narudzbe_Kasa]  DEFAULT ((0)), " & _
            " [Stol] [int] NOT NULL CONSTRAINT [DF_Narudzbe_Stol]  DEFAULT ((0)), " & _
            " [BrojNarudzbe] [int] NOT NULL CONSTRAINT [DF_Narudzbe_BrojNarudzbe]  DEFAULT ((0)), " & _
            " [BrStavke] [int] NOT NULL CONSTRAINT [DF_Narudzbe_BrStavke]  DEFAULT ((0)), " & _
            " [Vrijeme] [datetime] NULL CONSTRAINT [DF_Narudzbe_Vrijeme]  DEFAULT ((0)), " & _
            " [Operater] [int] NULL CONSTRAINT [DF_Narudzbe_Operater]  DEFAULT ((0)), " & _
            " [Tanjur] [int] NULL CONSTRAINT [DF_Narudzbe_Tanjur]  DEFAULT ((0)), " & _
            " [IDArtikla] [bigint] NULL CONSTRAINT [DF_Narudzbe_BrojArtikla]  DEFAULT ((0)), " & _
            " [Naziv] [nvarchar](50) NULL CONSTRAINT [DF_Narudzbe_Naziv]  DEFAULT (''), " & _
            " [Kolicina] [numeric](18, 2) NULL CONSTRAINT [DF_Narudzbe_Kolicina]  DEFAULT ((0)), " & _
            " [Cijena] [numeric](18, 2) NULL CONSTRAINT [DF_Narudzbe_Cijena]  DEFAULT ((0)), " & _
            " [Vrsta] [int] NULL CONSTRAINT [DF_Narudzbe_Vrsta]  DEFAULT ((0)), " & _
            " [Printer] [int] NULL CONSTRAINT [DF_Narudzbe_Printer]  DEFAULT ((0)), " & _
            " [PDV] [int] NULL CONSTRAINT [DF_Narudzbe_PDV]  DEFAULT ((0)), " & _
            " [PP] [int] NULL CONSTRAINT [DF_Narudzbe_PP]  DEFAULT ((0)), " & _
            " [Ispisano] [bit] NULL CONSTRAINT [DF_Narudzbe_Ispisano]  DEFAULT ((0)), " & _
            " [OmanFax] [ntext] NULL CONSTRAINT [DF_Narudzbe_OmanFax]  DEFAULT (''), " & _
            " [Fax_J] [int] NULL CONSTRAINT [DF_Narudzbe_Fax_J]  DEFAULT ((0)), " & _
            " [OpcijaIDGrupe1] [int] NULL CONSTRAINT [DF_Narudzbe_OpcijaIDGrupe1]  DEFAULT ((0)), " & _
            " [OpcijaID1] [int] NULL CONSTRAINT [DF_Narudzbe_OpcijaID1]  DEFAULT ((0)), " & _
            " [OpcijaIDGrupe2] [int] NULL CONSTRAINT [DF_Narudzbe_OpcijaIDGrupe2]  DEFAULT ((0)), " & _
            " [OpcijaID2] [int] NULL CONSTRAINT [DF_Narudzbe_OpcijaID2]  DEFAULT ((0)), " & _
            " [OpcijaIDGrupe3] [int] NULL CONSTRAINT [DF_Narudzbe_OpcijaIDGrupe3]  DEFAULT ((0)), " & _
            " [OpcijaID3] [int] NULL CONSTRAINT [DF_Narudzbe_OpcijaID3]  DEFAULT ((0)), " & _
            " [OpcijaIDGrupe4] [int] NULL CONSTRAINT [DF_Narudzbe_OpcijaIDGrupe4]  DEFAULT ((0)), " & _
            " [OpcijaID4] [int] NULL CONSTRAINT [DF_Narudzbe_OpcijaID4]  DEFAULT ((0)), " & _
            " [OpcijaIDGrupe5] [int] NULL CONSTRAINT [DF_Narudzbe_OpcijaIDGrupe5]  DEFAULT ((0)), " & _
            " [OpcijaID5] [int] NULL CONSTRAINT [DF_Narudzbe_OpcijaID5]  DEFAULT ((0)), " & _
            " [IDRacuna] [int] NULL CONSTRAINT [DF_Narudzbe_IDRacuna]  DEFAULT ((0)), " & _
            " [UpdateID] [bit] NULL CONSTRAINT [DF_Narudzbe_UpdateID]  DEFAULT ((0)), " & _
            " [Stolica] [int] NULL CONSTRAINT [DF_Narudzbe_Stolica]  DEFAULT ((0)), " & _
            " [Ambalaza] [numeric](18, 2) NOT NULL CONSTRAINT [DF_Narudzbe_Ambalaza]  DEFAULT ((0)), " & _
            " [Status] [int] NOT NULL CONSTRAINT [DF_Narudzbe_Status]  DEFAULT ((0)), " & _
            " [Fax] [image] NOT NULL DEFAULT (''), " & _
            " CONSTRAINT [PK_Narudzbe] PRIMARY KEY CLUSTERED " & _
            " ( " & _
            " [MT] ASC , " & _
            " [Kasa] ASC , " & _
            " [Stol] ASC , " & _
            " [BrojNarudzbe] ASC , " & _
            " [BrStavke] ASC   )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
            " ) ON [PRIMARY] TEXTIMAGE_ON [PRIMARY] "

            cmd.CommandText = sCom
            cmd.ExecuteNonQuery()


            ' Repeats the Narudzbe key, with BrStavke named BrStavkeNarudzbe, and adds
            ' BrStavkeMenu so one order line can hold several rows, e.g. (1, 2, 5, 10, 3, 1) and
            ' (1, 2, 5, 10, 3, 2). Kolicina keeps three decimals here, so 0.125 is stored as is,
            ' where Narudzbe's numeric(18, 2) would round it to 0.13.
            sCom = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'NarudzbeMenu' ) " & _
             " CREATE TABLE NarudzbeMenu ( " & _
             " [MT] [int] NOT NULL CONSTRAINT [DF_NarudzbeMenu_MT]  DEFAULT ((0)), " & _
             " [Kasa] [int] NOT NULL CONSTRAINT [DF_NarudzbeMenu_Kasa]  DEFAULT ((0)), " & _
             " [Stol] [int] NOT NULL CONSTRAINT [DF_NarudzbeMenu_Stol]  DEFAULT ((0)), " & _
             " [BrojNarudzbe] [int] NOT NULL CONSTRAINT [DF_NarudzbeMenu_BrojNarudzbe]  DEFAULT ((0)), " & _
             " [BrStavkeNarudzbe] [int] NOT NULL CONSTRAINT [DF_NarudzbeMenu_BrStavke]  DEFAULT ((0)), " & _
             " [BrStavkeMenu] [int] NOT NULL CONSTRAINT [DF_NarudzbeMenu_BrStavkeMenu]  DEFAULT ((0)), " & _
             " [IDMenu] [bigint] NOT NULL CONSTRAINT [DF_NarudzbeMenu_IDMenu]  DEFAULT ((0)), " & _
             " [IDArtikla] [bigint] NOT NULL CONSTRAINT [DF_NarudzbeMenu_IDArtikla]  DEFAULT ((0)), " & _
             " [Kolicina] [numeric](18, 3) NOT NULL CONSTRAINT [DF_Table1_Kolicina]  DEFAULT ((0)), " & _
             " [Grupa] [int] NOT NULL CONSTRAINT [DF_NarudzbeMenu_Grupa]  DEFAULT ((0)), " & _
             " [PDVID] [int] NOT NULL CONSTRAINT [DF_Table1_PDVID]  DEFAULT ((0)), " & _
             " [PPID] [int] NOT NULL CONSTRAINT [DF_Table1_PPID]  DEFAULT ((0)), " & _
             " CONSTRAINT [PK_NarudzbeMenu] PRIMARY KEY CLUSTERED " & _
             " ( " & _
             " [MT] ASC , " & _
             " [Kasa] ASC , " & _
             " [Stol] ASC , " & _
             " [BrojNarudzbe] ASC , " & _
             " [BrStavkeNarudzbe] ASC , " & _
             " [BrStavkeMenu] ASC   )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
             " ) ON [PRIMARY] "

            cmd.CommandText = sCom
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try



        ' Once the key exists, ADD CONSTRAINT throws on every later run, and this empty Catch lets
        ' the method go on to the next step.
        Try

            ' WITH CHECK makes SQL Server test every NarudzbeMenu row already stored. If even one
            ' row has no matching Narudzbe line, the ADD fails and the key is left out. With the
            ' cascades, deleting Narudzbe line (1, 2, 5, 10, 3) deletes all its menu rows, and
            ' changing its BrStavke changes their BrStavkeNarudzbe to match.
            sCom = "ALTER TABLE [NarudzbeMenu]  WITH CHECK ADD  CONSTRAINT [FK_NarudzbeMenu_Narudzbe] FOREIGN KEY([MT], [Kasa], [Stol], [BrojNarudzbe], [BrStavkeNarudzbe]) REFERENCES [Narudzbe]([MT], [Kasa], [Stol], [BrojNarudzbe], [BrStavke]) ON UPDATE CASCADE ON DELETE CASCADE "
            cmd.CommandText = sCom
            cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        Try

            ' Runs even when the ADD above failed because the key was already there, so a key that
            ' exists but is disabled is switched back on. This form does not recheck rows already
            ' stored.
            sCom = "ALTER TABLE [dbo].[NarudzbeMenu] CHECK CONSTRAINT [FK_NarudzbeMenu_Narudzbe]"
            cmd.CommandText = sCom
            cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        Try

            ' RacuniMenu, MPRMenu and H_Menu share one layout. Rows are keyed by ID and BrStavke,
            ' the line they belong to, plus RBMenu, which tells apart several rows under the same
            ' line.
            sCom = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'RacuniMenu' ) " & _
            " CREATE TABLE RacuniMenu ( " & _
            " [ID] [bigint] NOT NULL CONSTRAINT [DF_RacuniMenu_ID]  DEFAULT ((0)), " & _
            " [BrStavke] [bigint] NOT NULL CONSTRAINT [DF_RacuniMenu_BrStavke]  DEFAULT ((0)), " & _
            " [RBMenu] [int] NOT NULL CONSTRAINT [DF_RacuniMenu_RBMenu]  DEFAULT ((0)), " & _
            " [MenuGrupa] [int] NOT NULL CONSTRAINT [DF_RacuniMenu_MenuGrupa]  DEFAULT ((0)), " & _
            " [IDMenu] [bigint] NOT NULL CONSTRAINT [DF_RacuniMenu_IDMenu_1]  DEFAULT ((0)), " & _
            " [IDArtikla] [bigint] NOT NULL CONSTRAINT [DF_RacuniMenu_IDArtikla_1]  DEFAULT ((0)), " & _
            " [Kolicina] [numeric](18, 3) NOT NULL CONSTRAINT [DF_RacuniMenu_Kolicina]  DEFAULT ((0)), " & _
            " [PDVID] [int] NOT NULL CONSTRAINT [DF_RacuniMenu_PDVID]  DEFAULT ((0)), " & _
            " [PPID] [int] NOT NULL CONSTRAINT [DF_RacuniMenu_PPID]  DEFAULT ((0)), " & _
            " CONSTRAINT [PK_RacuniMenu] PRIMARY KEY CLUSTERED " & _
            " ( " & _
            " [ID] ASC , " & _
            " [BrStavke] ASC , " & _
            " [RBMenu] ASC   )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
            " ) ON [PRIMARY] "

            cmd.CommandText = sCom
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try

            ' RacuniG must already exist with ID as its primary or unique key; otherwise this ADD
            ' throws and RacuniMenu stays without the link. This key has no cascade, so a RacuniG
            ' row that still has RacuniMenu rows cannot be deleted.
            sCom = "ALTER TABLE RacuniMenu  WITH CHECK ADD  CONSTRAINT [FK_RacuniMenu_RacuniG] FOREIGN KEY([ID]) REFERENCES [RacuniG]([ID]) "
            cmd.CommandText = sCom
            cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        Try

            sCom = "ALTER TABLE RacuniMenu CHECK CONSTRAINT [FK_RacuniMenu_RacuniG]"
            cmd.CommandText = sCom
            cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        Try

            ' Points at RacuniS by ID and BrStavke with cascades. Deleting a RacuniS line, or
            ' changing its BrStavke, carries over to its RacuniMenu rows the same way as for
            ' NarudzbeMenu.
            sCom = "ALTER TABLE RacuniMenu  WITH CHECK ADD  CONSTRAINT [FK_RacuniMenu_RacuniMenu] FOREIGN KEY([ID], [BrStavke]) REFERENCES [RacuniS]([ID], [BrStavke]) ON UPDATE CASCADE ON DELETE CASCADE "
            cmd.CommandText = sCom
            cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        Try

            sCom = "ALTER TABLE RacuniMenu CHECK CONSTRAINT [FK_RacuniMenu_RacuniMenu]"
            cmd.CommandText = sCom
            cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        Try

            ' Same layout as RacuniMenu. Its two keys below point to MPRGlava and MPRStavke in the
            ' same pattern as RacuniG and RacuniS.
            sCom = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'MPRMenu' ) " & _
 " CREATE TABLE MPRMenu ( " & _
 " [ID] [bigint] NOT NULL CONSTRAINT [DF_MPRMenu_ID]  DEFAULT ((0)), " & _
 " [BrStavke] [bigint] NOT NULL CONSTRAINT [DF_MPRMenu_BrStavke]  DEFAULT ((0)), " & _
 " [RBMenu] [int] NOT NULL CONSTRAINT [DF_MPRMenu_RBMenu]  DEFAULT ((0)), " & _
 " [MenuGrupa] [int] NOT NULL CONSTRAINT [DF_MPRMenu_MenuGrupa]  DEFAULT ((0)), " & _
 " [IDMenu] [bigint] NOT NULL CONSTRAINT [DF_MPRMenu_IDMenu_1]  DEFAULT ((0)), " & _
 " [IDArtikla] [bigint] NOT NULL CONSTRAINT [DF_MPRMenu_IDArtikla_1]  DEFAULT ((0)), " & _
 " [Kolicina] [numeric](18, 3) NOT NULL CONSTRAINT [DF_MPRMenu_Kolicina]  DEFAULT ((0)), " & _
 " [PDVID] [int] NOT NULL CONSTRAINT [DF_MPRMenu_PDVID]  DEFAULT ((0)), " & _
 " [PPID] [int] NOT NULL CONSTRAINT [DF_MPRMenu_PPID]  DEFAULT ((0)), " & _
 " CONSTRAINT [PK_MPRMenu] PRIMARY KEY CLUSTERED " & _
 " ( " & _
 " [ID] ASC , " & _
 " [BrStavke] ASC , " & _
 " [RBMenu] ASC   )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
 " ) ON [PRIMARY] "

            cmd.CommandText = sCom
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try

            ' No cascade here, so deleting an MPRGlava row fails while MPRMenu rows still carry
            ' its ID.
            sCom = "ALTER TABLE MPRMenu  WITH CHECK ADD  CONSTRAINT [FK_MPRMenu_MPRGlava] FOREIGN KEY([ID]) REFERENCES [MPRGlava]([ID]) "
            cmd.CommandText = sCom
            cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        Try

            sCom = "ALTER TABLE MPRMenu CHECK CONSTRAINT [FK_MPRMenu_MPRGlava]"
            cmd.CommandText = sCom
            cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        Try

            ' With the cascades, deleting an MPRStavke line, or changing its BrStavke, carries
            ' over to the MPRMenu rows under it.
            sCom = "ALTER TABLE MPRMenu  WITH CHECK ADD  CONSTRAINT [FK_MPRMenu_MPRMenu] FOREIGN KEY([ID], [BrStavke]) REFERENCES [MPRStavke]([ID], [BrStavke]) ON UPDATE CASCADE ON DELETE CASCADE "
            cmd.CommandText = sCom
            cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        Try

            sCom = "ALTER TABLE MPRMenu CHECK CONSTRAINT [FK_MPRMenu_MPRMenu]"
            cmd.CommandText = sCom
            cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        Try

            ' Same layout again, tied below to H_Glava by ID and to H_Stavke by ID and BrStavke.
            sCom = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'H_Menu' ) " & _
" CREATE TABLE H_Menu ( " & _
" [ID] [bigint] NOT NULL CONSTRAINT [DF_H_Menu_ID]  DEFAULT ((0)), " & _
" [BrStavke] [bigint] NOT NULL CONSTRAINT [DF_H_Menu_BrStavke]  DEFAULT ((0)), " & _
" [RBMenu] [int] NOT NULL CONSTRAINT [DF_H_Menu_RBMenu]  DEFAULT ((0)), " & _
" [MenuGrupa] [int] NOT NULL CONSTRAINT [DF_H_Menu_MenuGrupa]  DEFAULT ((0)), " & _
" [IDMenu] [bigint] NOT NULL CONSTRAINT [DF_H_Menu_IDMenu_1]  DEFAULT ((0)), " & _
" [IDArtikla] [bigint] NOT NULL CONSTRAINT [DF_H_Menu_IDArtikla_1]  DEFAULT ((0)), " & _
" [Kolicina] [numeric](18, 3) NOT NULL CONSTRAINT [DF_H_Menu_Kolicina]  DEFAULT ((0)), " & _
" [PDVID] [int] NOT NULL CONSTRAINT [DF_H_Menu_PDVID]  DEFAULT ((0)), " & _
" [PPID] [int] NOT NULL CONSTRAINT [DF_H_Menuu_PPID]  DEFAULT ((0)), " & _
" CONSTRAINT [PK_H_Menu] PRIMARY KEY CLUSTERED " & _
" ( " & _
" [ID] ASC , " & _
" [BrStavke] ASC , " & _
" [RBMenu] ASC   )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
" ) ON [PRIMARY] "

            cmd.CommandText = sCom
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try

            sCom = "ALTER TABLE H_Menu  WITH CHECK ADD  CONSTRAINT [FK_H_Menu_H_Glava] FOREIGN KEY([ID]) REFERENCES [H_Glava]([ID]) "
            cmd.CommandText = sCom
            cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        Try

            sCom = "ALTER TABLE H_Menu CHECK CONSTRAINT [FK_H_Menu_H_Glava]"
            cmd.CommandText = sCom
            cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        Try

            ' As with the other line keys, existing H_Menu rows must all match an H_Stavke line,
            ' or the ADD fails and is skipped.
            sCom = "ALTER TABLE H_Menu  WITH CHECK ADD  CONSTRAINT [FK_H_Menu_H_Menu] FOREIGN KEY([ID], [BrStavke]) REFERENCES [H_Stavke]([ID], [BrStavke]) ON UPDATE CASCADE ON DELETE CASCADE "
            cmd.CommandText = sCom
            cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        Try

            sCom = "ALTER TABLE H_Menu CHECK CONSTRAINT [FK_H_Menu_H_Menu]"
            cmd.CommandText = sCom
            cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Everything here runs in one Try. The first statement that throws ends the method, for
    ''' example the ALTER when MenuDesigner itself does not exist, and NazivGrupe is then never
    ''' checked on that run.
    ''' </summary>
    Private Sub MenuDesigner(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)
        Dim cmd As System.Data.SqlClient.SqlCommand
        cmd = New System.Data.SqlClient.SqlCommand("", myConnection)
        cmd.CommandTimeout = 0 '-----bez timeouta

        Try
            Dim sCom As String
            Dim r As Object
            ' Grupa is NOT NULL with a default, so SQL Server fills 0 into every row already in
            ' MenuDesigner when the column is added. ExecuteScalar is used so that the single
            ' value from the ELSE branch can be read back.
            sCom = " IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MenuDesigner' AND COLUMN_NAME = 'Grupa') " & _
           " ALTER TABLE MenuDesigner ADD Grupa int NOT NULL DEFAULT ((0)) ELSE Select 'IMA'"

            cmd.CommandText = sCom
            r = cmd.ExecuteScalar()

            ' r holds 'IMA' only when Grupa already existed. On the run that adds the column, the
            ' ALTER returns no row and r is Nothing, so the Normativi delete runs only then. It
            ' is skipped on every later call.
            If r Is Nothing Then

                ' Uses the same command with no transaction. If it fails, the Catch below swallows
                ' the error, and because Grupa now exists, later runs get 'IMA' and never repeat
                ' the delete.
                cmd.CommandText = "Delete from Normativi where idArtikla in (Select ID from Artikli where Vrsta=4)"
                cmd.ExecuteNonQuery()

            End If

            ' No ELSE is needed because nothing depends on whether this column was added. Rows
            ' already stored get the empty string.
            sCom = " IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MenuDesigner' AND COLUMN_NAME = 'NazivGrupe') " & _
          " ALTER TABLE MenuDesigner ADD NazivGrupe nvarchar(50) NOT NULL DEFAULT '' "

            cmd.CommandText = sCom
            cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub


End Module
