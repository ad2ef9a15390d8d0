' Brings an SQL Server database schema up to date by running idempotent DDL through a SqlCommand
' that each routine builds on the supplied connection and the module's mTransaction. Tables are
' created only when INFORMATION_SCHEMA shows them missing, and columns are added only when
' INFORMATION_SCHEMA.COLUMNS lacks them, so a second run changes nothing. Where lookup tables are
' seeded, a probe with SelectResult runs before the CREATE, so rows are inserted only when the
' table was absent before this run. Every statement group sits in its own Try with an empty Catch,
' so a failure ends that group silently and the next group still runs.
Partial Module modUpdateBaze

    ''' <summary>
    ''' Creates and seeds the VKvrijednosti and VKvrstedok lookup tables and creates
    ''' VanjskaKnjizenja, each in an independent Try so one failing does not stop the others.
    ''' </summary>
    Private Sub PreglediVK(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim strSQL As String = ""
        ' One command object is reused for every statement in this routine, so each step only
        ' swaps CommandText; passing mTransaction ties all of them to the same transaction as the
        ' connection.
        Dim cmd As New SqlClient.SqlCommand("", myConnection, mTransaction)
        ' In ADO.NET a CommandTimeout of 0 means no limit, so a long CREATE or ALTER on a large
        ' database is not cut off.
        cmd.CommandTimeout = 0

        ' The inner Try blocks already swallow their own errors, so this outer block only catches
        ' a failure outside them.
        Try
            Try
                ' Starts False and stays False whenever the probe below throws or returns Nothing,
                ' and that is the value that lets the seed inserts run.
                Dim TabIDExist As Boolean = False
                Try
                    ' The probe must run before the CREATE TABLE below; otherwise it would always
                    ' find the table and the seed rows would never be inserted.
                    Dim dt As DataTable = SelectResult("Select ID from VKvrijednosti", Nothing, True)
                    If Not IsNothing(dt) Then
                        TabIDExist = True
                    End If
                Catch ex As Exception

                End Try
                ' The IF NOT EXISTS guard makes this a no-op when the table is already there, so
                ' rerunning the upgrade leaves existing data untouched.
                strSQL = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'VKvrijednosti' ) " & _
                " CREATE TABLE [dbo].[VKvrijednosti]( " & _
                "	[id] [int] IDENTITY(1,1) NOT NULL, " & _
                "	[vk_vrijednost_polja] [nvarchar](50) NOT NULL, " & _
                "	[vk_opis_vrijednosti] [nvarchar](50) NOT NULL, " & _
                " CONSTRAINT [PK_vk_vrijednosti] PRIMARY KEY CLUSTERED " & _
                "( " & _
                "	[id] ASC )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] ) ON [PRIMARY]"
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
                ' Named default constraints are added in a separate statement. If the table
                ' already existed, the constraints already exist too, so SQL Server raises an
                ' error here and the Catch ends this block before the inserts.
                strSQL = " ALTER TABLE [dbo].[VKvrijednosti] ADD  CONSTRAINT [DF_VKvrijednosti_vk_vrijednost_polja]  DEFAULT ('') FOR [vk_vrijednost_polja]; ALTER TABLE [dbo].[VKvrijednosti] ADD  CONSTRAINT [DF_VKvrijednosti_vk_opis_vrijednosti]  DEFAULT ('') FOR [vk_opis_vrijednosti]"
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                ' Seeding depends on the probe, not on whether CREATE ran. With a fresh table the
                ' probe fails, TabIDExist stays False, and all ten rows are inserted.
                If Not TabIDExist Then
                    ' On a freshly created table IDENTITY(1,1) numbers these rows in insert order,
                    ' so 'NBVVR' gets id 1 and 'DOBAVLJ' id 10, provided nothing else inserts
                    ' first.
                    strSQL = "INSERT INTO VKvrijednosti (vk_vrijednost_polja,vk_opis_vrijednosti) Values ('NBVVR','Nabavna vrijednost')"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                    strSQL = "INSERT INTO VKvrijednosti (vk_vrijednost_polja,vk_opis_vrijednosti) Values ('PRDVR','Prodajna vrijednost (MPC)')"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                    strSQL = "INSERT INTO VKvrijednosti (vk_vrijednost_polja,vk_opis_vrijednosti) Values ('POROSN','Osnovica PDV-a')"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                    strSQL = "INSERT INTO VKvrijednosti (vk_vrijednost_polja,vk_opis_vrijednosti) Values ('PORIZN','Iznos poreza')"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                    strSQL = "INSERT INTO VKvrijednosti (vk_vrijednost_polja,vk_opis_vrijednosti) Values ('PPTOSN','Osnovica poreza na potrošnju')"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                    strSQL = "INSERT INTO VKvrijednosti (vk_vrijednost_polja,vk_opis_vrijednosti) Values ('PPTIZN','Iznos poreza na potrošnju')"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                    strSQL = "INSERT INTO VKvrijednosti (vk_vrijednost_polja,vk_opis_vrijednosti) Values ('PRETPOSN','Osnovica predporeza (ulazni račun)')"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                    strSQL = "INSERT INTO VKvrijednosti (vk_vrijednost_polja,vk_opis_vrijednosti) Values ('PRETPIZN','Iznos predporeza (ulazni račun)')"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                    strSQL = "INSERT INTO VKvrijednosti (vk_vrijednost_polja,vk_opis_vrijednosti) Values ('MARZA','Ukalkulirana marža')"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                    strSQL = "INSERT INTO VKvrijednosti (vk_vrijednost_polja,vk_opis_vrijednosti) Values ('DOBAVLJ','Ukupni iznos ulaznog računa')"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                End If

            Catch ex As Exception

            End Try
            ' Same probe, create, constrain and seed sequence as the block above, applied to
            ' VKvrstedok; this block runs even when the previous one failed.
            Try
                Dim TabIDExist As Boolean = False
                Try
                    ' Each block declares its own TabIDExist, so the result for VKvrijednosti does
                    ' not carry over to this table.
                    Dim dt As DataTable = SelectResult("Select ID from VKvrstedok", Nothing, True)
                    If Not IsNothing(dt) Then
                        TabIDExist = True
                    End If
                Catch ex As Exception

                End Try
                ' tip_exporta gets its default inline in the CREATE, so the later ALTER adds
                ' constraints only for the other three text columns.
                strSQL = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'VKvrstedok' ) " & _
                " CREATE TABLE [dbo].[VKvrstedok]( " & _
                "	[id] [int] IDENTITY(1,1) NOT NULL, " & _
                "	[vk_vrste_dok] [nvarchar](50) NOT NULL, " & _
                "	[vk_opis_vd] [nvarchar](50) NOT NULL, " & _
                "	[naziv_datoteke] [nvarchar](50) NOT NULL, " & _
                "	[tip_exporta] [nvarchar](3) NOT NULL DEFAULT (''), " & _
                " CONSTRAINT [PK_vk_vrstedok] PRIMARY KEY CLUSTERED " & _
                " ( " & _
                "	[id] ASC )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] ) ON [PRIMARY]"
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
                ' Like the VKvrijednosti constraints, this batch raises an error when the table
                ' already existed, and the Catch then skips the seed inserts.
                strSQL = " ALTER TABLE [dbo].[VKvrstedok] ADD  CONSTRAINT [DF_VKvrstedok_vk_vrste_dok]  DEFAULT ('') FOR [vk_vrste_dok]; ALTER TABLE [dbo].[VKvrstedok] ADD  CONSTRAINT [DF_VKvrstedok_vk_opis_vd]  DEFAULT ('') FOR [vk_opis_vd]; ALTER TABLE [dbo].[VKvrstedok] ADD  CONSTRAINT [DF_VKvrstedok_naziv_datoteke]  DEFAULT ('') FOR [naziv_datoteke]"
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                ' Fifteen document-type rows are inserted on the first creation, in the order
                ' shown, each with naziv_datoteke set explicitly to an empty string.
                If Not TabIDExist Then
                    ' Every insert supplies all three NOT NULL columns, so the rows do not depend
                    ' on the constraints added above.
                    strSQL = "INSERT INTO VKvrstedok (vk_vrste_dok,vk_opis_vd,naziv_datoteke) Values ('MSI','Međuskladišni izlaz','')"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                    strSQL = "INSERT INTO VKvrstedok (vk_vrste_dok,vk_opis_vd,naziv_datoteke) Values ('MSU','Međuskladišni ulaz','')"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                    strSQL = "INSERT INTO VKvrstedok (vk_vrste_dok,vk_opis_vd,naziv_datoteke) Values ('POV','Povrat dobavljaču','')"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                    strSQL = "INSERT INTO VKvrstedok (vk_vrste_dok,vk_opis_vd,naziv_datoteke) Values ('OTPIS','Zapisnik o otpisu','')"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                    strSQL = "INSERT INTO VKvrstedok (vk_vrste_dok,vk_opis_vd,naziv_datoteke) Values ('INV','Inventurne razlike','')"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                    strSQL = "INSERT INTO VKvrstedok (vk_vrste_dok,vk_opis_vd,naziv_datoteke) Values ('OTPRAC','Veleprodajni račun','')"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                    strSQL = "INSERT INTO VKvrstedok (vk_vrste_dok,vk_opis_vd,naziv_datoteke) Values ('PROMETR1V','Račun kupcu sa brivovik virmanski','')"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                    strSQL = "INSERT INTO VKvrstedok (vk_vrste_dok,vk_opis_vd,naziv_datoteke) Values ('PROMETR1','Račun kupcu sa brivovik osim virmanskih ','')"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                    strSQL = "INSERT INTO VKvrstedok (vk_vrste_dok,vk_opis_vd,naziv_datoteke) Values ('PROMET','Gotovinski promet brivovik','')"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                    strSQL = "INSERT INTO VKvrstedok (vk_vrste_dok,vk_opis_vd,naziv_datoteke) Values ('PROMETROBA','Razduženje robe u maloprodaji','')"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                    strSQL = "INSERT INTO VKvrstedok (vk_vrste_dok,vk_opis_vd,naziv_datoteke) Values ('VRSTEPLAC','Promet brivovik po vrstama plaćanja','')"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                    strSQL = "INSERT INTO VKvrstedok (vk_vrste_dok,vk_opis_vd,naziv_datoteke) Values ('ZPC','Zapisnik o promjeni cijene u MP','')"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                    strSQL = "INSERT INTO VKvrstedok (vk_vrste_dok,vk_opis_vd,naziv_datoteke) Values ('ZPOP','Zapisnik o danim popustima na kasi','')"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                    strSQL = "INSERT INTO VKvrstedok (vk_vrste_dok,vk_opis_vd,naziv_datoteke) Values ('PRM','Primka-kalkulacija','')"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                    strSQL = "INSERT INTO VKvrstedok (vk_vrste_dok,vk_opis_vd,naziv_datoteke) Values ('KAL','Kalkulacija','')"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                End If

            Catch ex As Exception

            End Try

            ' VanjskaKnjizenja is created without a probe or seed rows, so it starts empty and
            ' only the schema is guaranteed here.
            Try
                ' The id_knjizenje identity is the clustered primary key; every other column apart
                ' from tip_vanjskog_knjizenja, vrsta_dok and konto accepts NULL.
                strSQL = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'VanjskaKnjizenja' ) " & _
            " CREATE TABLE [dbo].[VanjskaKnjizenja]( " & _
            "      [id_knjizenje] [int] IDENTITY(1,1) NOT NULL, " & _
            "      [tip_vanjskog_knjizenja] [nvarchar](50) NOT NULL, " & _
            "      [vrsta_dok] [nvarchar](50) NOT NULL, " & _
            "      [konto] [nvarchar](50) NOT NULL, " & _
            "      [duguje] [nvarchar](50) NULL, " & _
            "      [potrazuje] [nvarchar](50) NULL, " & _
            "      [vrsta_temeljnice] [nvarchar](50) NULL, " & _
            "      [sifra_knjige] [nvarchar](50) NULL, " & _
            "      [opis_knjizenja] [nvarchar](50) NULL, " & _
            "      [vrsta_poreza] [int] NULL, " & _
            "      [stopa_poreza] [decimal](18, 2) NULL, " & _
            "      [predznak] [nvarchar](50) NULL, " & _
            "      [porez_id] [int] NULL, " & _
            "      [vrsta_placanja] [int] NULL, " & _
            "      [vrsta_obveznika] [int] NULL, " & _
            "      [vrsta_robe] [nvarchar](10) NULL, " & _
            "CONSTRAINT [PK_vanjska_knjizenja] PRIMARY KEY CLUSTERED " & _
            " ( " & _
            "      [id_knjizenje] ASC )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] ) ON [PRIMARY]"
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
                ' Text columns default to an empty string, the numeric columns vrsta_poreza,
                ' stopa_poreza, porez_id, vrsta_placanja and vrsta_obveznika default to 0, and
                ' predznak defaults to '+'. Like the other constraint batches, this raises an
                ' error once the constraints already exist, which the empty Catch absorbs.
                strSQL = " ALTER TABLE [dbo].[VanjskaKnjizenja] ADD  CONSTRAINT [DF_vanjska_knjizenja_tip_vanjskog_knjizenja]  DEFAULT ('') FOR [tip_vanjskog_knjizenja]; ALTER TABLE [dbo].[VanjskaKnjizenja] ADD  CONSTRAINT [DF_vanjska_knjizenja_vrsta_dok]  DEFAULT ('') FOR [vrsta_dok]; ALTER TABLE [dbo].[VanjskaKnjizenja] ADD  CONSTRAINT [DF_vanjska_knjizenja_konto]  DEFAULT ('') FOR [konto]; ALTER TABLE [dbo].[VanjskaKnjizenja] ADD  CONSTRAINT [DF_vanjska_knjizenja_duguje]  DEFAULT ('') FOR [duguje]; ALTER TABLE [dbo].[VanjskaKnjizenja] ADD  CONSTRAINT [DF_vanjska_knjizenja_potrazuje]  DEFAULT ('') FOR [potrazuje]; ALTER TABLE [dbo].[VanjskaKnjizenja] ADD  CONSTRAINT [DF_vanjska_knjizenja_vrsta_temeljnice]  DEFAULT ('') FOR [vrsta_temeljnice]; ALTER TABLE [dbo].[VanjskaKnjizenja] ADD  CONSTRAINT [DF_VanjskaKnjizenja_sifra_knjige]  DEFAULT ('') FOR [sifra_knjige]; ALTER TABLE [dbo].[VanjskaKnjizenja] ADD  CONSTRAINT [DF_VanjskaKnjizenja_opis_knjizenja]  DEFAULT ('') FOR [opis_knjizenja]; ALTER TABLE [dbo].[VanjskaKnjizenja] ADD  CONSTRAINT [DF_VanjskaKnjizenja_vrsta_poreza]  DEFAULT ((0)) FOR [vrsta_poreza]; ALTER TABLE [dbo].[VanjskaKnjizenja] ADD  CONSTRAINT [DF_VanjskaKnjizenja_stopa_poreza]  DEFAULT ((0)) FOR [stopa_poreza]; ALTER TABLE [dbo].[VanjskaKnjizenja] ADD  CONSTRAINT [DF_VanjskaKnjizenja_predznak]  DEFAULT ('+') FOR [predznak]; ALTER TABLE [dbo].[VanjskaKnjizenja] ADD  CONSTRAINT [DF_VanjskaKnjizenja_porez_id]  DEFAULT ((0)) FOR [porez_id]; ALTER TABLE [dbo].[VanjskaKnjizenja] ADD  CONSTRAINT [DF_VanjskaKnjizenja_vrsta_placanja]  DEFAULT ((0)) FOR [vrsta_placanja]; ALTER TABLE [dbo].[VanjskaKnjizenja] ADD  CONSTRAINT [DF_VanjskaKnjizenja_vrsta_obveznika]  DEFAULT ((0)) FOR [vrsta_obveznika]; ALTER TABLE [dbo].[VanjskaKnjizenja] ADD  CONSTRAINT [DF_VanjskaKnjizenja_vrsta_robe]  DEFAULT ('') FOR [vrsta_robe]"
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
            Catch ex As Exception

            End Try

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds the DonosNaInv column to InventuraSankS if it is missing.
    ''' </summary>
    Private Sub InventuraSankova_1(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim strSQL As String = ""
        Dim cmd As New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0
        Try
            ' The COLUMNS check makes the ALTER run at most once. Because the new column is NOT
            ' NULL with DEFAULT 0, SQL Server fills existing rows with 0, so the ALTER works on a
            ' non-empty table.
            strSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'InventuraSankS' AND COLUMN_NAME = 'DonosNaInv') ALTER TABLE InventuraSankS ADD DonosNaInv numeric(18,3) NOT NULL DEFAULT 0"
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Creates and seeds the PDVOslobodjenja lookup table, then adds a PDVOslID column to RacuniG
    ''' and MPRGlava; the two parts are separate Try blocks, so the columns are added even when the
    ''' table step fails.
    ''' </summary>
    Private Sub PDVOslobodjenja(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim strSQL As String = ""
        Dim cmd As New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0
        Try
            Dim TabIDExist As Boolean = False
            Try
                ' Probe made before CREATE TABLE, as in PreglediVK; a thrown error or a Nothing
                ' result leaves TabIDExist False and enables the seed inserts.
                Dim dt As DataTable = SelectResult("Select ID from PDVOslobodjenja", Nothing, True)
                If Not IsNothing(dt) Then
                    TabIDExist = True
                End If
            Catch ex As Exception

            End Try
            ' Created only when missing, with an identity ID as its clustered primary key.
            strSQL = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'PDVOslobodjenja' ) " & _
