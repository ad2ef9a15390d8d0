' Checks a remote version text for this application and, when it is newer or has fewer than four
' dot-separated parts, starts downloading the update zip into the application folder, fetching the
' zip library first if it is missing. download_nove_verzije compares versions and calls _Upd,
' which starts the asynchronous downloads. Exceptions in both routines are swallowed.
Imports OpenNETCF
Imports System.ComponentModel
Imports System.Net
Imports System.IO

Module mod_download_app
    Public Sub download_nove_verzije()
        Try
            Dim client As New WebClient
            ' The file name is the upper-cased assembly name plus the major version, e.g. "App" at
            ' major 2 gives "APP2_ver.txt".
            Dim rFile As New StreamReader(client.OpenRead("http://www.update-server.example/_update/" & My.Application.Info.AssemblyName.ToUpper & My.Application.Info.Version.Major.ToString & "_ver.txt"))

            Dim sLine As String = rFile.ReadToEnd()
            rFile.Close()
            Dim prvi_niz() As String = Split(sLine, ".")
            client.Dispose()
            client = Nothing
            ' Text like "2.1" skips the comparison and still triggers an update.
            If prvi_niz.Length < 4 Then
                _Upd()
                Exit Sub
            End If


            If (CInt(prvi_niz(0)) > My.Application.Info.Version.Major) Or _
                (CInt(prvi_niz(0)) = My.Application.Info.Version.Major And CInt(prvi_niz(1)) > My.Application.Info.Version.Minor) Or _
                (CInt(prvi_niz(0)) = My.Application.Info.Version.Major And CInt(prvi_niz(1)) = My.Application.Info.Version.Minor And _
                CInt(prvi_niz(2)) > My.Application.Info.Version.Build) Or _
                (CInt(prvi_niz(0)) = My.Application.Info.Version.Major And CInt(prvi_niz(1)) = My.Application.Info.Version.Minor And _
                CInt(prvi_niz(2)) = My.Application.Info.Version.Build And CInt(prvi_niz(3)) > My.Application.Info.Version.Revision) Then
                _Upd()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Sub _Upd()
        Try
            Dim mclient As New WebClient
            Dim SEC_DWL_CLI As New WebClient

            AddHandler mclient.DownloadFileCompleted, AddressOf OnDownloadComplete
            AddHandler SEC_DWL_CLI.DownloadFileCompleted, AddressOf OnDownloadComplete

            If Not System.IO.File.Exists(System.AppDomain.CurrentDomain.BaseDirectory & "Ionic.Zip.dll") Then
                SEC_DWL_CLI.DownloadFileAsync(New Uri("http://update-server.example/_update/Ionic.Zip.dll"), System.AppDomain.CurrentDomain.BaseDirectory & "Ionic.Zip.dll")
            End If

            If System.IO.File.Exists(System.AppDomain.CurrentDomain.BaseDirectory & My.Application.Info.AssemblyName & ".zip") Then
                ' Any earlier zip is deleted before the new download starts.
                System.IO.File.Delete(System.AppDomain.CurrentDomain.BaseDirectory & My.Application.Info.AssemblyName & ".zip")
            End If

            ' The server name keeps the assembly name's case and adds the major version, but the
            ' local file omits the version.
            mclient.DownloadFileAsync(New Uri("http://update-server.example/_update/" & My.Application.Info.AssemblyName & My.Application.Info.Version.Major.ToString() & ".zip"), System.AppDomain.CurrentDomain.BaseDirectory & My.Application.Info.AssemblyName & ".zip")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shared by both clients and empty, so download success or failure is never checked.
    ''' </summary>
    Private Sub OnDownloadComplete(ByVal sender As Object, ByVal e As AsyncCompletedEventArgs)
    End Sub


End Module
