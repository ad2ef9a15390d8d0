' Offers the user an application upgrade. The upgrade button records the check time, clears a
' per-user registry value and calls PokreniWyUpdate, which starts the updater executable,
' optionally under domain credentials, and then ends the whole application. If starting fails, the
' registry value is set back to a new-version notice, an error is shown and the login form
' returns. UpgradeAplikacije fills the licence label and then shows this form modally.
#Region "Imports"
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports System
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid
Imports System.Security
Imports System.Security.Cryptography
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports System.Data.SqlClient
Imports System.Threading
Imports System.Net.WebClient
Imports System.Windows.Forms
Imports System.Runtime.CompilerServices
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Runtime.InteropServices
Imports DevExpress.XtraFilterEditor
Imports DevExpress.XtraGrid.Views.Tile
Imports CrystalDecisions.ReportSource
Imports Infragistics.Win.UltraWinGrid
Imports DevExpress.XtraCharts
Imports Microsoft.Win32
#End Region

Public Class frmUpgradeApp
#Region "Load i Unload"
    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        Localizer.Active = New MsgBoxLocalizer
    End Sub
#End Region

#Region "Metode i Funkcije"
    Private Sub btnNadogradnja_Click(sender As Object, e As EventArgs) Handles btnNadogradnja.Click
        Dim oDate As DateTime = DateTime.Now
        ' Stored as a culture-formatted date string under the assembly name, in section Param.
        Call SaveSetting(My.Application.Info.AssemblyName, "Param", "ZadnjaUpgradeProvjera", CStr(oDate))
        ' Cleared before the attempt; the catch block writes the new-version notice back if the
        ' updater cannot be started.
        Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Quarirex", "SOVer", "")
        PokreniWyUpdate(lblUpdatePath.Text, lblAdminUser.Text, lblAdminPwd.Text, lblDomenaNaziv.Text, chkDomena.Checked)
    End Sub
    '
    Public Sub PokreniWyUpdate(ByVal LokacijaUpdate As String, ByVal mUser As String, ByVal mPwd As String, ByVal mDomain As String, ByVal Domena As Boolean)
        'Ažuriranje WyUpdate-om
        Dim wyupdate_domain As String = mDomain
        Dim wyupdate_username As String = mUser
        ' ProcessStartInfo.Password only accepts a SecureString, so the plain password is copied
        ' into one character by character; an empty password gives an empty SecureString.
        Dim wyupdate_password_ss As New System.Security.SecureString
        For Each c As Char In mPwd
            wyupdate_password_ss.AppendChar(c)
        Next
        '
        Dim psi As New ProcessStartInfo
        '
        Poruka(ml_string(5815, "POKREĆEM NADOGRADNJU, PRIČEKAJTE..."))
        ' Lets the pending notice paint before the two-second blocking pause.
        Application.DoEvents()
        Thread.Sleep(2000)
        '
        Try
            ' Both branches build the same start info. Only the domain branch adds credentials,
            ' which .NET accepts only when UseShellExecute is False.
            If Domena = True Then
                psi.Domain = wyupdate_domain
                psi.UserName = wyupdate_username
                psi.Password = wyupdate_password_ss
                psi.FileName = "wyUpdate.exe"
                ' For a location C:\Upd the arguments become /skipinfo -updatepath="C:\Upd"; the
                ' quotes keep a path with spaces as one argument.
                psi.Arguments = "/skipinfo -updatepath=""" + LokacijaUpdate + """"
                psi.UseShellExecute = False
                psi.RedirectStandardOutput = True
                psi.RedirectStandardInput = True
                psi.RedirectStandardError = True
                psi.WorkingDirectory = System.IO.Directory.GetCurrentDirectory()
                ' The End right after the start terminates this application at once, so nothing
                ' after it in the process runs.
                Process.Start(psi)
                End
            Else
                psi.FileName = "wyUpdate.exe"
                psi.Arguments = "/skipinfo -updatepath=""" + LokacijaUpdate + """"
                psi.UseShellExecute = False
                psi.RedirectStandardOutput = True
                psi.RedirectStandardInput = True
                psi.RedirectStandardError = True
                psi.WorkingDirectory = System.IO.Directory.GetCurrentDirectory()
                Process.Start(psi)
                End
            End If
        Catch ex As Exception
            Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Quarirex", "SOVer", ml_string(1392, "POSTOJI NOVIJA VERZIJA APLIKACIJE !"))
            XtraMessageBox.Show(ml_string(5816, "GREŠKA PRI POKRETANJU NADOGRADNJE.") + vbNewLine + vbNewLine + ex.Message, ml_string(3852, "NADOGRADNJA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' On failure, control returns to the login form instead of the application ending.
            frmLogin.Show()
            Me.Close()
        End Try
    End Sub
    '
    Private Sub btnKraj_Click(sender As Object, e As EventArgs) Handles btnKraj.Click
        frmLogin.Show()
        Me.Close()
    End Sub
    '
    Public Sub UpgradeAplikacije()
        lblIDLicence.Text = "ID licence: " & IDlicence
        ' Blocks until the form is closed by one of its buttons or until a successful updater
        ' start ends the process.
        Me.ShowDialog()
    End Sub
#End Region
End Class
