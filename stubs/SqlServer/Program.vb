' Stand-in for Microsoft SQL Server: a console program that listens on 127.0.0.1 and answers
' System.Data.SqlClient over TDS 7.4, keeping each catalog in one SQLite file (see README.md).
'
' Command line: SqlServer.exe PORT [--data FOLDER] [--catalog NAME --script FILE]
'   --data     folder that holds one NAME.db file per catalog (default: ./SqlServerData)
'   --catalog  with --script: the catalog is made anew from the T-SQL script (batches split by GO)
'   --parent   process id: the stand-in ends when that process has ended (used by the tests)
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Module Program

    Public DataFolder As String = IO.Path.Combine(Environment.CurrentDirectory, "SqlServerData")

    Function Main(args As String()) As Integer
        If args.Length < 1 Then
            Console.Error.WriteLine("usage: SqlServer.exe PORT [--data FOLDER] [--catalog NAME --script FILE]")
            Return 2
        End If
        Dim port As Integer = CInt(args(0))
        Dim catalog As String = Nothing
        Dim script As String = Nothing
        Dim i As Integer = 1
        While i < args.Length - 1
            Select Case args(i).ToLowerInvariant()
                Case "--data" : DataFolder = IO.Path.GetFullPath(args(i + 1))
                Case "--catalog" : catalog = args(i + 1)
                Case "--script" : script = args(i + 1)
                Case "--parent" : WatchParent(CInt(args(i + 1)))
            End Select
            i += 2
        End While
        IO.Directory.CreateDirectory(DataFolder)

        If script IsNot Nothing Then
            If catalog Is Nothing Then catalog = IO.Path.GetFileNameWithoutExtension(script)
            Dim errors As String = Catalogs.CreateFromScript(catalog, IO.File.ReadAllText(script))
            If errors <> "" Then
                Console.Error.WriteLine(errors)
                Return 1
            End If
        End If

        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" & port & ", data in " & DataFolder)
        Console.Out.Flush()
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim t As New Thread(Sub() RunClient(client))
            t.IsBackground = True
            t.Start()
        Loop
    End Function

    Private Sub WatchParent(pid As Integer)
        Dim t As New Thread(Sub()
                                Do
                                    Thread.Sleep(1000)
                                    Try
                                        If Process.GetProcessById(pid).HasExited Then Exit Do
                                    Catch ex As ArgumentException
                                        Exit Do
                                    End Try
                                Loop
                                Environment.Exit(0)
                            End Sub)
        t.IsBackground = True
        t.Start()
    End Sub

    Private Sub RunClient(client As TcpClient)
        Try
            Using client
                client.NoDelay = True
                Dim conn As New TdsConnection(client.GetStream())
                conn.Run()
            End Using
        Catch ex As Exception
            ' A client that goes away ends only its own connection.
        End Try
    End Sub

End Module
