Partial Module modUpdateBazeStaro

    ''' <summary>
    ''' Indexes for the queries of frmIzradaNivelacijaPremaMPC: the price-change records of a location
    ''' and year, and their items by article. Each index is created once; an existing one makes the
    ''' CREATE fail, which is ignored like in the other Tuning_ procedures.
    ''' </summary>
    Public Sub Tuning_IzradaNivelacija(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)
        Dim SqlQuery As String = ""
        Dim myCommand As System.Data.SqlClient.SqlCommand

        myCommand = New System.Data.SqlClient.SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0

        Try
            SqlQuery = "CREATE NONCLUSTERED INDEX [_dta_index_ZapisnikG_MT_Godina_VS] ON [dbo].[ZapisnikG] " & _
                " ( " & _
                "	[MT] ASC, " & _
                "	[Godina] ASC, " & _
                "	[VrstaSkladista] ASC " & _
                ") INCLUDE ( [ID], [BrojZapisnika]) WITH (SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF) ON [PRIMARY]"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            SqlQuery = "CREATE NONCLUSTERED INDEX [_dta_index_ZapisnikS_IDArtikla] ON [dbo].[ZapisnikS] " & _
                " ( " & _
                "	[IDArtikla] ASC, " & _
                "	[IDZapisnika] ASC " & _
                ") INCLUDE ( [NovaMPC]) WITH (SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF) ON [PRIMARY]"
            myCommand.CommandText = SqlQuery
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub

End Module
