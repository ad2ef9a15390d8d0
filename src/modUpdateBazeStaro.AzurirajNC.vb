' Applies a fixed set of SQL Server query-tuning objects (multi-column statistics and nonclustered
' indexes) to existing tables, through three independent procedures that callers may run in any
' order. Each procedure builds one SqlCommand on the caller's connection and reuses it, changing
' only CommandText for each statement. Every statement sits in its own Try with an empty Catch, so
' an error is absorbed and the next statement still runs. One common error is that the object name
' already exists. Because of that, a procedure can be run again, and each run creates only
' whatever is still missing. The procedures return nothing and report no outcome, so a caller
' cannot tell how many objects were created.
Partial Module modUpdateBazeStaro

    ''' <summary>
    ''' Creates statistics and indexes on Artikli, MPRGlava, MPRNorm, MPRStavke, PovratG, PovratS,
    ''' PrimkeG and ProizvodnjaN. The connection must already be open, because
    ''' SqlCommand.ExecuteNonQuery throws on a closed or Nothing connection. Here that exception is
    ''' swallowed by every Catch, so with the optional default of Nothing the sub returns having
    ''' created nothing.
    ''' </summary>
    Public Sub Tuning_AzurirajNC(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)
        Dim SqlQuery As String = ""
        Dim myCommand As System.Data.SqlClient.SqlCommand

        ' A single command object serves every statement. The statements take no parameters, so
        ' replacing CommandText is the only state that changes between executions.
        myCommand = New System.Data.SqlClient.SqlCommand("", myConnection)
        ' Zero removes the client-side timeout entirely. Building an index or sampling statistics
        ' on a large table can run far beyond the default 30 seconds, and without this the call
        ' would be cancelled partway through.
        myCommand.CommandTimeout = 0

        ' The empty Catch is what makes each statement independent. For example, if the statistics
        ' object in the next line already exists, SQL Server raises an error, the Catch discards
        ' it, and execution moves on to the MPRGlava statements.
        Try
            ' CREATE STATISTICS builds a histogram only on the first listed column and density
            ' figures on each leading prefix. Here that means a histogram on Vrsta and densities
            ' for (Vrsta) and (Vrsta, ID), which lets the optimizer estimate rows for predicates
            ' that combine those columns.
            SqlQuery = "CREATE STATISTICS [_dta_stat_1365579903_10_1] ON [dbo].[Artikli]([Vrsta], [ID])"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            ' The two MPRGlava statistics objects lead with different columns (Dostava and Datum),
            ' so each one contributes a separate histogram and its own set of prefix densities.
            SqlQuery = "CREATE STATISTICS [_dta_stat_117575457_29_1_7_3] ON [dbo].[MPRGlava]([Dostava], [ID], [Datum], [MT])"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            SqlQuery = "CREATE STATISTICS [_dta_stat_117575457_7_3_9] ON [dbo].[MPRGlava]([Datum], [MT], [DatumRacuna])"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            ' The key order MT, Datum, ID supports a seek on MT equality followed by a range on
            ' Datum. DROP_EXISTING = OFF makes an existing index of this name an error rather than
            ' a rebuild, which the Catch then absorbs. ONLINE = OFF locks the table while the
            ' index is built.
            SqlQuery = "CREATE NONCLUSTERED INDEX [_dta_index_MPRGlava_8_117575457__K3_K7_K1] ON [dbo].[MPRGlava] " & _
            "( " & _
            "	[MT] ASC, " & _
            "	[Datum] ASC, " & _
            "	[ID] ASC " & _
            ")WITH (SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF) ON [PRIMARY]"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            ' A seek on this six-column key needs a predicate on ID, the leading column. Without
            ' one, the index can only be scanned, even though MT, Datum and the other columns
            ' follow it.
            SqlQuery = "CREATE NONCLUSTERED INDEX [_dta_index_MPRGlava_8_117575457__K1_K3_K7_K9_K2_K6] ON [dbo].[MPRGlava] " & _
               " ( " & _
               "	[ID] ASC, " & _
               "	[MT] ASC, " & _
               "	[Datum] ASC, " & _
               "	[DatumRacuna] ASC, " & _
               "	[Godina] ASC, " & _
               "	[BrRacuna] ASC " & _
               ")WITH (SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF) ON [PRIMARY]"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            ' Statistics on MPRNorm in two column orders, NC first and IDSastojka first. Each
            ' order yields a different histogram column and different prefix densities.
            SqlQuery = "CREATE STATISTICS [_dta_stat_1634104862_7_5] ON [dbo].[MPRNorm]([NC], [IDSastojka]) "
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            SqlQuery = "CREATE STATISTICS [_dta_stat_1634104862_5_1_7] ON [dbo].[MPRNorm]([IDSastojka], [Id], [NC])"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            ' This index keys on IDArtikla and then ID, so it serves lookups by article, with ID
            ' as a secondary sort.
            SqlQuery = "CREATE NONCLUSTERED INDEX [_dta_index_MPRStavke_8_1570104634__K3_K1_5201] ON [dbo].[MPRStavke] " & _
               "( " & _
               "	[IDArtikla] ASC, " & _
               "	[ID] ASC " & _
               ")WITH (SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF) ON [PRIMARY]"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            ' INCLUDE stores Kolicina and MPC only at the leaf level. A query that seeks on
            ' IDArtikla, ID and NC and reads those two columns can be answered from this index
            ' without a lookup into the base table.
            SqlQuery = "CREATE NONCLUSTERED INDEX [_dta_index_MPRStavke_8_1570104634__K3_K1_K6_5_7] ON [dbo].[MPRStavke] " & _
               " ( " & _
               "	[IDArtikla] ASC, " & _
               "	[ID] ASC, " & _
               "	[NC] ASC " & _
               ") INCLUDE ( [Kolicina], " & _
               "[MPC]) WITH (SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF) ON [PRIMARY]"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            ' PovratG receives many statistics over overlapping column sets. Since only leading
            ' prefixes get density values, a different column order is a different object. For
            ' example, (Godina, BrojPovrata, ...) covers the pair Godina+BrojPovrata, while the
            ' later (Zakljuceno, MT, ...) covers Zakljuceno+MT.
            SqlQuery = "CREATE STATISTICS [_dta_stat_1893581784_3_4_18_1_2_9_8] ON [dbo].[PovratG]([Godina], [BrojPovrata], [DatumStorno], [ID], [MT], [Storno], [Zakljuceno])"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            SqlQuery = "CREATE STATISTICS [_dta_stat_1893581784_3_4_16_18_1_2_9] ON [dbo].[PovratG]([Godina], [BrojPovrata], [DatumZaklj], [DatumStorno], [ID], [MT], [Storno])"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            SqlQuery = "CREATE STATISTICS [_dta_stat_1893581784_3_4_16_1_2] ON [dbo].[PovratG]([Godina], [BrojPovrata], [DatumZaklj], [ID], [MT])"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            ' Two-column statistics give the optimizer a histogram on Datum and a combined density
            ' for Datum with MT.
            SqlQuery = "CREATE STATISTICS [_dta_stat_1893581784_5_2] ON [dbo].[PovratG]([Datum], [MT])"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            SqlQuery = "CREATE STATISTICS [_dta_stat_1893581784_9_8_2_16] ON [dbo].[PovratG]([Storno], [Zakljuceno], [MT], [DatumZaklj])"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            SqlQuery = "CREATE STATISTICS [_dta_stat_1893581784_8_2_16_9_18] ON [dbo].[PovratG]([Zakljuceno], [MT], [DatumZaklj], [Storno], [DatumStorno])"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            SqlQuery = "CREATE STATISTICS [_dta_stat_1893581784_8_2_16_1_3_4_9_18] ON [dbo].[PovratG]([Zakljuceno], [MT], [DatumZaklj], [ID], [Godina], [BrojPovrata], [Storno], [DatumStorno])"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            SqlQuery = "CREATE STATISTICS [_dta_stat_1893581784_2_18_9_8] ON [dbo].[PovratG]([MT], [DatumStorno], [Storno], [Zakljuceno])"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            SqlQuery = "CREATE STATISTICS [_dta_stat_1893581784_1_2_5] ON [dbo].[PovratG]([ID], [MT], [Datum])"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            SqlQuery = "CREATE STATISTICS [_dta_stat_1893581784_1_2_18_9_8] ON [dbo].[PovratG]([ID], [MT], [DatumStorno], [Storno], [Zakljuceno])"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            SqlQuery = "CREATE STATISTICS [_dta_stat_1893581784_1_2_16_8_9_18_3] ON [dbo].[PovratG]([ID], [MT], [DatumZaklj], [Zakljuceno], [Storno], [DatumStorno], [Godina])"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            SqlQuery = "CREATE STATISTICS [_dta_stat_1893581784_1_8_2_9_18_3] ON [dbo].[PovratG]([ID], [Zakljuceno], [MT], [Storno], [DatumStorno], [Godina])"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            SqlQuery = "CREATE STATISTICS [_dta_stat_1893581784_2_16] ON [dbo].[PovratG]([MT], [DatumZaklj])"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            SqlQuery = "CREATE STATISTICS [_dta_stat_1893581784_18_8_2_16_1] ON [dbo].[PovratG]([DatumStorno], [Zakljuceno], [MT], [DatumZaklj], [ID])"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            SqlQuery = "CREATE STATISTICS [_dta_stat_1893581784_16_8] ON [dbo].[PovratG]([DatumZaklj], [Zakljuceno])"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            ' Statistics on PovratS put NC first, so the histogram describes NC, and the densities
            ' extend to IDArtikla and IDGlave.
            SqlQuery = "CREATE STATISTICS [_dta_stat_1250103494_8_3_1] ON [dbo].[PovratS]([NC], [IDArtikla], [IDGlave])"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            ' PrimkeG statistics repeat the PovratG pattern over its matching columns, with
            ' BrojPrimke where PovratG has BrojPovrata.
            SqlQuery = "CREATE STATISTICS [_dta_stat_2069582411_3_4_19_1_2_10] ON [dbo].[PrimkeG]([Godina], [BrojPrimke], [DatumStorno], [ID], [MT], [Storno])"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            SqlQuery = "CREATE STATISTICS [_dta_stat_2069582411_9_2_10_19_1_3_4] ON [dbo].[PrimkeG]([Zakljuceno], [MT], [Storno], [DatumStorno], [ID], [Godina], [BrojPrimke])"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            SqlQuery = "CREATE STATISTICS [_dta_stat_2069582411_9_2_17_10_19] ON [dbo].[PrimkeG]([Zakljuceno], [MT], [DatumZaklj], [Storno], [DatumStorno])"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            SqlQuery = "CREATE STATISTICS [_dta_stat_2069582411_1_19_2_10] ON [dbo].[PrimkeG]([ID], [DatumStorno], [MT], [Storno])"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            SqlQuery = "CREATE STATISTICS [_dta_stat_2069582411_19_2_10_9_1] ON [dbo].[PrimkeG]([DatumStorno], [MT], [Storno], [Zakljuceno], [ID])"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            SqlQuery = "CREATE STATISTICS [_dta_stat_2069582411_3_4_17_19_1_2_10] ON [dbo].[PrimkeG]([Godina], [BrojPrimke], [DatumZaklj], [DatumStorno], [ID], [MT], [Storno])"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            ' Keys Id, IDSastojka and NC, with Kolicina, NormativNetto and MPC included. A query
            ' filtered on those keys that reads these values can be answered from this index
            ' alone.
            SqlQuery = "CREATE NONCLUSTERED INDEX [_dta_index_ProizvodnjaN_8_1026102696__K1_K5_K8_3_6_14] ON [dbo].[ProizvodnjaN] " & _
               "( " & _
               "	[Id] ASC, " & _
               "	[IDSastojka] ASC, " & _
               "	[NC] ASC " & _
               ") INCLUDE ( [Kolicina], " & _
               "[NormativNetto], " & _
               "[MPC]) WITH (SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF) ON [PRIMARY]"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Creates two Artikli indexes and PrimkeG statistics and an index. The connection rules and
    ''' error swallowing are the same as in the other procedures, and it does not depend on them
    ''' having run first.
    ''' </summary>
    Public Sub Tuning_KreiranjMSU(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)
        Dim SqlQuery As String = ""
        Dim myCommand As System.Data.SqlClient.SqlCommand

        myCommand = New System.Data.SqlClient.SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0

        Try
            ' A single-column key on LorrarenStatus with ID included lets a filter on that status
            ' return matching IDs from the index alone.
            SqlQuery = "CREATE NONCLUSTERED INDEX [_dta_index_Artikli_8_1365579903__K45_1_9987] ON [dbo].[Artikli] " & _
               "( " & _
               "	[LorrarenStatus] ASC " & _
               ") INCLUDE ( [ID]) WITH (SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF) ON [PRIMARY]"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            ' The same shape as the previous index but keyed on VanjskiID, so a lookup by that
            ' value resolves to ID without touching the base table.
            SqlQuery = "CREATE NONCLUSTERED INDEX [_dta_index_Artikli_8_1365579903__K44_1_9987] ON [dbo].[Artikli] " & _
                " ( " & _
                "	[VanjskiID] ASC " & _
                ") INCLUDE ( [ID]) WITH (SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF) ON [PRIMARY]"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            SqlQuery = "CREATE STATISTICS [_dta_stat_2069582411_2_3_11] ON [dbo].[PrimkeG]([MT], [Godina], [VrstaSkladista])"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            ' Single-column statistics give ExportStorno its own histogram, independent of any
            ' index.
            SqlQuery = "CREATE STATISTICS [_dta_stat_2069582411_21] ON [dbo].[PrimkeG]([ExportStorno])"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            ' Keys MT, Datum, VrstaSkladista and ID, with Godina and BrojPrimke included. A query
            ' seeking on MT and a Datum range can read document year and number without a table
            ' lookup.
            SqlQuery = "CREATE NONCLUSTERED INDEX [_dta_index_PrimkeG_8_2069582411__K2_K5_K11_K1_3_4] ON [dbo].[PrimkeG] " & _
                " ( " & _
                "	[MT] ASC, " & _
                "	[Datum] ASC, " & _
                "	[VrstaSkladista] ASC, " & _
                "	[ID] ASC " & _
                ") INCLUDE ( [Godina], " & _
                "[BrojPrimke]) WITH (SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF) ON [PRIMARY]"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            ' These are the same columns as the PovratG statistics in the previous procedure,
            ' applied here to PrimkeG.
            SqlQuery = "CREATE STATISTICS [_dta_stat_2069582411_1_2_5] ON [dbo].[PrimkeG]([ID], [MT], [Datum])"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Creates KalkulacijeG statistics plus MPRGlava, MPRStavke, PrimkeS and ProizvodnjaN indexes.
    ''' It follows the same one-Try-per-statement pattern, so a failing object does not stop the
    ''' rest.
    ''' </summary>
    Public Sub Tuning_KreiranjeSastavnicaIZStepa(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)
        Dim SqlQuery As String = ""
        Dim myCommand As System.Data.SqlClient.SqlCommand

        myCommand = New System.Data.SqlClient.SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0

        Try
            ' Three KalkulacijeG statistics objects, leading with Zakljuceno, DatumZaklj and ID
            ' respectively, which gives three different histograms.
            SqlQuery = "CREATE STATISTICS [_dta_stat_581577110_9_10_2] ON [dbo].[KalkulacijeG]([Zakljuceno], [Storno], [MT])"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            SqlQuery = "CREATE STATISTICS [_dta_stat_581577110_16_2_10_9] ON [dbo].[KalkulacijeG]([DatumZaklj], [MT], [Storno], [Zakljuceno])"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            SqlQuery = "CREATE STATISTICS [_dta_stat_581577110_1_9_10_2_16] ON [dbo].[KalkulacijeG]([ID], [Zakljuceno], [Storno], [MT], [DatumZaklj])"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            ' DatumRacuna leads this key, so it serves seeks by invoice date and then MT and Kasa,
            ' which the MT-led MPRGlava indexes cannot do.
            SqlQuery = "CREATE NONCLUSTERED INDEX [_dta_index_MPRGlava_8_117575457__K9_K3_K4_1912] ON [dbo].[MPRGlava] " & _
                "( " & _
                "	[DatumRacuna] ASC, " & _
                "	[MT] ASC, " & _
                "	[Kasa] ASC " & _
                ")WITH (SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF) ON [PRIMARY]"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            ' MT leads here, followed by Kasa, so a query fixing both MT and Kasa can then range
            ' over Datum.
            SqlQuery = "CREATE NONCLUSTERED INDEX [_dta_index_MPRGlava_8_117575457__K3_K4_K7_K1_8258] ON [dbo].[MPRGlava] " & _
                " ( " & _
                "	[MT] ASC, " & _
                "	[Kasa] ASC, " & _
                "	[Datum] ASC, " & _
                "	[ID] ASC " & _
                ")WITH (SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF) ON [PRIMARY]"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            SqlQuery = "CREATE NONCLUSTERED INDEX [_dta_index_MPRStavke_8_1570104634__K3_K1_4864] ON [dbo].[MPRStavke] " & _
               " ( " & _
               "	[IDArtikla] ASC, " & _
               "	[ID] ASC " & _
               ")WITH (SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF) ON [PRIMARY]"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            ' This key reverses the column order of the previous index (ID before IDArtikla). Only
            ' the leading column can be sought directly, so the two indexes serve seeks on
            ' different columns.
            SqlQuery = "CREATE NONCLUSTERED INDEX [_dta_index_MPRStavke_8_1570104634__K1_K3_9085] ON [dbo].[MPRStavke] " & _
               "( " & _
               "	[ID] ASC, " & _
               "	[IDArtikla] ASC " & _
               ")WITH (SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF) ON [PRIMARY] "
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            ' Five key columns with Kolicina included. Ambalaza, MPC and NazivArtikla are keys
            ' rather than includes, so they also define sort order within each IDArtikla and ID.
            SqlQuery = "CREATE NONCLUSTERED INDEX [_dta_index_MPRStavke_8_1570104634__K3_K1_K9_K7_K20_5_8066] ON [dbo].[MPRStavke] " & _
               " ( " & _
               "	[IDArtikla] ASC, " & _
               "	[ID] ASC, " & _
               "	[Ambalaza] ASC, " & _
               "	[MPC] ASC, " & _
               "	[NazivArtikla] ASC " & _
               ") INCLUDE ( [Kolicina]) WITH (SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF) ON [PRIMARY]"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            ' The long INCLUDE list copies most PrimkeS columns into the index leaf, so a seek on
            ' IDArtikla and IDGlave can return a full row without a base-table lookup. Every write
            ' to any of these columns must also update this copy.
            SqlQuery = "CREATE NONCLUSTERED INDEX [_dta_index_PrimkeS_8_1218103380__K3_K1_2_4_5_6_7_8_9_10_11_12_13_14_15_16_17_18_19_20_4364] ON [dbo].[PrimkeS] " & _
              " ( " & _
              "	[IDArtikla] ASC, " & _
              "	[IDGlave] ASC " & _
              ") INCLUDE ( [BrStavke], " & _
              "[UnesenaKolicina], " & _
              "[UnesenaCijena], " & _
              "[UdioJMJ], " & _
              "[Kolicina], " & _
              "[NC], " & _
              "[FakturnaCijena], " & _
              "[Rabat], " & _
              "[RabatIznos], " & _
              "[Marza], " & _
              "[MarzaIznos], " & _
              "[PDVID], " & _
              "[PDVStopa], " & _
              "[PDVIznos], " & _
              "[Ambalaza], " & _
              "[MPC], " & _
              "[EAN], " & _
              "[IDULRacuna]) WITH (SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF) ON [PRIMARY]"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            ' The ProizvodnjaN index keys on Id and IDArtikla and includes most remaining columns.
            ' It gives the same covering effect and carries the same write cost as the PrimkeS
            ' index above.
            SqlQuery = "CREATE NONCLUSTERED INDEX [_dta_index_ProizvodnjaN_8_1026102696__K1_K4_2_3_5_6_7_8_9_10_11_12_13_14_15_16_17_18] ON [dbo].[ProizvodnjaN] " & _
               " ( " & _
               "	[Id] ASC, " & _
               "	[IDArtikla] ASC " & _
               ") INCLUDE ( [BrStavke], " & _
               "[Kolicina], " & _
               "[IDSastojka], " & _
               "[NormativNetto], " & _
               "[NormativBrutto], " & _
               "[NC], " & _
               "[MarzaIznos], " & _
               "[PDVID], " & _
               "[PDVStopa], " & _
               "[PDVIznos], " & _
               "[Ambalaza], " & _
               "[MPC], " & _
               "[NazivSastojka], " & _
               "[Keub], " & _
               "[GrupaKeub], " & _
               "[PodgrupaKeub]) WITH (SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF) ON [PRIMARY]"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub

End Module
