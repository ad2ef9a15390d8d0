Namespace My

    ''' <summary>
    ''' The program's start: frmLogin is the startup form. It hides itself once the main window is
    ''' up, and frm_setup, frmUpgradeApp and the main window's "change employee" show it again, so
    ''' the program ends when its last form closes.
    ''' </summary>
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterAllFormsClose
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.SmartOffice.frmLogin
        End Sub

        ''' <summary>
        ''' The local settings folder (SmartOffice.mdb) is mSmartOfficeTalvenor, C:\Smart by default;
        ''' a folder given as the first command-line argument takes its place, as a full path (Mono
        ''' reads the backslashes of the paths made from it only in a full path).
        ''' </summary>
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Global.Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            If e.CommandLine.Count > 0 Then
                mSmartOfficeTalvenor = IO.Path.GetFullPath(e.CommandLine(0)).TrimEnd("\"c, "/"c)
            End If
        End Sub

    End Class

End Namespace
