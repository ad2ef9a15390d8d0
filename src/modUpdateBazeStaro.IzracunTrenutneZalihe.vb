' Creates a fixed set of SQL Server column statistics and two nonclustered indexes on the
' InventuraS, KalkulacijeG, MedjusklG, MPRGlava, PrimkeG, ZapisnikG and ZapisnikS tables to help
' the query optimizer. One SqlCommand is reused and only its CommandText is swapped between
' statements. Each statement runs inside its own Try with an empty Catch, so one failed step never
' stops the rest. Steps are independent and can run in any order. Nothing is returned, so the
' caller cannot tell which objects were created and which were skipped.
Imports System.Data.SqlClient

Partial Module modUpdateBazeStaro


    ''' <summary>
    ''' Takes a connection that should already be open, because the method never opens or closes it.
    ''' If the argument is omitted, the command has no connection: each ExecuteNonQuery then throws,
    ''' the empty Catch swallows it, and the call ends having created nothing. Because every step is
    ''' swallowed on failure, calling the method again on a database that already has these objects
    ''' is harmless, since each duplicate name simply errors and is skipped.
    ''' </summary>
    Public Sub Tuning_IzracunTrenutneZalihe(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        '-----------------------------------------------------------------------------------------------------------
        ' 27.07.2010 - Napravljene statistike
        '-----------------------------------------------------------------------------------------------------------
        Dim SQL_I As String = ""
        ' A single command object serves every statement below. Its Connection is fixed here, so
        ' all steps run on the same connection and inside whatever transaction state that
        ' connection is in.
        Dim SQLc As New SqlCommand("", myConnection)
        ' A value of 0 removes the client-side time limit, which defaults to 30 seconds. Building
        ' statistics or an index on a large table can take longer than that; without this line, a
        ' slow build would be cancelled, the error swallowed by the Catch, and the object silently
        ' left missing.
        SQLc.CommandTimeout = 0

        ' Every block follows the same pattern: set the text, execute it, and discard any
        ' exception. For example, on a second run the statistic below already exists, SQL Server
        ' raises an already-exists error, the Catch drops it, and execution continues with the
        ' next block.
        Try
            ' The column order in a statistics object matters. SQL Server builds its histogram
            ' only on the first column (NC here) and keeps only density information for the column
            ' combinations that start from the left. Changing the columns under a name that
            ' already exists in a database has no effect there, because the CREATE fails on the
            ' name and is skipped.
            SQL_I = " CREATE STATISTICS [_dta_stat_1031674723_6_13_3] ON [dbo].[InventuraS]([NC], [MPC], [IDArtikla])"
            SQLc.CommandText = SQL_I
            ' For DDL, ExecuteNonQuery returns -1 rather than a row count, so its return value is
            ' ignored throughout.
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' This covers the same table as the previous statistic but puts ID first, so it gives
            ' a histogram on ID rather than on NC.
            SQL_I = " CREATE STATISTICS [_dta_stat_1031674723_1_3_6_13] ON [dbo].[InventuraS]([ID], [IDArtikla], [NC], [MPC])"
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' The keys are ordered MT, Godina, Zakljuceno, ID, so the index can only be used for a
            ' seek when there is a predicate on MT; later keys narrow the search only after the
            ' earlier ones. The vbTab and space pieces are just whitespace inside the statement.
            ' DROP_EXISTING = OFF means an index that already has this name is not rebuilt: the
            ' statement fails and is skipped. ONLINE = OFF means the table is locked while the
            ' index is built, and ON [PRIMARY] places the index in the PRIMARY filegroup.
            SQL_I = " CREATE NONCLUSTERED INDEX [_dta_index_KalkulacijeG_23_967010526__K2_K3_K9_K1] ON [dbo].[KalkulacijeG] " & _
                    " ( " & _
                    " " & vbTab & "[MT] ASC, " & _
                    " " & vbTab & "[Godina] ASC, " & _
                    " " & vbTab & "[Zakljuceno] ASC, " & _
                    " " & vbTab & "[ID] ASC " & _
                    " )WITH (SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF) ON [PRIMARY] "
            SQLc.CommandText = SQL_I
            ' If this index already exists with different keys, this step leaves it unchanged,
            ' because the error is discarded. Changing the definition above therefore only reaches
            ' databases where no index of this name exists yet.
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        ' 09.Travanj 2011
        Try
            ' The blocks from here up to the MPRGlava section all target MedjusklG. They repeat
            ' largely the same columns in different orders, because each distinct leading column
            ' and left-hand prefix gives the optimizer different histogram and density
            ' information.
            SQL_I = " CREATE STATISTICS [_dta_stat_866102126_5_19_3_10_9_11_2] ON [dbo].[MedjusklG]([Godina], [DatumStorno], [Dopremno], [Storno], [Ulaz], [Zakljuceno], [Otpremno]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            SQL_I = " CREATE STATISTICS [_dta_stat_866102126_5_6_17_1_2_9] ON [dbo].[MedjusklG]([Godina], [RbMedjuskl], [DatumZaklj], [ID], [Otpremno], [Ulaz]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            SQL_I = " CREATE STATISTICS [_dta_stat_866102126_5_17_3_9_11_2] ON [dbo].[MedjusklG]([Godina], [DatumZaklj], [Dopremno], [Ulaz], [Zakljuceno], [Otpremno]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            SQL_I = " CREATE STATISTICS [_dta_stat_866102126_5_19_2_10_9_11_17] ON [dbo].[MedjusklG]([Godina], [DatumStorno], [Otpremno], [Storno], [Ulaz], [Zakljuceno], [DatumZaklj]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            SQL_I = " CREATE STATISTICS [_dta_stat_866102126_5_6_19_1_2_10_9] ON [dbo].[MedjusklG]([Godina], [RbMedjuskl], [DatumStorno], [ID], [Otpremno], [Storno], [Ulaz]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' This is the only MedjusklG statistic led by Ulaz, so it is the one that provides a
            ' histogram on that column.
            SQL_I = " CREATE STATISTICS [_dta_stat_866102126_9_5_11] ON [dbo].[MedjusklG]([Ulaz], [Godina], [Zakljuceno]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            SQL_I = " CREATE STATISTICS [_dta_stat_866102126_5_6_17_1_3_9] ON [dbo].[MedjusklG]([Godina], [RbMedjuskl], [DatumZaklj], [ID], [Dopremno], [Ulaz]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' With nine columns, this is the widest statistic in the routine. Only its leftmost
            ' column gets a histogram; the rest add density values for each longer prefix.
            SQL_I = " CREATE STATISTICS [_dta_stat_866102126_5_6_17_19_1_3_2_10_9] ON [dbo].[MedjusklG]([Godina], [RbMedjuskl], [DatumZaklj], [DatumStorno], [ID], [Dopremno], [Otpremno], [Storno], [Ulaz]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try


        Try
            SQL_I = " CREATE STATISTICS [_dta_stat_866102126_1_19_5_2_10_9_11] ON [dbo].[MedjusklG]([ID], [DatumStorno], [Godina], [Otpremno], [Storno], [Ulaz], [Zakljuceno]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            SQL_I = " CREATE STATISTICS [_dta_stat_866102126_1_19_5_3_10_9_11_2] ON [dbo].[MedjusklG]([ID], [DatumStorno], [Godina], [Dopremno], [Storno], [Ulaz], [Zakljuceno], [Otpremno]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try


        Try
            SQL_I = " CREATE STATISTICS [_dta_stat_866102126_1_17_5_2_9] ON [dbo].[MedjusklG]([ID], [DatumZaklj], [Godina], [Otpremno], [Ulaz]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            SQL_I = " CREATE STATISTICS [_dta_stat_866102126_1_17_5_3_9_11_2_10] ON [dbo].[MedjusklG]([ID], [DatumZaklj], [Godina], [Dopremno], [Ulaz], [Zakljuceno], [Otpremno], [Storno]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try


        Try
            ' Zakljuceno comes second here, after Godina, so the density information for the pair
            ' Godina plus Zakljuceno comes from this object and from the one that follows.
            SQL_I = " CREATE STATISTICS [_dta_stat_866102126_5_11_2_9_17_10_19_3] ON [dbo].[MedjusklG]([Godina], [Zakljuceno], [Otpremno], [Ulaz], [DatumZaklj], [Storno], [DatumStorno], [Dopremno]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            SQL_I = " CREATE STATISTICS [_dta_stat_866102126_5_11_9_17] ON [dbo].[MedjusklG]([Godina], [Zakljuceno], [Ulaz], [DatumZaklj]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            SQL_I = " CREATE STATISTICS [_dta_stat_866102126_3_5_11_2_9] ON [dbo].[MedjusklG]([Dopremno], [Godina], [Zakljuceno], [Otpremno], [Ulaz]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            SQL_I = " CREATE STATISTICS [_dta_stat_866102126_5_11_2_9_10_19_1_6] ON [dbo].[MedjusklG]([Godina], [Zakljuceno], [Otpremno], [Ulaz], [Storno], [DatumStorno], [ID], [RbMedjuskl]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try


        Try
            ' The blocks from here up to PrimkeG target MPRGlava. Most of them begin with Godina
            ' or ID, and one begins with MT.
            SQL_I = " CREATE STATISTICS [_dta_stat_2098106515_2_7_1_3_9_6] ON [dbo].[MPRGlava]([Godina], [Datum], [ID], [MT], [DatumRacuna], [BrRacuna]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            SQL_I = " CREATE STATISTICS [_dta_stat_2098106515_2_6_7_1_9] ON [dbo].[MPRGlava]([Godina], [BrRacuna], [Datum], [ID], [DatumRacuna]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' This two-column statistic is the only MPRGlava statistic led by MT, so it supplies
            ' the histogram on MT for that table.
            SQL_I = " CREATE STATISTICS [_dta_stat_2098106515_3_9] ON [dbo].[MPRGlava]([MT], [DatumRacuna]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            SQL_I = " CREATE STATISTICS [_dta_stat_2098106515_2_7_3] ON [dbo].[MPRGlava]([Godina], [Datum], [MT]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            SQL_I = " CREATE STATISTICS [_dta_stat_2098106515_1_7] ON [dbo].[MPRGlava]([ID], [Datum]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try



        Try
            SQL_I = " CREATE STATISTICS [_dta_stat_2098106515_1_2_3_9] ON [dbo].[MPRGlava]([ID], [Godina], [MT], [DatumRacuna]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            SQL_I = " CREATE STATISTICS [_dta_stat_2098106515_2_3_9_7] ON [dbo].[MPRGlava]([Godina], [MT], [DatumRacuna], [Datum]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            SQL_I = " CREATE STATISTICS [_dta_stat_2098106515_1_9_3] ON [dbo].[MPRGlava]([ID], [DatumRacuna], [MT]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' The blocks from here up to ZapisnikG target PrimkeG. The first pairs Godina with
            ' Zakljuceno, giving the density of that combination.
            SQL_I = " CREATE STATISTICS [_dta_stat_1733581214_3_10] ON [dbo].[PrimkeG]([Godina], [Zakljuceno]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            SQL_I = " CREATE STATISTICS [_dta_stat_1733581214_2_3_10_18_11_20] ON [dbo].[PrimkeG]([MT], [Godina], [Zakljuceno], [DatumZaklj], [Storno], [DatumStorno]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            SQL_I = " CREATE STATISTICS [_dta_stat_1733581214_3_4_18_20_1_11_10] ON [dbo].[PrimkeG]([Godina], [BrojPrimke], [DatumZaklj], [DatumStorno], [ID], [Storno], [Zakljuceno]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            SQL_I = " CREATE STATISTICS [_dta_stat_1733581214_4_20_1] ON [dbo].[PrimkeG]([BrojPrimke], [DatumStorno], [ID]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            SQL_I = " CREATE STATISTICS [_dta_stat_1733581214_4_18] ON [dbo].[PrimkeG]([BrojPrimke], [DatumZaklj]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            SQL_I = " CREATE STATISTICS [_dta_stat_1733581214_18_1_4_2_3] ON [dbo].[PrimkeG]([DatumZaklj], [ID], [BrojPrimke], [MT], [Godina]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' Statistics led by ID give a histogram on ID. The columns that follow it add density
            ' information for combinations that include those columns, not a new histogram.
            SQL_I = " CREATE STATISTICS [_dta_stat_1733581214_1_20] ON [dbo].[PrimkeG]([ID], [DatumStorno]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            SQL_I = " CREATE STATISTICS [_dta_stat_1733581214_1_18_2_3] ON [dbo].[PrimkeG]([ID], [DatumZaklj], [MT], [Godina]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            SQL_I = " CREATE STATISTICS [_dta_stat_1733581214_10_2] ON [dbo].[PrimkeG]([Zakljuceno], [MT]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            SQL_I = " CREATE STATISTICS [_dta_stat_1733581214_11_20_1_4] ON [dbo].[PrimkeG]([Storno], [DatumStorno], [ID], [BrojPrimke]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            SQL_I = " CREATE STATISTICS [_dta_stat_1733581214_11_2_3_10_1_18] ON [dbo].[PrimkeG]([Storno], [MT], [Godina], [Zakljuceno], [ID], [DatumZaklj]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try


        Try
            ' The blocks from here to the ZapisnikS section target ZapisnikG, including one
            ' nonclustered index further down.
            SQL_I = " CREATE STATISTICS [_dta_stat_807673925_3_4_18_1_9_2] ON [dbo].[ZapisnikG]([Godina], [BrojZapisnika], [DatumStorno], [ID], [Storno], [MT]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try


        Try
            SQL_I = " CREATE STATISTICS [_dta_stat_807673925_3_4_16_18_1_9_2] ON [dbo].[ZapisnikG]([Godina], [BrojZapisnika], [DatumZaklj], [DatumStorno], [ID], [Storno], [MT]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            SQL_I = " CREATE STATISTICS [_dta_stat_807673925_3_4_16_1_2] ON [dbo].[ZapisnikG]([Godina], [BrojZapisnika], [DatumZaklj], [ID], [MT]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try


        Try
            SQL_I = " CREATE STATISTICS [_dta_stat_807673925_3_8_2_16_9_18] ON [dbo].[ZapisnikG]([Godina], [Zakljuceno], [MT], [DatumZaklj], [Storno], [DatumStorno]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            SQL_I = " CREATE STATISTICS [_dta_stat_807673925_9_1_3_8_2] ON [dbo].[ZapisnikG]([Storno], [ID], [Godina], [Zakljuceno], [MT]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            SQL_I = " CREATE STATISTICS [_dta_stat_807673925_8_1] ON [dbo].[ZapisnikG]([Zakljuceno], [ID]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            SQL_I = " CREATE STATISTICS [_dta_stat_807673925_3_8_2_9] ON [dbo].[ZapisnikG]([Godina], [Zakljuceno], [MT], [Storno]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            SQL_I = " CREATE STATISTICS [_dta_stat_807673925_3_18_9_2_8] ON [dbo].[ZapisnikG]([Godina], [DatumStorno], [Storno], [MT], [Zakljuceno]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try


        Try
            SQL_I = " CREATE STATISTICS [_dta_stat_807673925_1_18_3_9_2_8] ON [dbo].[ZapisnikG]([ID], [DatumStorno], [Godina], [Storno], [MT], [Zakljuceno]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            SQL_I = " CREATE STATISTICS [_dta_stat_807673925_1_16_3_2_8_9_18] ON [dbo].[ZapisnikG]([ID], [DatumZaklj], [Godina], [MT], [Zakljuceno], [Storno], [DatumStorno]) "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' Six key columns define the seek order, starting with Godina. Storno and DatumStorno
            ' are listed under INCLUDE, so they are stored only at the leaf level and are not part
            ' of the key. A query that filters on the keys and reads those two columns can be
            ' answered from this index alone. The WITH options behave as described for the
            ' KalkulacijeG index: an existing index of this name is left unchanged and the error
            ' is discarded.
            SQL_I = " CREATE NONCLUSTERED INDEX [_dta_index_ZapisnikG_23_807673925__K3_K8_K2_K16_K1_K4_9_18] ON [dbo].[ZapisnikG] " & _
                    " ( " & _
                    " " & vbTab & "[Godina] ASC, " & _
                    " " & vbTab & "[Zakljuceno] ASC, " & _
                    " " & vbTab & "[MT] ASC, " & _
                    " " & vbTab & "[DatumZaklj] ASC, " & _
                    " " & vbTab & "[ID] ASC, " & _
                    " " & vbTab & "[BrojZapisnika] ASC " & _
                    " ) " & _
                    " INCLUDE ( [Storno],  [DatumStorno]) WITH (SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF) ON [PRIMARY] "
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' Creating the index above also gives SQL Server statistics led by Godina. This object
            ' covers the same eight columns but leads with ID, so it adds a histogram on ID
            ' instead of duplicating that one.
            SQL_I = " CREATE STATISTICS [_dta_stat_807673925_1_3_8_2_16_4_9_18] ON [dbo].[ZapisnikG]([ID], [Godina], [Zakljuceno], [MT], [DatumZaklj], [BrojZapisnika], [Storno], [DatumStorno])"
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try


        Try
            SQL_I = " CREATE STATISTICS [_dta_stat_807673925_3_16_2_8] ON [dbo].[ZapisnikG]([Godina], [DatumZaklj], [MT], [Zakljuceno])"
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            SQL_I = " CREATE STATISTICS [_dta_stat_807673925_2_1_3] ON [dbo].[ZapisnikG]([MT], [ID], [Godina])"
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            SQL_I = " CREATE STATISTICS [_dta_stat_807673925_1_3_8_2_9_18_4] ON [dbo].[ZapisnikG]([ID], [Godina], [Zakljuceno], [MT], [Storno], [DatumStorno], [BrojZapisnika])"
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try


        ' 09.05.2011 - Nove ZavisneZalihe
        Try
            ' This mirrors the first InventuraS statistic, with NC, a price column and IDArtikla
            ' in the same positions, but it is applied to ZapisnikS using NovaMPC.
            SQL_I = " CREATE STATISTICS [_dta_stat_935674381_5_14_3] ON [dbo].[ZapisnikS]([NC], [NovaMPC], [IDArtikla])"
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' This is the last step. Any exception here is also discarded, so the method always
            ' returns normally whether or not anything was created.
            SQL_I = " CREATE STATISTICS [_dta_stat_935674381_3_1_5_14] ON [dbo].[ZapisnikS]([IDArtikla], [IDZapisnika], [NC], [NovaMPC])"
            SQLc.CommandText = SQL_I
            SQLc.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub


End Module
