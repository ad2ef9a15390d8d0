' Stand-in for the RawDataPrinter.Printer COM component that modPOSIspisi uses to send a receipt's
' bytes (ESC/POS codes and text) to a receipt printer untouched. The component can't be had here,
' so this class, made by CreateObject("RawDataPrinter.Printer") or New, writes the bytes straight
' to the port (device) or file named as the printer. Written from the program's calls; only the
' members it uses are here.
Imports System.Runtime.InteropServices

Namespace Global.RawDataPrinter

    <ProgId("RawDataPrinter.Printer")>
    Public Class Printer

        ''' <summary>The component's key as the program hands it over; the stand-in has no use for it.</summary>
        Public Property Key As String = ""

        ''' <summary>
        ''' Writes Data, one byte per character, to PrinterName: a port such as /dev/usb/lp0 or a
        ''' file (added to its end). Returns False with ErrorText set when that can't be done.
        ''' The other arguments are the component's print options, which raw output doesn't use.
        ''' </summary>
        Public Function PrintRawData(ByVal Data As String, ByVal DocumentName As String, ByVal PrinterName As String,
                                     ByVal Option1 As Boolean, ByVal Option2 As Integer, ByVal Option3 As Integer, ByVal Option4 As Boolean,
                                     ByVal Option5 As String, ByVal Option6 As String,
                                     ByRef ErrorText As Object, ByRef BytesWritten As Object) As Boolean
            BytesWritten = 0
            Try
                BytesWritten = RawOutput.Send(PrinterName, Data)
                ErrorText = ""
                Return True
            Catch ex As Exception
                ErrorText = ex.Message
                Return False
            End Try
        End Function

    End Class

End Namespace
