' Stand-in for OpenNETCF.Desktop.Communication.RAPI, the ActiveSync (Remote API) link to a
' handheld terminal. No device and no ActiveSync can be had here, so this link always reports
' that no device is connected, and the file calls that need a device fail. Written from the
' program's calls; only the members it uses are here.
Imports System.IO

Namespace Global.OpenNETCF.Desktop.Communication

    Public Class RAPI
        Implements IDisposable

        ''' <summary>No device is ever attached.</summary>
        Public ReadOnly Property DevicePresent As Boolean
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property Connected As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>There is no device to connect to, so the link stays unconnected.</summary>
        Public Sub Connect()
        End Sub

        ''' <summary>The link never connected, so there is nothing to end.</summary>
        Public Sub Disconnect()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        Public Sub CopyFileFromDevice(ByVal LocalFileName As String, ByVal RemoteFileName As String, Optional ByVal Overwrite As Boolean = False)
            NoDevice()
        End Sub

        Public Sub CopyFileToDevice(ByVal LocalFileName As String, ByVal RemoteFileName As String, Optional ByVal Overwrite As Boolean = False)
            NoDevice()
        End Sub

        Public Sub CreateDeviceDirectory(ByVal PathName As String)
            NoDevice()
        End Sub

        Public Sub DeleteDeviceFile(ByVal FileName As String)
            NoDevice()
        End Sub

        Private Shared Sub NoDevice()
            Throw New IOException("No device is connected.")
        End Sub

    End Class

End Namespace
