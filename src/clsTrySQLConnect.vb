''' <summary>
''' Opens a SQL Server connection with a short wait, so that an unreachable server (a remote site,
''' the second address of a connection) is reported as False within a few seconds instead of
''' holding the caller for the whole connect timeout.
''' </summary>
Public Class clsTrySQLConnect

    ''' <summary>
    ''' Opens the connection with its connect timeout cut to Sekundi. True when it is open;
    ''' False when it can't be opened, and the connection is left closed.
    ''' </summary>
    Public Shared Function QuickOpen(ByVal Konekcija As SqlClient.SqlConnection, ByVal Sekundi As Integer) As Boolean
        If Konekcija.State = ConnectionState.Open Then Return True
        Try
            Dim csb As New SqlClient.SqlConnectionStringBuilder(Konekcija.ConnectionString)
            If csb.ConnectTimeout > Sekundi Then
                csb.ConnectTimeout = Sekundi
                Konekcija.ConnectionString = csb.ConnectionString
            End If
            Konekcija.Open()
            Return Konekcija.State = ConnectionState.Open
        Catch ex As Exception
            Try
                Konekcija.Close()
            Catch
            End Try
            Return False
        End Try
    End Function

End Class
