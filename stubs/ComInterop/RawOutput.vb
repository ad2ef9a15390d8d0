' Stand-in for raw printing through the Windows spooler (winspool), which RawDataPrinter.Printer
' and RawPrinterHelper hand their bytes to and which can't be had here: the bytes go straight to
' the port (device) or file named as the printer.
Imports System.IO

Friend Module RawOutput

    ''' <summary>
    ''' Writes data, one byte per character, to the port (such as /dev/usb/lp0) or file named by
    ''' printerName, a file being added to at its end. Returns the number of bytes written.
    ''' </summary>
    Function Send(ByVal printerName As String, ByVal data As String) As Integer
        Dim target As String = If(printerName, "")
        If Path.DirectorySeparatorChar = "/"c Then target = target.Replace("\"c, "/"c)
        If target = "" Then Throw New IOException("No printer port or file is named.")
        If Not File.Exists(target) AndAlso (Not target.Contains(Path.DirectorySeparatorChar) OrElse Not Directory.Exists(Path.GetDirectoryName(Path.GetFullPath(target)))) Then
            Throw New IOException("The printer port or file " & printerName & " can't be found.")
        End If
        Dim bytes(If(data, "").Length - 1) As Byte
        For i As Integer = 0 To bytes.Length - 1
            Dim c As Integer = AscW(data(i))
            bytes(i) = CByte(If(c < 256, c, AscW("?"c)))
        Next
        Using fs As New FileStream(target, FileMode.OpenOrCreate, FileAccess.Write)
            If fs.CanSeek Then fs.Seek(0, SeekOrigin.End)
            fs.Write(bytes, 0, bytes.Length)
        End Using
        Return bytes.Length
    End Function

End Module
