' Adds six statistics and index objects to the KnjigaPopisa table through one reused command,
' running each statement on its own so a failure is skipped and the rest still run.
Partial Module modUpdateBazeStaro

    ''' <summary>
    ''' The caller must pass an open connection; without one, every ExecuteNonQuery throws and is
    ''' swallowed, so nothing happens.
    ''' </summary>
    Public Sub Tuning_RegeneriranjeKP(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)

        Dim sSQL As String = ""
        Dim myCommand As New SqlClient.SqlCommand("", myConnection)
        ' Zero removes the time limit, since building statistics and indexes on a large table can
        ' run long.
        myCommand.CommandTimeout = 0

        ' Each statement has its own Try with an empty Catch, so a failure, such as the object
        ' already existing, never reaches the caller.
        Try
            '1
            sSQL = "CREATE STATISTICS [_dta_stat_295672101_11_1_2] ON [dbo].[KnjigaPopisa]([IDDok], [MT], [Godina])"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            '2
            sSQL = "CREATE STATISTICS [_dta_stat_295672101_2_1_10_11] ON [dbo].[KnjigaPopisa]([Godina], [MT], [VrstaDok], [IDDok])"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            '3
            sSQL = "CREATE STATISTICS [_dta_stat_295672101_4_2] ON [dbo].[KnjigaPopisa]([Datum], [Godina])"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        ' With DROP_EXISTING = OFF, an existing index of this name makes this statement fail
        ' quietly.
        Try
            '4
            sSQL = "CREATE NONCLUSTERED INDEX [_dta_index_KnjigaPopisa_23_295672101__K11_K10_K2_K1_3_4_5_6_7_8_9] ON [dbo].[KnjigaPopisa] ( [IDDok] ASC, [VrstaDok] ASC, [Godina] ASC, [MT] ASC ) INCLUDE ( [RB], [Datum], [NazivDokumenta], [BrojDokumenta], [Zaduzenje], [Razduzenje], [Saldo]) WITH (SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF) ON [PRIMARY]"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            '5
            sSQL = "CREATE STATISTICS [_dta_stat_295672101_1_2_4] ON [dbo].[KnjigaPopisa]([MT], [Godina], [Datum])"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            '6
            sSQL = "CREATE STATISTICS [_dta_stat_295672101_10_1] ON [dbo].[KnjigaPopisa]([VrstaDok], [MT])"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub


End Module
