Imports System.Data.SqlClient
Imports SmartOffice
Imports Xunit

''' <summary>
''' The program's start: frmLogin checks the operator against Operateri on the open connection.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub TheSeededOperatorIsAcceptedAndAWrongPasswordRefused()
        Dim dir As String = IO.Path.GetDirectoryName(New Uri(GetType(StartTests).Assembly.CodeBase).LocalPath)
        While Not IO.File.Exists(IO.Path.Combine(dir, "src", "Baza", "SmartOffice.sql"))
            dir = IO.Path.GetDirectoryName(dir)
        End While
        Dim cs As String = TestDatabase.Start(IO.Path.Combine(dir, "src", "Baza", "SmartOffice.sql"))

        Dim prijasnja As SqlConnection = modSmartOffice.myConnection
        modSmartOffice.myConnection = New SqlConnection
        Try
            Assert.True(ConnectDB(cs))
            Using login As New frmLogin()
                gUserID = 0
                gUserName = ""
                Assert.False(login.ProvjeriOperatera("admin", "pogresna"))
                Assert.Equal(0L, gUserID)

                Assert.True(login.ProvjeriOperatera("admin", "admin"))
                Assert.Equal(1L, gUserID)
                Assert.Equal("Admin", gUserName)
                Assert.True(gAdmin)
            End Using
        Finally
            modSmartOffice.myConnection.Close()
            modSmartOffice.myConnection = prijasnja
        End Try
    End Sub

End Class
