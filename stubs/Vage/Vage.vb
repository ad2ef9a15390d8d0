' Stand-in for the scales and their vendors' transfer programs, which can't be had here: the
' command interpreter that runs GW (scale type 1) and xplw (type 2) in the vendor's folder
' (cmd /c ...), and DIGIWTCP (type 4, the labels and the keys), which sends one SM<IP>F<nn>.DAT
' file of its folder to the scale at IP. No scale is reached here: the transfer programs answer as
' a scale that does not respond, and none reads the file it would send. Started through the
' launchers beside it (Vage.vbproj): Vage.exe cmd /c COMMAND ..., Vage.exe DIGIWTCP WR nn IP.
Module Program

    Function Main(args As String()) As Integer
        Select Case If(args.Length > 0, args(0).ToUpperInvariant(), "")
            Case "CMD"
                ' cmd /c runs the one command that follows and ends.
                If args.Length > 2 AndAlso args(1).ToLowerInvariant() = "/c" Then Return Naredba(args(2), args.Skip(3).ToArray())
            Case "DIGIWTCP"
                If args.Length > 3 Then Return Digi(args.Skip(1).ToArray())
        End Select
        Console.Error.WriteLine("usage: Vage.exe cmd /c COMMAND ... | Vage.exe DIGIWTCP WR nn IP")
        Return 2
    End Function

    ''' <summary>One command of cmd /c: SET, or a vendor's transfer program.</summary>
    Private Function Naredba(naziv As String, args As String()) As Integer
        Select Case naziv.ToUpperInvariant()
            Case "SET"
                ' The variable belongs to this shell, which ends with the command.
                Return 0
            Case "GW", "XPLW"
                Console.Error.WriteLine(naziv & " " & String.Join(" ", args) & ": the scale does not answer")
                Return 1
        End Select
        Console.Error.WriteLine("'" & naziv & "' is not recognized as an internal or external command, operable program or batch file.")
        Return 1
    End Function

    ''' <summary>
    ''' DIGIWTCP WR nn IP: the outcome goes to the file result in its folder (the working folder),
    ''' one line of the command and its status; -5 is a scale that can't be reached.
    ''' </summary>
    Private Function Digi(args As String()) As Integer
        IO.File.WriteAllText("result", String.Join(" ", args) & " -5" & vbCrLf)
        Return 1
    End Function

End Module
