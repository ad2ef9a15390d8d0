' Stand-in for RawPrinterHelper (the RawPrinterHelperClass library), through which the label and
' price-tag screens send printer commands to the label printer untouched. It hands them to the
' Windows spooler, which can't be had here, so the text goes straight to the port or file named
' as the printer (see RawOutput). Written from the program's calls; only the member it uses is here.

Public Class RawPrinterHelper

    ''' <summary>Sends text to the printer named; False when it can't be written there.</summary>
    Public Shared Function SendStringToPrinter(ByVal szPrinterName As String, ByVal szString As String) As Boolean
        Try
            RawOutput.Send(szPrinterName, szString)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
