' Adds indexes and multi-column statistics to existing SQL Server tables to speed up queries over
' documents, lines, articles and stock. Each public Sub builds one SqlCommand on the caller's
' connection and runs a fixed sequence of DDL statements through it, changing only CommandText
' between steps. Each statement sits in its own Try with an empty Catch, so a statement that
' fails, for instance because the object already exists, is skipped silently and the rest still
' run. Running any Sub again therefore leaves the database as it was. The caller must pass a
' connection that is already open, since none of these Subs opens it.
Imports System.Data.SqlClient

Partial Module modUpdateBazeStaro
    ''' <summary>
    ''' Adds a lookup index on Artikli and an index on MPRPlacanja. If the connection is left as
    ''' Nothing, ExecuteNonQuery throws InvalidOperationException, the empty Catch absorbs it, and
    ''' the Sub returns having done nothing.
    ''' </summary>
    Public Sub Tuning_RacuniIZStepa(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim KolekcijaComand As SqlClient.SqlCommand
        Dim cmdText As String = ""
        ' One command object is shared by every step below, and each step overwrites its
        ' CommandText before executing.
        KolekcijaComand = New SqlClient.SqlCommand("", myConnection)
        ' A timeout of 0 removes the ADO.NET time limit, so building an index on a large table
        ' blocks the caller for as long as it takes.
        KolekcijaComand.CommandTimeout = 0

        'nove dadene statistike
        '-- Missing Index Details from Query.sql
        Try
            ' Keys on VanjskiID and carries ID at the leaf, so a search by VanjskiID that only
            ' needs ID is answered from this index alone. DROP_EXISTING = OFF makes the statement
            ' fail when the name already exists.
            cmdText = "CREATE NONCLUSTERED INDEX [_dta_index_Artikli_8_1365579903__K44_1_9987] ON [dbo].[Artikli] ( 	[VanjskiID] ASC ) INCLUDE ( [ID]) WITH (SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF) ON [PRIMARY]"
            KolekcijaComand.CommandText = cmdText
            ' Any SQL error, such as a duplicate name or a missing column, is swallowed by the
            ' Catch, and control moves on to the next block.
            KolekcijaComand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        '-- Missing Index Details from Query.sql
        Try
            ' Keys on ID alone with no INCLUDE list. ONLINE = OFF means the table is locked for
            ' the whole build.
            cmdText = "CREATE NONCLUSTERED INDEX [_dta_index_MPRPlacanja_8_1618104805__K1_8066]" &
                      " ON [dbo].[MPRPlacanja]  ( " &
                      "	[ID] ASC " &
                      ")WITH (SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF) ON [PRIMARY] "
            KolekcijaComand.CommandText = cmdText
            KolekcijaComand.ExecuteNonQuery()
        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Tunes the return tables PovratG and PovratS, plus MPRGlava and Zaliha. It mixes new indexes
    ''' with standalone statistics objects, and each block succeeds or fails independently of the
    ''' others.
    ''' </summary>
    Public Sub Tuning_PovratUSTEP(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        'PovratU STEP
        Dim KolekcijaComand As SqlClient.SqlCommand
        Dim cmdText As String = ""
        KolekcijaComand = New SqlClient.SqlCommand("", myConnection)
        KolekcijaComand.CommandTimeout = 0

        'nove dadene statistike
        '-- Missing Index Details from Query.sql
        Try
            ' Filters on LorrarenStatus can use this index to return matching IDs without reading
            ' the MPRGlava rows themselves.
            cmdText = "CREATE NONCLUSTERED INDEX [_dta_index_MPRGlava_8_117575457__K31_1]" &
                      " ON [dbo].[MPRGlava] ( 	[LorrarenStatus] ASC )" &
                      " INCLUDE ( [ID]) WITH (SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF) ON [PRIMARY] "
            KolekcijaComand.CommandText = cmdText
            KolekcijaComand.ExecuteNonQuery()
        Catch ex As Exception
        End Try


        '-- Statistics Details 
        Try
            ' With multi-column statistics, SQL Server builds a histogram only on the first column
            ' and keeps densities for each leading prefix. The column order here therefore decides
            ' which combinations the optimizer can estimate.
            cmdText = "CREATE STATISTICS [_dta_stat_1893581784_1_6_2_24] ON [dbo].[PovratG]([ID], [PartnerID], [MT], [LorrarenStatus])"
            KolekcijaComand.CommandText = cmdText
            KolekcijaComand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        '-- Statistics Details 
        Try
            ' Starts with LorrarenStatus and VrstaSkladista, unlike the other PovratG statistics,
            ' which start with ID. This gives the optimizer a histogram on LorrarenStatus.
            cmdText = "CREATE STATISTICS [_dta_stat_1893581784_24_10_1_6_2_5_4] ON [dbo].[PovratG]([LorrarenStatus], [VrstaSkladista], [ID], [PartnerID], [MT], [Datum], [BrojPovrata])"
            KolekcijaComand.CommandText = cmdText
            KolekcijaComand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        '-- Statistics Details 
        Try
            cmdText = "CREATE STATISTICS [_dta_stat_1893581784_1_24_10_5] ON [dbo].[PovratG]([ID], [LorrarenStatus], [VrstaSkladista], [Datum])"
            KolekcijaComand.CommandText = cmdText
            KolekcijaComand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        '-- Statistics Details 
        Try
            cmdText = "CREATE STATISTICS [_dta_stat_1893581784_1_5_4_24_10] ON [dbo].[PovratG]([ID], [Datum], [BrojPovrata], [LorrarenStatus], [VrstaSkladista])"
            KolekcijaComand.CommandText = cmdText
            KolekcijaComand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        '-- Missing Index Details from Query.sql
        Try
            ' The compound key (IDGlave, IDArtikla) serves line lookups per header and article.
            ' Kolicina and NC are included so that those values come straight from the index.
            cmdText = "CREATE NONCLUSTERED INDEX [_dta_index_PovratS_8_1250103494__K1_K3_7_8]" &
                      " ON [dbo].[PovratS] ( " &
                      "	[IDGlave] ASC, " &
                      "	[IDArtikla] ASC ) " &
                      "INCLUDE ( [Kolicina], [NC]) WITH (SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF) ON [PRIMARY] "
            KolekcijaComand.CommandText = cmdText
            KolekcijaComand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        '-- Statistics Details 
        Try
            cmdText = "CREATE STATISTICS [_dta_stat_1250103494_7_1] ON [dbo].[PovratS]([Kolicina], [IDGlave])"
            KolekcijaComand.CommandText = cmdText
            KolekcijaComand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        '-- Statistics Details 
        Try
            cmdText = "CREATE STATISTICS [_dta_stat_1250103494_3_1] ON [dbo].[PovratS]([IDArtikla], [IDGlave])"
            KolekcijaComand.CommandText = cmdText
            KolekcijaComand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        '-- Missing Index Details from Query.sql
        Try
            ' Shares its leading column IDGlave with the index above, but adds KolicinaNesukladno
            ' as a key and covers the tax and price columns. Queries needing those columns per
            ' header can then skip the base table.
            cmdText = "CREATE NONCLUSTERED INDEX [_dta_index_PovratS_8_1250103494__K1_K21_3_7_8_14_15_16_18]" &
                      " ON [dbo].[PovratS]  ( " &
                      "	[IDGlave] ASC, " &
                      "	[KolicinaNesukladno] ASC ) " &
                      "INCLUDE ( [IDArtikla], [Kolicina], [NC], [PDVID], [PDVStopa], [PDVIznos], [MPC]) WITH (SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF) ON [PRIMARY] "
            KolekcijaComand.CommandText = cmdText
            KolekcijaComand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        '-- Statistics Details 
        Try
            ' This block and the two after it target Zaliha rather than the return tables, and
            ' each one is skipped silently if the table or a column is absent.
            cmdText = "CREATE STATISTICS [_dta_stat_722101613_7] ON [dbo].[Zaliha]([PDVID])"
            KolekcijaComand.CommandText = cmdText
            KolekcijaComand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        '-- Statistics Details 
        Try
            cmdText = "CREATE STATISTICS [_dta_stat_722101613_4_5_1_3] ON [dbo].[Zaliha]([Zaliha], [NC], [MT], [IDArtikla])"
            KolekcijaComand.CommandText = cmdText
            KolekcijaComand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        '-- Statistics Details 
        Try
            cmdText = "CREATE STATISTICS [_dta_stat_722101613_3_1_4] ON [dbo].[Zaliha]([IDArtikla], [MT], [Zaliha])"
            KolekcijaComand.CommandText = cmdText
            KolekcijaComand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Tunes MPRGlava with statistics over several column orders, then gives MPRPorezi a clustered
    ''' index and matching statistics.
    ''' </summary>
    Public Sub Tuning_RacuniUSTEP(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        'Racuni USTEP
        Dim KolekcijaComand As SqlClient.SqlCommand
        Dim cmdText As String = ""
        KolekcijaComand = New SqlClient.SqlCommand("", myConnection)
        KolekcijaComand.CommandTimeout = 0

        '-- Statistics Details 
        Try
            cmdText = "CREATE STATISTICS [_dta_stat_117575457_3_1_31_4] ON [dbo].[MPRGlava]([MT], [ID], [LorrarenStatus], [Kasa])"
            KolekcijaComand.CommandText = cmdText
            KolekcijaComand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        '-- Statistics Details 
        Try
            cmdText = "CREATE STATISTICS [_dta_stat_117575457_29] ON [dbo].[MPRGlava]([Dostava])"
            KolekcijaComand.CommandText = cmdText
            KolekcijaComand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        '-- Statistics Details 
        Try
            cmdText = "CREATE STATISTICS [_dta_stat_117575457_31_3] ON [dbo].[MPRGlava]([LorrarenStatus], [MT])"
            KolekcijaComand.CommandText = cmdText
            KolekcijaComand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        '-- Statistics Details 
        Try
            ' Prefix densities come out as MT, then (MT, Kasa), then (MT, Kasa, LorrarenStatus).
            ' This differs from the (LorrarenStatus, MT) object above, whose histogram is on
            ' LorrarenStatus.
            cmdText = "CREATE STATISTICS [_dta_stat_117575457_3_4_31] ON [dbo].[MPRGlava]([MT], [Kasa], [LorrarenStatus])"
            KolekcijaComand.CommandText = cmdText
            KolekcijaComand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        '-- Statistics Details 
        Try
            cmdText = "CREATE STATISTICS [_dta_stat_117575457_12_11_31_3_4_1] ON [dbo].[MPRGlava]([BrojR1], [Kupac], [LorrarenStatus], [MT], [Kasa], [ID])"
            KolekcijaComand.CommandText = cmdText
            KolekcijaComand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        '-- Statistics Details 
        Try
            cmdText = "CREATE STATISTICS [_dta_stat_117575457_1_12_3_4_31] ON [dbo].[MPRGlava]([ID], [BrojR1], [MT], [Kasa], [LorrarenStatus])"
            KolekcijaComand.CommandText = cmdText
            KolekcijaComand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        '-- Statistics Details 
        Try
            cmdText = "CREATE STATISTICS [_dta_stat_117575457_1_12_11_31_3] ON [dbo].[MPRGlava]([ID], [BrojR1], [Kupac], [LorrarenStatus], [MT])"
            KolekcijaComand.CommandText = cmdText
            KolekcijaComand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        '-- Statistics Details 
        Try
            ' Differs from the next statistics object only by including LorrarenStatus as the
            ' fourth column, so both prefix chains exist side by side.
            cmdText = "CREATE STATISTICS [_dta_stat_117575457_1_3_4_31_2_5_6_7] ON [dbo].[MPRGlava]([ID], [MT], [Kasa], [LorrarenStatus], [Godina], [Z], [BrRacuna], [Datum])"
            KolekcijaComand.CommandText = cmdText
            KolekcijaComand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        '-- Statistics Details 
        Try
            cmdText = "CREATE STATISTICS [_dta_stat_117575457_1_3_4_2_5_6_7] ON [dbo].[MPRGlava]([ID], [MT], [Kasa], [Godina], [Z], [BrRacuna], [Datum])"
            KolekcijaComand.CommandText = cmdText
            KolekcijaComand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        '-- Missing Index Details from Query.sql
        Try
            ' A table can hold only one clustered index. If MPRPorezi already has one, for example
            ' from a clustered primary key, this statement fails silently and the table keeps its
            ' current row order.
            cmdText = "CREATE CLUSTERED INDEX [_dta_index_MPRPorezi_c_8_1602104748__K1_K2]" &
                      " ON [dbo].[MPRPorezi] ( 	[ID] ASC, 	[BrStavke] ASC )WITH " &
                      "(SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF) ON [PRIMARY] "
            KolekcijaComand.CommandText = cmdText
            KolekcijaComand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        '-- Statistics Details 
        Try
            ' Reverses the column order of the clustered key, which gives a histogram on BrStavke
            ' instead of ID.
            cmdText = "CREATE STATISTICS [_dta_stat_1602104748_2_1] ON [dbo].[MPRPorezi]([BrStavke], [ID])"
            KolekcijaComand.CommandText = cmdText
            KolekcijaComand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Enforces one RacuniG row per (Godina, MT, Kasa, Z, BrRacuna) combination by means of a
    ''' unique index. Like the other Subs, it ignores every error.
    ''' </summary>
    Public Sub RacuniG_Index(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim KolekcijaComand As SqlClient.SqlCommand
        Dim cmdText As String = ""
        KolekcijaComand = New SqlClient.SqlCommand("", myConnection)
        KolekcijaComand.CommandTimeout = 0

        Try
            ' If existing rows already repeat a key combination, the build fails and uniqueness
            ' stays unenforced. Once the index exists, IGNORE_DUP_KEY = OFF makes any insert or
            ' update that repeats a combination raise an error instead of being dropped.
            cmdText = " CREATE UNIQUE NONCLUSTERED INDEX [IX_RacuniG] ON [dbo].[RacuniG] " &
                       " ( " &
                       " 	[Godina] ASC, " &
                       " 	[MT] ASC, " &
                       " 	[Kasa] ASC, " &
                       " 	[Z] ASC, " &
                       " 	[BrRacuna] ASC " &
                       " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]"
            KolekcijaComand.CommandText = cmdText
            ' The Catch below has no body, so the caller cannot tell whether the unique index now
            ' exists.
            KolekcijaComand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub

End Module
