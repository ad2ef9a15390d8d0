' Brings an existing SQL Server database up to a newer schema by running fixed sequences of DDL
' statements through one SqlCommand per routine, bound to the caller's connection. Most steps
' first look up the table or column in INFORMATION_SCHEMA, so rerunning a routine on an upgraded
' database changes nothing. Every failure is swallowed by an empty Catch, so the caller gets no
' signal that a step did not apply. How far one failure reaches depends on how each routine groups
' its Try blocks. The connection must already be open, because ExecuteNonQuery throws on a missing
' or closed connection, and that error is swallowed too.
Imports System.Data.SqlClient

Partial Module modUpdateBazeStaro

    ''' <summary>
    ''' Reshapes the stock archive table and rekeys it by year. The order is fixed: drop ID, add the
    ''' three quantity columns, drop the old key, add and backfill Godina, then add the new key that
    ''' starts with Godina.
    ''' </summary>
    Private Sub ZalihaArhiva(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim SQLCommand As String = ""
        Dim myCommand As New SqlClient.SqlCommand("", myConnection)
        ' A timeout of 0 means no limit, since ALTERs and the UPDATE on a large archive can run
        ' long.
        myCommand.CommandTimeout = 0

        ' If any unguarded step in this block fails, control jumps to the outer catch. Every later
        ' step is then skipped, including the new key.
        Try

            ' The existence check makes this a no-op once ID is gone, so reruns reach the later
            ' steps.
            SQLCommand = " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'ZalihaArhiva' AND COLUMN_NAME = 'ID') " & _
                " ALTER TABLE ZalihaArhiva DROP COLUMN ID "
            myCommand.CommandText = SQLCommand
            myCommand.ExecuteNonQuery()

            ' Adding a NOT NULL column with a default fills every existing row with 0, so the
            ' ALTER succeeds on a table that already has data.
            SQLCommand = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'ZalihaArhiva' AND COLUMN_NAME = 'PocetnaZaliha') " & _
                "ALTER TABLE ZalihaArhiva ADD PocetnaZaliha numeric(18,5) NOT NULL DEFAULT 0"
            myCommand.CommandText = SQLCommand
            myCommand.ExecuteNonQuery()

            SQLCommand = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'ZalihaArhiva' AND COLUMN_NAME = 'Ulazi') " & _
                "ALTER TABLE ZalihaArhiva ADD Ulazi numeric(18,5) NOT NULL DEFAULT 0"
            myCommand.CommandText = SQLCommand
            myCommand.ExecuteNonQuery()

            SQLCommand = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'ZalihaArhiva' AND COLUMN_NAME = 'Izlazi') " & _
                "ALTER TABLE ZalihaArhiva ADD Izlazi numeric(18,5) NOT NULL DEFAULT 0"
            myCommand.CommandText = SQLCommand
            myCommand.ExecuteNonQuery()

            Try
                ' The drop is gated on Godina being absent, not on the key existing, so it fires
                ' only on the run that is about to add Godina. If no constraint has this name, the
                ' inner catch swallows the error and the following steps still run.
                SQLCommand = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'ZalihaArhiva' AND COLUMN_NAME = 'Godina') " & _
                    " ALTER TABLE ZalihaArhiva DROP CONSTRAINT PK_ZalihaArhiva "
                myCommand.CommandText = SQLCommand
                myCommand.ExecuteNonQuery()
            Catch ex As Exception

            End Try

            ' The default is unnamed, so SQL Server gives the constraint a generated name. Every
            ' existing row starts at Godina 0 until the UPDATE below fills it.
            SQLCommand = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'ZalihaArhiva' AND COLUMN_NAME = 'Godina') " & _
                "ALTER TABLE ZalihaArhiva ADD Godina int NOT NULL DEFAULT 0 "
            myCommand.CommandText = SQLCommand
            myCommand.ExecuteNonQuery()

            ' Runs on every call, but it touches only rows still at 0. Those are the rows that got
            ' the column default when Godina was added. It comes before the new key, which
            ' Godina 0 on every row would make fail on duplicates.
            SQLCommand = "UPDATE ZalihaArhiva SET GODINA = DATEPART(year, Datum) where Godina=0"
            ' DATEPART keeps only the year, so a row whose Datum is in year N gets Godina N. A
            ' NULL Datum yields NULL, which the NOT NULL column rejects, and the whole UPDATE
            ' fails into the outer catch.
            myCommand.CommandText = SQLCommand
            myCommand.ExecuteNonQuery()

            Try
                ' The key allows one archive row per Godina, MT, Z and IDArtikla. On a rerun the
                ' name already exists, so the ADD fails and the inner catch ignores it. If two
                ' rows share all four values, the ADD also fails and the table is left without a
                ' primary key, with no error reported.
                SQLCommand = " ALTER TABLE ZalihaArhiva ADD  CONSTRAINT [PK_ZalihaArhiva] PRIMARY KEY CLUSTERED   " & _
                        "( " & _
                            " [Godina] ASC, " & _
                            " [MT] Asc, " & _
                            " [Z] Asc, " & _
                            " [IDArtikla] Asc " & _
                        " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] "
                myCommand.CommandText = SQLCommand
                myCommand.ExecuteNonQuery()

            Catch ex As Exception

            End Try

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds currency fields to the calculation header and line tables, creates a cost table keyed
    ''' under the header and links it by a foreign key. The four groups have separate Try blocks. A
    ''' failing column add skips only the rest of its own group, and the later groups still run.
    ''' </summary>
    Private Sub DeviznaKalkulacija(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim SQLCommand As String = ""
        Dim myCommand As New SqlClient.SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0

        Try
            ' Each default here is named explicitly, so its constraint name is fixed rather than
            ' generated as in ZalihaArhiva.
            SQLCommand = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'KalkulacijeG' AND COLUMN_NAME = 'Valuta') " & _
                "ALTER TABLE KalkulacijeG ADD Valuta nvarchar(3) NOT NULL CONSTRAINT [DF_KalkulacijeG_Valuta] DEFAULT ('')"
            myCommand.CommandText = SQLCommand
            myCommand.ExecuteNonQuery()

            SQLCommand = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'KalkulacijeG' AND COLUMN_NAME = 'Tecaj') " & _
                        "ALTER TABLE KalkulacijeG ADD Tecaj numeric(18,5) NOT NULL CONSTRAINT [DF_KalkulacijeG_Tecaj] DEFAULT (1)"
            myCommand.CommandText = SQLCommand
            myCommand.ExecuteNonQuery()

            SQLCommand = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'KalkulacijeG' AND COLUMN_NAME = 'IznosRn') " & _
                        "ALTER TABLE KalkulacijeG ADD IznosRn numeric(18,5) NOT NULL CONSTRAINT [DF_KalkulacijeG_IznosRn] DEFAULT (0)"
            myCommand.CommandText = SQLCommand
            myCommand.ExecuteNonQuery()

            SQLCommand = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'KalkulacijeG' AND COLUMN_NAME = 'IDPrimke') " & _
                        "ALTER TABLE KalkulacijeG ADD IDPrimke bigint NOT NULL CONSTRAINT [DF_KalkulacijeG_IDPrimke] DEFAULT (0)"
            myCommand.CommandText = SQLCommand
            myCommand.ExecuteNonQuery()

            SQLCommand = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'KalkulacijeG' AND COLUMN_NAME = 'VrijediDo') " & _
                        "ALTER TABLE KalkulacijeG ADD VrijediDo datetime NOT NULL CONSTRAINT [DF_KalkulacijeG_VrijediDo] DEFAULT (0)"
            myCommand.CommandText = SQLCommand
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        Try

            ' This column has two decimal places, while the other added columns have five, so
            ' values stored here are rounded to two places.
            SQLCommand = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'KalkulacijeS' AND COLUMN_NAME = 'FakturnaCijena_Valuta') " & _
                "ALTER TABLE KalkulacijeS ADD FakturnaCijena_Valuta numeric(18,2) NOT NULL CONSTRAINT [DF_KalkulacijeS_FakturnaCijena_Valuta] DEFAULT (0)"
            myCommand.CommandText = SQLCommand
            myCommand.ExecuteNonQuery()

            SQLCommand = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'KalkulacijeS' AND COLUMN_NAME = 'RbtOsnovni_Valuta') " & _
                        "ALTER TABLE KalkulacijeS ADD RbtOsnovni_Valuta numeric(18,5) NOT NULL CONSTRAINT [DF_KalkulacijeS_RbtOsnovni_Valuta] DEFAULT (0)"
            myCommand.CommandText = SQLCommand
            myCommand.ExecuteNonQuery()

            SQLCommand = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'KalkulacijeS' AND COLUMN_NAME = 'NC_Valuta') " & _
                        "ALTER TABLE KalkulacijeS ADD NC_Valuta numeric(18,5) NOT NULL CONSTRAINT [DF_KalkulacijeS_NC_Valuta] DEFAULT (0)"
            myCommand.CommandText = SQLCommand
            myCommand.ExecuteNonQuery()

            SQLCommand = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'KalkulacijeS' AND COLUMN_NAME = 'Carina_P') " & _
                        "ALTER TABLE KalkulacijeS ADD Carina_P numeric(18,5) NOT NULL CONSTRAINT [DF_KalkulacijeS_Carina_P] DEFAULT (0)"
            myCommand.CommandText = SQLCommand
            myCommand.ExecuteNonQuery()

            SQLCommand = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'KalkulacijeS' AND COLUMN_NAME = 'Carina_KN') " & _
                        "ALTER TABLE KalkulacijeS ADD Carina_KN numeric(18,5) NOT NULL CONSTRAINT [DF_KalkulacijeS_Carina_KN] DEFAULT (0)"
            myCommand.CommandText = SQLCommand
            myCommand.ExecuteNonQuery()

            SQLCommand = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'KalkulacijeS' AND COLUMN_NAME = 'Trosarina_P') " & _
                        "ALTER TABLE KalkulacijeS ADD Trosarina_P numeric(18,5) NOT NULL CONSTRAINT [DF_KalkulacijeS_Trosarina_P] DEFAULT (0)"
            myCommand.CommandText = SQLCommand
            myCommand.ExecuteNonQuery()

            SQLCommand = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'KalkulacijeS' AND COLUMN_NAME = 'Trosarina_KN') " & _
                        "ALTER TABLE KalkulacijeS ADD Trosarina_KN numeric(18,5) NOT NULL CONSTRAINT [DF_KalkulacijeS_Trosarina_KN] DEFAULT (0)"
            myCommand.CommandText = SQLCommand
            myCommand.ExecuteNonQuery()

            SQLCommand = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'KalkulacijeS' AND COLUMN_NAME = 'ZavisniTrosak') " & _
                        "ALTER TABLE KalkulacijeS ADD ZavisniTrosak numeric(18,5) NOT NULL CONSTRAINT [DF_KalkulacijeS_ZavisniTrosak] DEFAULT (0)"
            myCommand.CommandText = SQLCommand
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' The table is created only if absent; an existing KalkulacijeT keeps its columns
            ' unchanged. The key (ID, RB) lets many rows share one ID as long as their RB values
            ' differ. The amount and name columns are nullable. Their defaults apply only when an
            ' INSERT omits the column, and an explicit NULL is stored as NULL.
            SQLCommand = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'KalkulacijeT' ) " & _
                        "CREATE TABLE [dbo].[KalkulacijeT](" & _
                        "[ID] [bigint] NOT NULL CONSTRAINT [DF_KalkulacijeT_ID]  DEFAULT ((0)), " & _
                        "[RB] [int] NOT NULL CONSTRAINT [DF_KalkulacijeT_RB]  DEFAULT ((0)), " & _
                        "[NazivTroska] [nvarchar](100) NULL CONSTRAINT [DF_KalkulacijeT_NazivTroska]  DEFAULT (''), " & _
                        "[IznosValuta] [decimal](18, 5) NULL CONSTRAINT [DF_KalkulacijeT_IznosValuta]  DEFAULT ((0)), " & _
                        "[IznosKn] [decimal](18, 5) NULL CONSTRAINT [DF_KalkulacijeT_IznosKn]  DEFAULT ((0)), " & _
                            "CONSTRAINT [PK_KalkulacijeT] PRIMARY KEY CLUSTERED  " & _
                            "( " & _
                                "[ID] ASC, " & _
                                "[RB] Asc " & _
                            ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                        ") ON [PRIMARY] "
            myCommand.CommandText = SQLCommand
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' There is no existence check, so on every rerun this fails on the duplicate name and
            ' the catch ignores it. WITH CHECK validates existing rows, so any KalkulacijeT.ID
            ' without a matching KalkulacijeG.ID makes the add fail. It also needs KalkulacijeG.ID
            ' to carry a primary key or unique constraint.
            SQLCommand = "ALTER TABLE KalkulacijeT WITH CHECK ADD CONSTRAINT FK_KalkulacijeT_KalkulacijeG FOREIGN KEY (ID) REFERENCES KalkulacijeG ([ID])"
            myCommand.CommandText = SQLCommand
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' This runs even when the add above failed, so on reruns it re-enables an existing FK
            ' of this name. Without WITH CHECK, enabling does not revalidate rows already in the
            ' table.
            SQLCommand = "ALTER TABLE KalkulacijeT CHECK CONSTRAINT FK_KalkulacijeT_KalkulacijeG "
            myCommand.CommandText = SQLCommand
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Unlike the other two routines, this one is Public. It only creates two tables if they are
    ''' missing and alters no columns, so a table that already exists with a different shape is left
    ''' as it is. Each CREATE has its own Try, so one failing does not stop the other.
    ''' </summary>
    Public Sub Loyality(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim SQLCommand As String = ""
        Dim myCommand As New SqlClient.SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0

        Try
            ' One row is allowed per MT, LoyalityKartica and IDArtikla. New rows default to Cjenik
            ' 1, Popust 0, BrojCjenika 2 and IznosPopusta 0. There is no foreign key to
            ' LoyalityCard, so the order of the two CREATEs does not matter.
            SQLCommand = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'CjenikLoyality' ) " & _
                        "CREATE TABLE [dbo].[CjenikLoyality](" & _
                        " [MT] [int] NOT NULL," & _
                        " [LoyalityKartica] [nvarchar](100) NOT NULL," & _
                        " [IDArtikla] [bigint] NOT NULL," & _
                        " [Cjenik] [bit] NOT NULL CONSTRAINT [DF_CjenikLoyality_Cjenik]  DEFAULT ((1))," & _
                        " [Popust] [bit] NOT NULL CONSTRAINT [DF_CjenikLoyality_Popust]  DEFAULT ((0))," & _
                        " [BrojCjenika] [int] NOT NULL CONSTRAINT [DF_CjenikLoyality_BrojCjenika]  DEFAULT ((2))," & _
                        " [IznosPopusta] [numeric](18, 2) NOT NULL CONSTRAINT [DF_CjenikLoyality_IznosPopusta]  DEFAULT ((0))," & _
                        " CONSTRAINT [PK_CjenikLoyality_1] PRIMARY KEY CLUSTERED ( [MT] ASC, [LoyalityKartica] ASC, [IDArtikla] ASC ) WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                        ") ON [PRIMARY]"
            myCommand.CommandText = SQLCommand
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' Kartica alone is the key, so each card value appears once. Every other column is NOT
            ' NULL with a default: text columns default to empty, numbers to 0, Aktivan to 1, and
            ' the datetime columns to the base date that 0 converts to.
            SQLCommand = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'LoyalityCard' ) CREATE TABLE [dbo].[LoyalityCard](" & _
                "[Kartica] [nvarchar](100) NOT NULL, " & _
                "[NazivKorisnika] [nvarchar](100) NOT NULL CONSTRAINT [DF_LoyalityCard_NazivKorisnika]  DEFAULT (''), " & _
                "[PTT] [int] NOT NULL CONSTRAINT [DF_LoyalityCard_PTT]  DEFAULT ((0))," & _
                "[Grad] [nvarchar](50) NOT NULL CONSTRAINT [DF_LoyalityCard_Grad]  DEFAULT (''), " & _
                "[AdresaKorisnika] [nvarchar](100) NOT NULL CONSTRAINT [DF_LoyalityCard_AdresaKorisnika]  DEFAULT (''), " & _
                "[EmailKorisnika] [nvarchar](100) NOT NULL CONSTRAINT [DF_LoyalityCard_EmailKorisnika]  DEFAULT (''), " & _
                "[OIBKorisnika] [nvarchar](100) NOT NULL CONSTRAINT [DF_LoyalityCard_OIBKorisnika]  DEFAULT (''), " & _
                "[KorisnikOd] [datetime] NOT NULL CONSTRAINT [DF_LoyalityCard_KorisnikOd]  DEFAULT ((0)), " & _
                "[VrijediDo] [datetime] NOT NULL CONSTRAINT [DF_LoyalityCard_VrijediDo]  DEFAULT ((0)), " & _
                "[Aktivan] [bit] NOT NULL CONSTRAINT [DF_LoyalityCard_Aktivan]  DEFAULT ((1)), " & _
                "[RazlogNeaktivnosti] [nvarchar](255) NOT NULL CONSTRAINT [DF_LoyalityCard_RazlogNeaktivnosti]  DEFAULT (''), " & _
                "[Napomena] [nvarchar](255) NOT NULL CONSTRAINT [DF_LoyalityCard_Napomena]  DEFAULT (''), " & _
                "[UserOrg] [nvarchar](255) NOT NULL CONSTRAINT [DF_LoyalityCard_UserOrg]  DEFAULT (''), " & _
                "[DatumOrg] [datetime] NOT NULL CONSTRAINT [DF_LoyalityCard_DatumOrg]  DEFAULT ((0)), " & _
                "[UserLast] [nvarchar](255) NOT NULL CONSTRAINT [DF_LoyalityCard_UserLast]  DEFAULT (''), " & _
                "[DatumLast] [datetime] NOT NULL CONSTRAINT [DF_LoyalityCard_DatumLast]  DEFAULT ((0)), " & _
                "CONSTRAINT [PK_LoyalityCard] PRIMARY KEY CLUSTERED " & _
                "(" & _
                    "[Kartica] ASC " & _
                ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                ") ON [PRIMARY]"
            myCommand.CommandText = SQLCommand
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub

End Module
