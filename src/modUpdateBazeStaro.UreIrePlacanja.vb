' Brings a database up to the schema for the UreIre and Placanja tables. When UreIre is missing,
' it is created and filled once from existing MprGlava invoice headers, their MprStavke line
' amounts and their MPRPorezi tax totals. When UreIre already exists, only the VrstaDokumenta and
' Poslano columns are added if they are absent. Placanja is then created if it is missing. Each
' stage swallows its own exceptions, so a failure in one stage does not stop the next.
Imports System.Data.SqlClient

Partial Module modUpdateBazeStaro

    ''' <summary>
    ''' The reused command runs on myConnection, while the SelectResult lookups below are passed
    ''' Nothing instead of this connection.
    ''' </summary>
    Public Sub UreIre_i_Placanja(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)

        Dim myCMD As SqlClient.SqlCommand
        Dim myReader As SqlClient.SqlDataReader
        Dim SQLstring As String = ""
        Dim myTable As New DataTable("mTable")

        myCMD = New SqlClient.SqlCommand("", myConnection)
        ' A timeout of zero lets the command wait without limit, so a long backfill is not cut
        ' off.
        myCMD.CommandTimeout = 0

        Dim PDV As Decimal
        Dim rs, rsPDV, rsUreIre As DataTable
        Dim i As Integer

        Try

            ' The ELSE branch returns one row when UreIre already exists, while creating the table
            ' returns none; the row count below relies on this difference.
            SQLstring = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'UreIre' ) CREATE TABLE [dbo].[UreIre]( [MT] [int] NOT NULL,[Godina] [int] NOT NULL,[Ura] [bit] NOT NULL CONSTRAINT [DF__UreIre__Ura__1DE57479]  DEFAULT ((0)),[Broj] [bigint] NOT NULL,[Partner] [bigint] NOT NULL CONSTRAINT [DF_UreIre_Partner]  DEFAULT ((0)),[Datum] [datetime] NOT NULL CONSTRAINT [DF_UreIre_Datum]  DEFAULT ((0)),[Dospijece] [datetime] NOT NULL CONSTRAINT [DF_UreIre_Dospijece]  DEFAULT ((0)),[Opis] [nvarchar](255) NOT NULL CONSTRAINT [DF_UreIre_Opis]  DEFAULT (''),[PDV] [decimal](18, 2) NOT NULL CONSTRAINT [DF__UreIre__PDV__1ED998B2]  DEFAULT ((0)),[Iznos] [decimal](18, 2) NOT NULL CONSTRAINT [DF__UreIre__Iznos__1FCDBCEB]  DEFAULT ((0)),[Placeno] [decimal](18, 2) NOT NULL CONSTRAINT [DF__UreIre__Placeno__20C1E124]  DEFAULT ((0)),[ZiroRn] [nvarchar](50) NOT NULL CONSTRAINT [DF_UreIre_ZiroRn]  DEFAULT (''),[PNB1] [nvarchar](2) NOT NULL,[PNB2] [nvarchar](50) NOT NULL CONSTRAINT [DF_UreIre_PNB2]  DEFAULT (''),[BrRacuna] [nvarchar](50) NOT NULL CONSTRAINT [DF_UreIre_BrRacuna]  DEFAULT (''),[VrstaDokumenta] [int] NOT NULL DEFAULT ((4)),[Poslano] [bit] NOT NULL DEFAULT ((0)),CONSTRAINT [PK_UreIre] PRIMARY KEY CLUSTERED ([MT] ASC,[Godina] ASC,[Ura] ASC,[Broj] Asc) WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY] ELSE SELECT 'POSTOJI' AS COL "
            myCMD.CommandText = SQLstring
            myReader = myCMD.ExecuteReader()
            myTable.Load(myReader)
            myReader = Nothing


            ' Zero rows means the table was just created, so the backfill runs only on first
            ' creation.
            If myTable.Rows.Count = 0 Then ' Provjerava da li je moguće izvršiti insert-e

                PDV = 0.0
                ' Grouping by header sums the line amounts into Izn for each invoice, and headers
                ' with BrojFakture 0 are left out; for example, lines of 10.00 and 5.50 give an
                ' Izn of 15.50.
                rs = modSmartOffice.SelectResult(" Select MPRGlava.ID,Godina,MT,DatumFakture,BrojFakture as Broj,Kupac,sum(Iznos) as Izn,  MPRGlava.Napomena, MPRGlava.BrRacuna from MprGlava  inner join MprStavke on MprGlava.ID=MprStavke.ID   where BrojFakture <> 0  Group by MPRGlava.ID,Godina,MT,BrojFakture,DatumFakture,Kupac,MPRGlava.Napomena,MPRGlava.BrRacuna ", Nothing, True)
                For i = 0 To rs.Rows.Count - 1

                    rsPDV = modSmartOffice.SelectResult(" Select Sum(IznosPoreza) as PDV from MPRPorezi where ID=" & rs.Rows(i).Item("ID"), Nothing, True)
                    ' SUM over no MPRPorezi rows yields NULL, so an invoice without tax rows is
                    ' stored with PDV 0.
                    If IsDBNull(rsPDV.Rows(0).Item("PDV")) Then
                        PDV = 0.0
                    Else
                        PDV = rsPDV.Rows(0).Item("PDV")
                    End If
                    rsUreIre = modSmartOffice.SelectResult("Select * from UreIre where Ura=0 and mt=" & rs.Rows(i).Item("MT") & " and godina=" & rs.Rows(i).Item("Godina") & " and Broj = " & rs.Rows(i).Item("Broj"), Nothing, True)

                    ' Inserting only when no Ura=0 row with the same MT, Godina and Broj exists
                    ' avoids a primary key violation when two headers share those values.
                    If rsUreIre.Rows.Count = 0 Then
                        myCMD.CommandText = "INSERT INTO UreIre (MT,Ura,Godina,Broj,Partner,Datum,Dospijece,Opis,PDV,Iznos,Placeno,PNB1,BrRacuna) " & _
                  "VALUES (@MT,0,@Godina,@Broj,@Partner,@Datum,@Dospijece,@Opis,@PDV,@Iznos,0,'',@BrRacuna)"
                        ' The command is reused for every row, so its parameters must be cleared
                        ' first, or AddWithValue would add a second @MT.
                        myCMD.Parameters.Clear()
                        myCMD.Parameters.AddWithValue("@MT", rs.Rows(i).Item("MT"))
                        myCMD.Parameters.AddWithValue("@Godina", rs.Rows(i).Item("Godina"))
                        myCMD.Parameters.AddWithValue("@Broj", rs.Rows(i).Item("Broj"))
                        myCMD.Parameters.AddWithValue("@Partner", rs.Rows(i).Item("Kupac"))
                        myCMD.Parameters.AddWithValue("@Datum", Format(rs.Rows(i).Item("DatumFakture"), "yyyy-MM-dd"))
                        ' The due date is set equal to the invoice date; Placeno starts at 0, and
                        ' PNB1 gets an empty string because that column has no default.
                        myCMD.Parameters.AddWithValue("@Dospijece", Format(rs.Rows(i).Item("DatumFakture"), "yyyy-MM-dd"))
                        ' ToString turns a DBNull note into an empty string, which satisfies the
                        ' NOT NULL Opis column.
                        myCMD.Parameters.AddWithValue("@Opis", rs.Rows(i).Item("Napomena").ToString())
                        myCMD.Parameters.AddWithValue("@PDV", PDV)
                        myCMD.Parameters.AddWithValue("@Iznos", rs.Rows(i).Item("Izn"))
                        myCMD.Parameters.AddWithValue("@BrRacuna", rs.Rows(i).Item("BrRacuna").ToString())
                        myCMD.ExecuteNonQuery()
                        myCMD.Parameters.Clear()
                    End If
                Next


            Else

                ' Adding the column with a default fills existing rows with 4, and the next
                ' statement fills them with 0 for Poslano, giving an older table the same shape as
                ' a freshly created one.
                SQLstring = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'UreIre' AND COLUMN_NAME = 'VrstaDokumenta') ALTER TABLE UreIre ADD VrstaDokumenta int NOT NULL DEFAULT ((4)) "
                myCMD.CommandText = SQLstring
                myCMD.ExecuteNonQuery()

                SQLstring = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'UreIre' AND COLUMN_NAME = 'Poslano') ALTER TABLE UreIre ADD Poslano bit NOT NULL DEFAULT ((0)) "
                myCMD.CommandText = SQLstring
                myCMD.ExecuteNonQuery()

            End If

        Catch ex As Exception

        End Try

        ' This stage has its own Try, so Placanja is still created when the UreIre stage fails.
        Try

            SQLstring = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'Placanja' ) CREATE TABLE Placanja(MT int NOT NULL,Godina int NOT NULL,Ura bit NOT NULL CONSTRAINT [DF__Placanja__Ura__38996AB5]  DEFAULT ((0)),Broj int NOT NULL,RB int NOT NULL,Datum datetime NOT NULL CONSTRAINT [DF_Placanja_Datum]  DEFAULT ((0)),Iznos decimal(18, 2) NOT NULL CONSTRAINT [DF_Placanja_Iznos]  DEFAULT ((0)),Napomena nvarchar(255) NOT NULL CONSTRAINT [DF_Placanja_Napomena]  DEFAULT (''),CONSTRAINT [PK_Placanja] PRIMARY KEY CLUSTERED (MT ASC,Godina ASC,Ura ASC,Broj ASC,RB Asc) WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
            myCMD.CommandText = SQLstring
            myCMD.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

End Module
