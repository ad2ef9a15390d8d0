Imports System.Data.SqlClient

Partial Public Class frm_setup

    ''' <summary>
    ''' Reads a query on a connection of its own to the database being set up (mConnString), as the
    ''' twin frmKonekcija2 does. Returns Nothing when the query or the connection fails.
    ''' </summary>
    Public Function PostavkeSelectResult(ByVal SQL_Query As String) As DataTable
        Try

            Dim myReader As SqlDataReader
            Dim DT1 As DataTable = Nothing
            Dim myConnection As New SqlConnection(mConnString)
            Dim myCommand As New SqlCommand
            DT1 = New DataTable("mTable")

            myConnection.Open()
            myCommand.Connection = myConnection
            myCommand.CommandText = SQL_Query
            myCommand.CommandTimeout = 0
            myReader = myCommand.ExecuteReader()
            DT1.Load(myReader)
            myReader = Nothing
            myConnection.Close()

            Return DT1
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

End Class