" CREATE TABLE [dbo].[PDVOslobodjenja]( " & _
"	[ID] [int] IDENTITY(1,1) NOT NULL, " & _
"	[Naziv] [nvarchar](255) NOT NULL, " & _
"	[Opis] [nvarchar](255) NOT NULL, " & _
" CONSTRAINT [PK_PDVOslobodjenja] PRIMARY KEY CLUSTERED " & _
" ( " & _
"	[ID] ASC )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] ) ON [PRIMARY]"
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()
            ' On a rerun these named constraints already exist, so this raises an error and the
            ' Catch skips the seed rows.
            strSQL = " ALTER TABLE [dbo].[PDVOslobodjenja] ADD  CONSTRAINT [DF_PDVOslobodjenja_Naziv]  DEFAULT ('') FOR [Naziv]; ALTER TABLE [dbo].[PDVOslobodjenja] ADD  CONSTRAINT [DF_PDVOslobodjenja_Opis]  DEFAULT ('') FOR [Opis]"
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()

            ' Ten rows are inserted on the first creation, each with identical Naziv and Opis
            ' text; on a fresh table they receive IDs 1 to 10 in this order.
            If Not TabIDExist Then
                strSQL = "INSERT INTO PDVOslobodjenja (Naziv,Opis) Values ('Isporuke u RH za koje PDV plaća primatelj','Isporuke u RH za koje PDV plaća primatelj')"
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
                strSQL = "INSERT INTO PDVOslobodjenja (Naziv,Opis) Values ('Isporuke dobara obavljene u drugim DČ','Isporuke dobara obavljene u drugim DČ')"
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
                strSQL = "INSERT INTO PDVOslobodjenja (Naziv,Opis) Values ('Isporuke dobara unutar EU','Isporuke dobara unutar EU')"
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
                strSQL = "INSERT INTO PDVOslobodjenja (Naziv,Opis) Values ('Obavljene usluge unutar EU','Obavljene usluge unutar EU')"
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
                strSQL = "INSERT INTO PDVOslobodjenja (Naziv,Opis) Values ('Obavljene usluge osobama bez sjedišta u RH','Obavljene usluge osobama bez sjedišta u RH')"
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
                strSQL = "INSERT INTO PDVOslobodjenja (Naziv,Opis) Values ('Sastavljanje i postavljanje dobara u drugoj DČ','Sastavljanje i postavljanje dobara u drugoj DČ')"
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
                strSQL = "INSERT INTO PDVOslobodjenja (Naziv,Opis) Values ('Isporuke novih prijevoznih sredstava u EU','Isporuke novih prijevoznih sredstava u EU')"
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
                strSQL = "INSERT INTO PDVOslobodjenja (Naziv,Opis) Values ('Tuzemne isporuke','Tuzemne isporuke')"
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
                strSQL = "INSERT INTO PDVOslobodjenja (Naziv,Opis) Values ('Izvozne isporuke','Izvozne isporuke')"
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
                strSQL = "INSERT INTO PDVOslobodjenja (Naziv,Opis) Values ('Ostala oslobođenja','Ostala oslobođenja')"
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
            End If
        Catch ex As Exception

        End Try

        ' Independent of the table block above: a failure there does not stop these columns from
        ' being added.
        Try
            ' Existing RacuniG and MPRGlava rows get PDVOslID = 0 through the NOT NULL DEFAULT. If
            ' the first ALTER fails, the second is skipped because both share this Try.
            strSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'PDVOslID') ALTER TABLE RacuniG ADD PDVOslID int NOT NULL DEFAULT 0"
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()
            strSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'PDVOslID') ALTER TABLE MPRGlava ADD PDVOslID int NOT NULL DEFAULT 0"
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds a Logo column of type varbinary(MAX) to Config if it is missing.
    ''' </summary>
    Private Sub LogoNaDokumentima(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim strSQL As String = ""
        Dim cmd As New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0
        Try
            ' NOT NULL together with DEFAULT 0 lets the column be added to a Config table that
            ' already has rows, because SQL Server fills them with the default.
            strSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'Logo') ALTER TABLE Config ADD Logo varbinary(MAX) NOT NULL DEFAULT 0"
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds the PTT2, IDRezervacije and Predujam columns to the address, invoice and offer tables;
    ''' all seven statements share one Try, so the first failure skips every later one.
    ''' </summary>
    Private Sub SmartHotel(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim strSQL As String = ""
        Dim cmd As New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0
        Try
            ' PTT2 is added to both Adresar and AdresarEvidencijski with an empty-string default,
            ' so existing rows get '' instead of NULL.
            strSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Adresar' AND COLUMN_NAME = 'PTT2') ALTER TABLE Adresar ADD PTT2 nvarchar(50) NOT NULL DEFAULT ''"
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()
            strSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'AdresarEvidencijski' AND COLUMN_NAME = 'PTT2') ALTER TABLE AdresarEvidencijski ADD PTT2 nvarchar(50) NOT NULL DEFAULT ''"
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()
            ' IDRezervacije is bigint and defaults to 0 on RacuniG, MPRGlava and PonudaG, so
            ' existing rows read 0 after the upgrade.
            strSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'IDRezervacije') ALTER TABLE RacuniG ADD IDRezervacije bigint NOT NULL DEFAULT 0"
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()
            ' Predujam is a bit column; existing rows get 0 through the NOT NULL DEFAULT.
            strSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'Predujam') ALTER TABLE RacuniG ADD Predujam bit NOT NULL DEFAULT 0"
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()
            strSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'IDRezervacije') ALTER TABLE MPRGlava ADD IDRezervacije bigint NOT NULL DEFAULT 0"
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()
            strSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'Predujam') ALTER TABLE MPRGlava ADD Predujam bit NOT NULL DEFAULT 0"
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()
            strSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PonudaG' AND COLUMN_NAME = 'IDRezervacije') ALTER TABLE PonudaG ADD IDRezervacije bigint NOT NULL DEFAULT 0"
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds a bigint FiskalPhoneID column with default 0 to Adresar, Operateri, VrstePlacanja and
    ''' Artikli, each guarded by a COLUMNS check.
    ''' </summary>
    Private Sub FiskalPhoneID(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim strSQL As String = ""
        Dim cmd As New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0
        Try
            ' All four ALTERs share one Try, so if one fails the tables after it in this order are
            ' left without the column until the next run.
            strSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Adresar' AND COLUMN_NAME = 'FiskalPhoneID') ALTER TABLE Adresar ADD FiskalPhoneID bigint NOT NULL DEFAULT 0"
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()
            strSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Operateri' AND COLUMN_NAME = 'FiskalPhoneID') ALTER TABLE Operateri ADD FiskalPhoneID bigint NOT NULL DEFAULT 0"
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()
            strSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'VrstePlacanja' AND COLUMN_NAME = 'FiskalPhoneID') ALTER TABLE VrstePlacanja ADD FiskalPhoneID bigint NOT NULL DEFAULT 0"
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()
            strSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli' AND COLUMN_NAME = 'FiskalPhoneID') ALTER TABLE Artikli ADD FiskalPhoneID bigint NOT NULL DEFAULT 0"
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Creates the FunkTipkeGrupe table if it is missing and adds its default constraints; no rows
    ''' are seeded.
    ''' </summary>
    Private Sub FunkTipkeGrupe(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim strSQL As String = ""
        Dim cmd As New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0
        Try
            ' The composite primary key on MT, Kasa and FunkGrupaID allows exactly one Funk value
            ' for each combination; a second insert with the same three values is rejected as a
            ' duplicate key.
            strSQL = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'FunkTipkeGrupe' ) " & _
" CREATE TABLE [dbo].[FunkTipkeGrupe]( " & _
"	[MT] [int] NOT NULL, " & _
"	[Kasa] [int] NOT NULL, " & _
"	[FunkGrupaID] [int] NOT NULL, " & _
"	[Funk] [nvarchar](100) NOT NULL, " & _
" CONSTRAINT [PK_FunkTipkeGrupe] PRIMARY KEY CLUSTERED " & _
" ( " & _
"	[MT] ASC, " & _
"	[Kasa] ASC, " & _
"	[FunkGrupaID] ASC )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] ) ON [PRIMARY]"
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()
            ' Defaults are 0 for the three key columns and '' for Funk. On a rerun the constraints
            ' already exist, so this raises an error that the empty Catch absorbs.
            strSQL = " ALTER TABLE [dbo].[FunkTipkeGrupe] ADD  CONSTRAINT [DF_FunkTipkeGrupe_MT]  DEFAULT ((0)) FOR [MT]; ALTER TABLE [dbo].[FunkTipkeGrupe] ADD  CONSTRAINT [DF_FunkTipkeGrupe_Kasa]  DEFAULT ((0)) FOR [Kasa]; ALTER TABLE [dbo].[FunkTipkeGrupe] ADD  CONSTRAINT [DF_FunkTipkeGrupe_FunkGrupaID]  DEFAULT ((0)) FOR [FunkGrupaID]; ALTER TABLE [dbo].[FunkTipkeGrupe] ADD  CONSTRAINT [DF_FunkTipkeGrupe_Funk]  DEFAULT ('') FOR [Funk]"
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

End Module
