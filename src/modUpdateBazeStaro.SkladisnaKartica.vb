' Adds a fixed set of multi-column statistics and nonclustered indexes to the dbo tables Artikli,
' EAN, InventuraS, KalkulacijeG, MedjusklG, MedjusklS, MPRGlava, MPRStavke, PrimkeG and PrimkeS.
' It runs one DDL statement at a time through a single SqlCommand. Each statement has its own Try
' block with an empty Catch, so a failing statement (for example, one whose object name already
' exists) is skipped and the next one still runs. Nothing is returned, so the caller cannot tell
' which objects were created. On a database that already has these objects, every statement fails
' into its Catch and nothing changes.
Imports ADODB
Imports System
Imports System.Data.OleDb
Imports System.Data.SqlClient
Partial Module modUpdateBazeStaro
    ''' <summary>
    ''' The caller must pass an already open SqlConnection, because the routine never opens or
    ''' closes it. If the argument is omitted it stays Nothing. Then each ExecuteNonQuery throws
    ''' InvalidOperationException, the Catch blocks absorb it, and the call returns without creating
    ''' anything. The login also needs ALTER permission on each table, or those statements fail
    ''' quietly the same way.
    ''' </summary>
    Public Sub Tuning_SkladisnaKartica(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sql As String = ""
        ' One command object serves every statement, and only CommandText changes between steps.
        ' The connection and timeout set here therefore apply to all of them.
        Dim cmd As New SqlCommand("", myConnection)
        ' Zero means no time limit, so a long index build on a large table is not cut off after
        ' the default 30 seconds.
        cmd.CommandTimeout = 0
        ' Each Try holds exactly one statement so that one failure cannot stop the rest. If two
        ' statements shared one Try, the second would be skipped whenever the first failed.
        Try
            ' SQL Server builds the histogram of a multi-column statistic on its first column
            ' only, plus a density for each leading prefix. Here that gives a histogram on Aktivan
            ' and densities for (Aktivan), (Aktivan, Vrsta) and (Aktivan, Vrsta, Naziv). Column
            ' order therefore matters. No NORECOMPUTE is given, so the database's automatic
            ' statistics updates still apply.
            sql = "CREATE STATISTICS [_dta_stat_1592392742_19_10_3] ON [dbo].[Artikli]([Aktivan], [Vrsta], [Naziv])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' A seek on this index needs the leading keys: Naziv alone, Naziv with Vrsta, or all
            ' three. A filter on Aktivan alone cannot seek here. The index's own statistics lead
            ' with Naziv, while the statistic above leads with Aktivan over the same columns. The
            ' included ID sits only at the leaf level, so a lookup by these keys that returns ID
            ' never reads the base table.
            sql = " CREATE NONCLUSTERED INDEX [_dta_index_Artikli_23_1592392742__K3_K10_K19_1] ON [dbo].[Artikli] " & _
 " ( " & _
 " 	[Naziv] ASC, " & _
 " 	[Vrsta] ASC, " & _
 " 	[Aktivan] ASC " & _
 " ) " & _
 " INCLUDE ( [ID]) WITH (SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF) ON [PRIMARY] "
            ' DROP_EXISTING = OFF makes the statement fail, rather than rebuild, when an index of
            ' this name exists. That failure is what sends reruns into the Catch. ONLINE = OFF
            ' keeps the table locked against changes while the index is built.
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try


        Try
            ' The histogram here is on GlavniEAN, whereas both EAN indexes below lead with
            ' IDArtikla and so carry histograms on IDArtikla.
            sql = " CREATE STATISTICS [_dta_stat_795865902_3_2] ON [dbo].[EAN]([GlavniEAN], [IDArtikla]) "
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' Example: a query filtering on IDArtikla and GlavniEAN and reading EAN can be
            ' answered from this index alone, with a seek on both keys.
            sql = " CREATE NONCLUSTERED INDEX [_dta_index_EAN_23_795865902__K2_K3_1] ON [dbo].[EAN]  " & _
 " ( " & _
 " 	[IDArtikla] ASC, " & _
 " 	[GlavniEAN] ASC " & _
 " ) " & _
 " INCLUDE ( [EAN]) WITH (SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF) ON [PRIMARY] "
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' Here GlavniEAN is only an included column, so it is unsorted. A filter on it is
            ' applied to the rows found by the IDArtikla seek. Both EAN indexes are updated on
            ' every insert, update or delete of an EAN row.
            sql = " CREATE NONCLUSTERED INDEX [_dta_index_EAN_23_795865902__K2_1_3] ON [dbo].[EAN] " & _
 " ( " & _
 " 	[IDArtikla] ASC " & _
 " ) " & _
 " INCLUDE ( [EAN],  [GlavniEAN]) WITH (SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF) ON [PRIMARY]"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' The histogram is on NC, with an extra density for the pair (NC, IDArtikla).
            sql = " CREATE STATISTICS [_dta_stat_1031674723_6_3] ON [dbo].[InventuraS]([NC], [IDArtikla])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' Same three columns led by IDArtikla, giving densities for (IDArtikla), (IDArtikla,
            ' ID) and (IDArtikla, ID, NC).
            sql = " CREATE STATISTICS [_dta_stat_1031674723_3_1_6] ON [dbo].[InventuraS]([IDArtikla], [ID], [NC])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' The histogram is on MT, with a prefix density for (MT, Godina) and one for all three
            ' columns.
            sql = " CREATE STATISTICS [_dta_stat_967010526_2_3_9] ON [dbo].[KalkulacijeG]([MT], [Godina], [Zakljuceno])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' This and the next statistic both lead with ID, so they share the histogram column
            ' but differ in their prefix densities.
            sql = " CREATE STATISTICS [_dta_stat_967010526_1_9] ON [dbo].[KalkulacijeG]([ID], [Zakljuceno])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            sql = " CREATE STATISTICS [_dta_stat_967010526_1_2_3_9] ON [dbo].[KalkulacijeG]([ID], [MT], [Godina], [Zakljuceno])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' The MedjusklG statistics below cover overlapping columns in many different orders.
            ' Each distinct name creates its own statistics object, so two objects over the same
            ' columns still describe different leading prefixes.
            sql = " CREATE STATISTICS [_dta_stat_866102126_3_5_11_9] ON [dbo].[MedjusklG]([Dopremno], [Godina], [Zakljuceno], [Ulaz])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            sql = " CREATE STATISTICS [_dta_stat_866102126_5_2_1_11] ON [dbo].[MedjusklG]([Godina], [Otpremno], [ID], [Zakljuceno])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' Compare with the statistic further down that starts with Otpremno over the same six
            ' columns. This one gives a histogram on Dopremno and the prefix (Dopremno, Otpremno).
            ' That one gives a histogram on Otpremno and the prefix (Otpremno, Godina).
            sql = " CREATE STATISTICS [_dta_stat_866102126_3_2_5_1_11_9] ON [dbo].[MedjusklG]([Dopremno], [Otpremno], [Godina], [ID], [Zakljuceno], [Ulaz])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            sql = " CREATE STATISTICS [_dta_stat_866102126_19_9_10_11_5_3_6_17] ON [dbo].[MedjusklG]([DatumStorno], [Ulaz], [Storno], [Zakljuceno], [Godina], [Dopremno], [RbMedjuskl], [DatumZaklj])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            sql = " CREATE STATISTICS [_dta_stat_866102126_2_5_11_9_10_3] ON [dbo].[MedjusklG]([Otpremno], [Godina], [Zakljuceno], [Ulaz], [Storno], [Dopremno])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' Nine columns yield nine prefix densities, from (Godina) up to the full list ending
            ' in DatumStorno.
            sql = " CREATE STATISTICS [_dta_stat_866102126_5_3_1_6_11_9_17_10_19] ON [dbo].[MedjusklG]([Godina], [Dopremno], [ID], [RbMedjuskl], [Zakljuceno], [Ulaz], [DatumZaklj], [Storno], [DatumStorno])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            sql = " CREATE STATISTICS [_dta_stat_866102126_9_10_11_1_2] ON [dbo].[MedjusklG]([Ulaz], [Storno], [Zakljuceno], [ID], [Otpremno])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            sql = " CREATE STATISTICS [_dta_stat_866102126_9_11_1_3_5] ON [dbo].[MedjusklG]([Ulaz], [Zakljuceno], [ID], [Dopremno], [Godina])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            sql = " CREATE STATISTICS [_dta_stat_866102126_5_6_3_11_9_17_10] ON [dbo].[MedjusklG]([Godina], [RbMedjuskl], [Dopremno], [Zakljuceno], [Ulaz], [DatumZaklj], [Storno])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            sql = " CREATE STATISTICS [_dta_stat_866102126_5_6_17_19_2_3_10_9] ON [dbo].[MedjusklG]([Godina], [RbMedjuskl], [DatumZaklj], [DatumStorno], [Otpremno], [Dopremno], [Storno], [Ulaz])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            sql = " CREATE STATISTICS [_dta_stat_866102126_5_6_2_11_9] ON [dbo].[MedjusklG]([Godina], [RbMedjuskl], [Otpremno], [Zakljuceno], [Ulaz])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            sql = " CREATE STATISTICS [_dta_stat_866102126_17_9_11_2_5_6_10_19_3] ON [dbo].[MedjusklG]([DatumZaklj], [Ulaz], [Zakljuceno], [Otpremno], [Godina], [RbMedjuskl], [Storno], [DatumStorno], [Dopremno])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            sql = " CREATE STATISTICS [_dta_stat_866102126_1_3_5_11] ON [dbo].[MedjusklG]([ID], [Dopremno], [Godina], [Zakljuceno])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            sql = " CREATE STATISTICS [_dta_stat_866102126_1_5_3] ON [dbo].[MedjusklG]([ID], [Godina], [Dopremno])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            sql = " CREATE STATISTICS [_dta_stat_866102126_1_2_5_6_11_9_17_10_19_3] ON [dbo].[MedjusklG]([ID], [Otpremno], [Godina], [RbMedjuskl], [Zakljuceno], [Ulaz], [DatumZaklj], [Storno], [DatumStorno], [Dopremno])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' There are seven key columns in order. A filter on Godina and Dopremno can seek on
            ' the first two. A filter on Zakljuceno without Godina cannot seek on this index.
            ' Otpremno, Storno and DatumStorno are read from the leaf level without touching the
            ' table rows.
            sql = " CREATE NONCLUSTERED INDEX [_dta_index_MedjusklG_23_866102126__K5_K3_K1_K6_K11_K9_K17_2_10_19] ON [dbo].[MedjusklG]  " & _
 " ( " & _
 " 	[Godina] ASC, " & _
 " 	[Dopremno] ASC, " & _
 " 	[ID] ASC, " & _
 " 	[RbMedjuskl] ASC, " & _
 " 	[Zakljuceno] ASC, " & _
 " 	[Ulaz] ASC, " & _
 " 	[DatumZaklj] ASC " & _
 " ) " & _
 " INCLUDE ( [Otpremno],  [Storno],  [DatumStorno]) WITH (SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF) ON [PRIMARY] "
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' Leading with ID, this adds a histogram on ID over the same columns the index above
            ' sorts by Godina first.
            sql = " CREATE STATISTICS [_dta_stat_866102126_1_11_9_10_19_5_3_6] ON [dbo].[MedjusklG]([ID], [Zakljuceno], [Ulaz], [Storno], [DatumStorno], [Godina], [Dopremno], [RbMedjuskl])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            sql = " CREATE STATISTICS [_dta_stat_866102126_1_9_10] ON [dbo].[MedjusklG]([ID], [Ulaz], [Storno])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            sql = " CREATE STATISTICS [_dta_stat_866102126_11_3_5] ON [dbo].[MedjusklG]([Zakljuceno], [Dopremno], [Godina])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            sql = " CREATE STATISTICS [_dta_stat_866102126_11_9_1_17_2_5] ON [dbo].[MedjusklG]([Zakljuceno], [Ulaz], [ID], [DatumZaklj], [Otpremno], [Godina])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try


        Try
            sql = " CREATE STATISTICS [_dta_stat_866102126_11_2] ON [dbo].[MedjusklG]([Zakljuceno], [Otpremno])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            sql = " CREATE STATISTICS [_dta_stat_866102126_1_9_11_2_5_10_3_6_17] ON [dbo].[MedjusklG]([ID], [Ulaz], [Zakljuceno], [Otpremno], [Godina], [Storno], [Dopremno], [RbMedjuskl], [DatumZaklj])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            sql = " CREATE STATISTICS [_dta_stat_866102126_10_2_5_1_11] ON [dbo].[MedjusklG]([Storno], [Otpremno], [Godina], [ID], [Zakljuceno])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' MedjusklS gets the same pair of shapes as InventuraS: one statistic led by NC and
            ' one led by IDArtikla.
            sql = " CREATE STATISTICS [_dta_stat_1223675407_8_3] ON [dbo].[MedjusklS]([NC], [IDArtikla])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            sql = " CREATE STATISTICS [_dta_stat_1223675407_3_1_8] ON [dbo].[MedjusklS]([IDArtikla], [IDGlave], [NC])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' On MPRGlava the histogram is on Godina. A later statistic leads with MT over an
            ' overlapping column set.
            sql = " CREATE STATISTICS [_dta_stat_2098106515_2_6_7_3] ON [dbo].[MPRGlava]([Godina], [BrRacuna], [Datum], [MT])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            sql = " CREATE STATISTICS [_dta_stat_2098106515_3_1_2_6_7] ON [dbo].[MPRGlava]([MT], [ID], [Godina], [BrRacuna], [Datum])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try


        Try
            sql = " CREATE STATISTICS [_dta_stat_2098106515_2_1_6_7] ON [dbo].[MPRGlava]([Godina], [ID], [BrRacuna], [Datum])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            sql = " CREATE STATISTICS [_dta_stat_2098106515_2_3] ON [dbo].[MPRGlava]([Godina], [MT])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' The histogram is on NC, with prefix densities for (NC, IDArtikla) and (NC,
            ' IDArtikla, ID).
            sql = " CREATE STATISTICS [_dta_stat_2094630505_6_3_1] ON [dbo].[MPRStavke]([NC], [IDArtikla], [ID])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            sql = " CREATE STATISTICS [_dta_stat_2094630505_3_1] ON [dbo].[MPRStavke]([IDArtikla], [ID])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' On PrimkeG, statistics lead variously with MT, DatumZaklj, Storno, Godina,
            ' DatumStorno, ID and Zakljuceno. That gives a histogram on each of those columns.
            sql = " CREATE STATISTICS [_dta_stat_1733581214_2_3_1_10_11_4_18_20] ON [dbo].[PrimkeG]([MT], [Godina], [ID], [Zakljuceno], [Storno], [BrojPrimke], [DatumZaklj], [DatumStorno])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            sql = " CREATE STATISTICS [_dta_stat_1733581214_18_10_2_3] ON [dbo].[PrimkeG]([DatumZaklj], [Zakljuceno], [MT], [Godina])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            sql = " CREATE STATISTICS [_dta_stat_1733581214_11_10] ON [dbo].[PrimkeG]([Storno], [Zakljuceno])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            sql = " CREATE STATISTICS [_dta_stat_1733581214_2_3_10_11] ON [dbo].[PrimkeG]([MT], [Godina], [Zakljuceno], [Storno])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            sql = " CREATE STATISTICS [_dta_stat_1733581214_3_4_2_10_18_11] ON [dbo].[PrimkeG]([Godina], [BrojPrimke], [MT], [Zakljuceno], [DatumZaklj], [Storno])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            sql = " CREATE STATISTICS [_dta_stat_1733581214_3_4_18_20_10_11_2] ON [dbo].[PrimkeG]([Godina], [BrojPrimke], [DatumZaklj], [DatumStorno], [Zakljuceno], [Storno], [MT])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            sql = " CREATE STATISTICS [_dta_stat_1733581214_20_11_10] ON [dbo].[PrimkeG]([DatumStorno], [Storno], [Zakljuceno])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            sql = " CREATE STATISTICS [_dta_stat_1733581214_1_10_2] ON [dbo].[PrimkeG]([ID], [Zakljuceno], [MT])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            sql = " CREATE STATISTICS [_dta_stat_1733581214_1_10_18_2_3] ON [dbo].[PrimkeG]([ID], [Zakljuceno], [DatumZaklj], [MT], [Godina])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' No INCLUDE clause; ID is the last key column instead. A query filtering on MT,
            ' Godina and Zakljuceno that returns ID is answered from the index keys alone. The
            ' closing parenthesis placed directly before WITH is valid T-SQL.
            sql = " CREATE NONCLUSTERED INDEX [_dta_index_PrimkeG_23_1733581214__K2_K3_K10_K1] ON [dbo].[PrimkeG]  " & _
 " ( " & _
 " 	[MT] ASC, " & _
 " 	[Godina] ASC, " & _
 " 	[Zakljuceno] ASC, " & _
 " 	[ID] ASC " & _
 " )WITH (SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF) ON [PRIMARY]"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            sql = " CREATE STATISTICS [_dta_stat_1733581214_1_11_10_2] ON [dbo].[PrimkeG]([ID], [Storno], [Zakljuceno], [MT])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            sql = " CREATE STATISTICS [_dta_stat_1733581214_10_11_1_20] ON [dbo].[PrimkeG]([Zakljuceno], [Storno], [ID], [DatumStorno])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' This two-column statistic adds only the pair density (ID, Godina) beyond the
            ' histogram on ID.
            sql = " CREATE STATISTICS [_dta_stat_1733581214_1_3] ON [dbo].[PrimkeG]([ID], [Godina])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try


        Try
            sql = " CREATE STATISTICS [_dta_stat_1733581214_1_2_3_4_10_18] ON [dbo].[PrimkeG]([ID], [MT], [Godina], [BrojPrimke], [Zakljuceno], [DatumZaklj])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' PrimkeS gets statistics led by NC and by IDArtikla, each paired with IDGlave.
            sql = " CREATE STATISTICS [_dta_stat_1447676205_8_3_1] ON [dbo].[PrimkeS]([NC], [IDArtikla], [IDGlave])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' This is the last statement. If it fails, the routine still returns normally, the
            ' same as when every statement succeeds.
            sql = " CREATE STATISTICS [_dta_stat_1447676205_3_1] ON [dbo].[PrimkeS]([IDArtikla], [IDGlave])"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub
End Module
