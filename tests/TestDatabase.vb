Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' Starts the SQL Server stand-in (stubs/SqlServer) on a free loopback port under mono and hands
''' back a connection string to a new catalog. A schema script makes a catalog from it; without
''' one the catalog starts empty. The servers end with the test process.
''' </summary>
Public NotInheritable Class TestDatabase

    Private Shared ReadOnly Servers As New List(Of Process)
    Private Shared ReadOnly Gate As New Object
    Private Shared mSharedPort As Integer
    Private Shared mCount As Integer

    Private Sub New()
    End Sub

    Public Shared Function Start(Optional scriptPath As String = Nothing) As String
        SyncLock Gate
            mCount += 1
            Dim catalog As String = "Test" & mCount
            Dim port As Integer
            If scriptPath Is Nothing Then
                If mSharedPort = 0 Then mSharedPort = Launch(Nothing, Nothing)
                port = mSharedPort
            Else
                port = Launch(catalog, scriptPath)
            End If
            Return "Data Source=127.0.0.1," & port & ";Initial Catalog=" & catalog & ";User ID=sa;Password=test;Connect Timeout=20"
        End SyncLock
    End Function

    Private Shared Function Launch(catalog As String, scriptPath As String) As Integer
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        ' CodeBase, not Location: the test runner may run a shadow copy of this assembly.
        Dim exe As String = IO.Path.Combine(IO.Path.GetDirectoryName(New Uri(GetType(TestDatabase).Assembly.CodeBase).LocalPath), "SqlServer.exe")
        Dim data As String = IO.Path.Combine(IO.Path.GetTempPath(), "sqlstandin-" & Guid.NewGuid().ToString("N"))
        Dim args As String = """" & exe & """ " & port & " --data """ & data & """ --parent " & Process.GetCurrentProcess().Id
        If scriptPath IsNot Nothing Then args &= " --catalog " & catalog & " --script """ & IO.Path.GetFullPath(scriptPath) & """"
        Dim psi As New ProcessStartInfo("mono", args) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Dim p As Process = Process.Start(psi)
        If Servers.Count = 0 Then AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() StopAll()
        Servers.Add(p)
        ' The stand-in prints one line once it listens (after the script has run).
        Dim line As String = p.StandardOutput.ReadLine()
        If line Is Nothing Then Throw New InvalidOperationException("The SQL Server stand-in did not start: " & p.StandardError.ReadToEnd())
        Return port
    End Function

    Public Shared Sub StopAll()
        SyncLock Gate
            For Each p In Servers
                Try
                    If Not p.HasExited Then p.Kill()
                Catch
                End Try
            Next
            Servers.Clear()
            mSharedPort = 0
        End SyncLock
    End Sub

End Class
