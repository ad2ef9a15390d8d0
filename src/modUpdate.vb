' Checks a remote SQL Server update database for a newer release of the application named by
' NazivApp and, depending on the licence row's flags, offers or forces an upgrade through
' frmUpgradeApp. Control passes through several stages: an optional time throttle, then the
' licence and latest-release queries, then a major.minor.build comparison with the running
' assembly. If a release is newer, the change notes are gathered, a notice is written to the HKCU
' registry and the dialog is filled and shown. State is shared with other calls through the
' "Param" application settings (TimeOutProvjere) and the registry value NazivApp & "Ver".
Imports System.Data.SqlClient
Imports Microsoft.Win32
Module modUpdate
    Public Sub ProvjeriUpdateApp(ByVal mNakonRacuna As Boolean, ByVal RazlicitaVerzijaNaIstojBazi As Boolean, ByVal NazivApp As String, ByVal PrikaziFormuNoveVerzije As Boolean)
        'mNakonRacuna = True ako je metoda pozvana nakon ispisa računa
        'mNakonRacuna = False ako je metoda pozvana prilikom pokretanja Form_Main
        Dim Nadogradjen As Boolean = False
        ' Filled from the licence row and passed only to labels and the checkbox on frmUpgradeApp.
        Dim mAdminUser As String = "", mAdminPwd As String = "", mDomena As Boolean = False, mDomenaNaziv As String = ""
        Dim mTimeOutProvjere As Integer = 0
        Dim mObavijestUpdate As Boolean = False
        Dim dtSmartUpd As New DataTable, dtPromjene As New DataTable
        Dim NovaVerzijaAplikacije As Boolean = False, mObavezanUpgrade As Boolean = False
        Dim mUpdatePath As String = ""
        ' RazlikaVremena holds the time of the last update check read from the settings, not a
        ' time span.
        Dim ObavijestOstvareneVerzije As String = "", RazlikaVremena As DateTime
        Try

            ' The throttle applies only to calls made after a receipt while versions on the
            ' database agree; a startup call or a version mismatch always goes on to the server.
            If RazlicitaVerzijaNaIstojBazi = False Then
                If mNakonRacuna = True Then
                    If GetSetting(My.Application.Info.AssemblyName, "Param", "ZadnjaUpgradeProvjera", "") = "" Then
                        ' With no stored timestamp, midnight on 1 Jan 1900 is used, so the minute
                        ' difference is huge and the check goes ahead.
                        RazlikaVremena = CDate(CStr(DateSerial(1900, 1, 1)) & " " & CStr(TimeSerial(0, 0, 0)))
                    Else
                        RazlikaVremena = Convert.ToDateTime(GetSetting(My.Application.Info.AssemblyName, "Param", "ZadnjaUpgradeProvjera", ""))
                    End If
                    ' TimeOutProvjere is in minutes: last check at 10:00, timeout 5, now 10:03
                    ' gives 3 < 5, so the method returns; a timeout of 0 never skips.
                    mTimeOutProvjere = CInt(GetSetting(My.Application.Info.AssemblyName, "Param", "TimeOutProvjere", "0"))
                    ' A non-numeric setting would make CInt throw here, which the outermost Catch
                    ' swallows, ending the method silently.
                    If DateDiff(DateInterval.Minute, RazlikaVremena, DateTime.Now) < mTimeOutProvjere Then Exit Sub
                End If
            End If

            ' The connect timeout comes from the TimeOUTNadogradnja setting, 2 seconds by default,
            ' so an unreachable server delays work only briefly.
            Dim ConnectUpdateApp As New SqlConnection("Data Source=mssql.update.example,1433;Initial Catalog=updates;Persist Security Info=True;User ID=updateuser;Password=<password>;Connect Timeout=" & GetSetting(My.Application.Info.AssemblyName, "Param", "TimeOUTNadogradnja", "2"))
            frmRadim.Close()
            '*********************************************************************************************    NADOGRADNJA    *********************************************************************************************
            Dim ArrVer(2) As String, istVerMaj As Integer = 0, istVerMin As Integer = 0, istVerBuild As Integer = 0
            Dim VerMajor As Integer = My.Application.Info.Version.Major
            Dim VerMinor As Integer = My.Application.Info.Version.Minor
            Dim VerBuild As Integer = My.Application.Info.Version.Build
            Try
                If ConnectUpdateApp.State = ConnectionState.Open Then ConnectUpdateApp.Close()
                Try
                    ConnectUpdateApp.Open()
                Catch ex As Exception
                    If ConnectUpdateApp.State = ConnectionState.Open Then ConnectUpdateApp.Close()
                    ' After a failed connection the throttle is set to 5 minutes, so after-receipt
                    ' calls in that window skip the attempt.
                    SaveSetting(My.Application.Info.AssemblyName, "Param", "TimeOutProvjere", 5) 'ako se preko mob internet provaljuje
                    ' When installs on the same database differ in version and no upgrade is
                    ' reachable, the application cannot continue and is terminated with End.
                    If RazlicitaVerzijaNaIstojBazi = True Then
                        CMessageBox.Show(MLString.ml_string(6318, "NE MOGU SE SPOJITI NA SERVER ZA NADOGRADNJU."), MLString.ml_string(3852, "NADOGRADNJA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                        CMessageBox.Show(MLString.ml_string(6319, "NA ISTOJ BAZI PODATAKA SU PRIMJEĆENE RAZLIČITE VERZIJE APLIKACIJE.") & ControlChars.NewLine & ControlChars.NewLine & MLString.ml_string(6320, "ZBOG NEMOGUĆNOSTI AŽURIRANJA NA NOVU VERZIJU APLIKACIJA ĆE SE UGASITI!"), MLString.ml_string(6321, "AŽURIRANJE APLIKACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                        frmRadim.Radim(MLString.ml_string(6322, "GASIM APLIKACIJU ..."))
                        ' DoEvents lets the "closing" message paint before End stops the process.
                        My.Application.DoEvents()
                        End
                    End If
                    ' In the normal case a failed connection just ends the check without any
                    ' message.
                    Exit Sub
                End Try

                Dim dtLicence As New DataTable, cmdLicence As New SqlCommand, ListaVerzija As SqlDataReader
                ' A CommandTimeout of 0 lets the query run with no time limit, unlike the short
                ' connect timeout.
                cmdLicence.CommandTimeout = 0
                cmdLicence.Connection = ConnectUpdateApp
                cmdLicence.CommandText = "Select TOP 1 * from LicData where IDLicence=@IDLicence"
                cmdLicence.Parameters.AddWithValue("@IDLicence", IDlicence)
                ListaVerzija = cmdLicence.ExecuteReader
                ' Load reads all rows and closes the reader once its result set is consumed,
                ' freeing the connection for the next command.
                dtLicence.Load(ListaVerzija) : ListaVerzija = Nothing

                Dim dtSUpd As New DataTable, cmdSUpd As New SqlCommand
                cmdSUpd.CommandTimeout = 0
                cmdSUpd.Connection = ConnectUpdateApp
                ' Only the most recent release row for this application, by Datum, is considered.
                cmdSUpd.CommandText = "Select TOP 1 * from SmartUpd where Aplikacija=@Aplikacija order by Datum desc"
                cmdSUpd.Parameters.AddWithValue("@Aplikacija", If(NazivApp, ""))
                ListaVerzija = cmdSUpd.ExecuteReader
                dtSUpd.Load(ListaVerzija) : ListaVerzija = Nothing

                ' A missing licence row is fatal: the error dialog is shown and the process ends,
                ' even though the release query has already run.
                If dtLicence.Rows.Count = 0 Then
                    If ConnectUpdateApp.State = ConnectionState.Open Then ConnectUpdateApp.Close()
                    CMessageBox.Show(MLString.ml_string(6065, "DOŠLO JE DO SISTEMSKE POGREŠKE.") & ControlChars.NewLine & MLString.ml_string(6066, "NASTAVAK RADA NIJE MOGUĆ") & ControlChars.NewLine & ControlChars.NewLine & MLString.ml_string(6067, "MOLIMO VAS KONTAKTIRAJTE SERVIS."), "SmartOffice", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End
                End If

                ' With no release rows for the application there is nothing to compare, so the
                ' check ends quietly.
                If dtSUpd.Rows.Count = 0 Then
                    If ConnectUpdateApp.State = ConnectionState.Open Then ConnectUpdateApp.Close()
                    Exit Sub
                Else
                    mUpdatePath = dtSUpd.Rows(0).Item("UpdatePath")
                    ' Verzija must have three dot-separated numeric parts; fewer parts or
                    ' non-numbers throw and reach the "GREŠKA PRI NADOGRADNJI" handler.
                    ArrVer = Split(dtSUpd.Rows(0).Item("Verzija"), ".")
                    istVerMaj = ArrVer(0) : istVerMin = ArrVer(1) : istVerBuild = ArrVer(2)
                    ' Parts are compared in order: server 2.3.10 against local 2.3.9 is newer by
                    ' the third branch, while 2.2.50 against 2.3.0 matches no branch.
                    If istVerMaj > VerMajor Then
                        NovaVerzijaAplikacije = True
                    ElseIf istVerMaj = VerMajor And istVerMin > VerMinor Then
                        NovaVerzijaAplikacije = True
                    ElseIf istVerMaj = VerMajor And istVerMin = VerMinor And istVerBuild > VerBuild Then
                        NovaVerzijaAplikacije = True
                    End If
                    If NovaVerzijaAplikacije = True Then
                        ' A release whose Datum lies in the future is not offered until that
                        ' moment passes.
                        If DateTime.Now < dtSUpd.Rows(0).Item("Datum") Then
                            If ConnectUpdateApp.State = ConnectionState.Open Then ConnectUpdateApp.Close()
                            Exit Sub
                        Else
                            ' cmdLicence is reused, so parameters added earlier, including
                            ' @IDLicence, stay attached; each later query adds to them.
                            cmdLicence.CommandText = "Select * from SmartUpd where Aplikacija=@Aplikacija and Verzija=@Verzija"
                            cmdLicence.Parameters.AddWithValue("@Aplikacija", If(NazivApp, ""))
                            ' The installed version is rebuilt as text, e.g. "2.3.9", to match the
                            ' stored Verzija format.
                            cmdLicence.Parameters.AddWithValue("@Verzija", VerMajor & "." & VerMinor & "." & VerBuild)
                            ListaVerzija = cmdLicence.ExecuteReader
                            dtSmartUpd.Load(ListaVerzija) : ListaVerzija = Nothing
                            ' If the installed version has no row, every release is listed;
                            ' otherwise only releases dated after it.
                            If dtSmartUpd.Rows.Count = 0 Then
                                'Izlistavaju se zadnje promjene
                                cmdLicence.CommandText = "Select * from SmartUpd where Aplikacija=@Aplikacija order by Datum desc"
                                ListaVerzija = cmdLicence.ExecuteReader
                                dtPromjene.Load(ListaVerzija) : ListaVerzija = Nothing
                            Else
                                'Izlistavaju se promjene koje se dogodile poslje aktualne verzije
                                cmdLicence.CommandText = "Select * from SmartUpd where Aplikacija=@Aplikacija and Datum > @Datum order by Datum desc"
                                ' The installed release's date is sent as formatted text and
                                ' compared on the server against Datum.
                                cmdLicence.Parameters.AddWithValue("@Datum", Format(dtSmartUpd.Rows(0).Item("Datum"), "yyyy-MM-dd HH:mm:ss"))
                                ListaVerzija = cmdLicence.ExecuteReader
                                dtPromjene.Load(ListaVerzija) : ListaVerzija = Nothing
                            End If
                        End If
                    Else
                        ' No newer version: the registry notice for this application is cleared.
                        Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Vdo", NazivApp & "Ver", "")
                        If ConnectUpdateApp.State = ConnectionState.Open Then ConnectUpdateApp.Close()
                        Exit Sub
                    End If
                End If

                ' The notice lists each release newest first as date, version, description and a
                ' separator line.
                For i As Integer = 0 To dtPromjene.Rows.Count - 1
                    ObavijestOstvareneVerzije = ObavijestOstvareneVerzije & Format(dtPromjene.Rows(i).Item("Datum"), "dd.MM.yyyy") & MLString.ml_string(6323, " - ( Verzija: ") & dtPromjene.Rows(i).Item("Verzija") & " )" & ControlChars.NewLine & dtPromjene.Rows(i).Item("Opis") & ControlChars.NewLine & "-------------------------------------------------------------------------------------------------------------------------------" & ControlChars.NewLine & ControlChars.NewLine
                Next
                ' These licence fields are converted implicitly; a NULL in any of them throws and
                ' ends in the error handler.
                Nadogradjen = dtLicence.Rows(0).Item("Upgrade")
                mObavezanUpgrade = dtLicence.Rows(0).Item("ObavezanUpgrade")
                mAdminUser = dtLicence.Rows(0).Item("AdminUser")
                mAdminPwd = dtLicence.Rows(0).Item("AdminPwd")
                mDomena = dtLicence.Rows(0).Item("Domena")
                mDomenaNaziv = dtLicence.Rows(0).Item("DomenaNaziv")
                mTimeOutProvjere = dtLicence.Rows(0).Item("TimeOutProvjere")
                ' The server's throttle value is saved, replacing the 5 minutes written after any
                ' earlier failed connection.
                SaveSetting(My.Application.Info.AssemblyName, "Param", "TimeOutProvjere", mTimeOutProvjere)
                mObavijestUpdate = dtLicence.Rows(0).Item("ObavijestUpdate")

                If istVerMaj > VerMajor Then
                    NovaVerzijaAplikacije = True
                ElseIf istVerMaj = VerMajor And istVerMin > VerMinor Then
                    NovaVerzijaAplikacije = True
                ElseIf istVerMaj = VerMajor And istVerMin = VerMinor And istVerBuild > VerBuild Then
                    NovaVerzijaAplikacije = True
                End If

                ' The registry value carries the "new version" text only when the licence enables
                ' update notices.
                If mObavijestUpdate = True Then
                    Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Vdo", NazivApp & "Ver", "POSTOJI NOVIJA VERZIJA APLIKACIJE !")
                Else
                    Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Vdo", NazivApp & "Ver", "")
                End If

                ' When the licence does not allow upgrading, the dialog is at most informational,
                ' with the upgrade button disabled, and appears only if notices are enabled and
                ' the caller asked for it.
                If Nadogradjen = False Then
                    If mObavijestUpdate = True Then
                        If ConnectUpdateApp.State = ConnectionState.Open Then ConnectUpdateApp.Close()
                        If PrikaziFormuNoveVerzije = True Then
                            frmUpgradeApp.btnKraj.Enabled = True
                            frmUpgradeApp.btnNadogradnja.Enabled = False
                            frmUpgradeApp.txtObavijest.Text = ObavijestOstvareneVerzije
                            frmUpgradeApp.chkDomena.Checked = mDomena
                            frmUpgradeApp.lblDomenaNaziv.Text = mDomenaNaziv
                            frmUpgradeApp.lblAdminUser.Text = mAdminUser
                            frmUpgradeApp.lblAdminPwd.Text = mAdminPwd
                            frmUpgradeApp.lblUpdatePath.Text = mUpdatePath
                            frmUpgradeApp.ShowDialog()
                            Exit Sub
                        Else
                            Exit Sub
                        End If
                    Else
                        If ConnectUpdateApp.State = ConnectionState.Open Then ConnectUpdateApp.Close()
                        Exit Sub
                    End If
                Else
                    ' For a mandatory upgrade the close button is disabled, so the dialog can only
                    ' be left through the upgrade path.
                    If mObavezanUpgrade = True Then
                        frmUpgradeApp.btnKraj.Enabled = False : frmUpgradeApp.btnNadogradnja.Enabled = True : frmUpgradeApp.txtObavijest.Text = ObavijestOstvareneVerzije
                        frmUpgradeApp.chkDomena.Checked = mDomena : frmUpgradeApp.lblDomenaNaziv.Text = mDomenaNaziv
                        frmUpgradeApp.lblAdminUser.Text = mAdminUser : frmUpgradeApp.lblAdminPwd.Text = mAdminPwd
                        frmUpgradeApp.lblUpdatePath.Text = mUpdatePath
                        frmUpgradeApp.ShowDialog()
                    ElseIf Nadogradjen = True Then
                        frmUpgradeApp.btnKraj.Enabled = True : frmUpgradeApp.btnNadogradnja.Enabled = True : frmUpgradeApp.txtObavijest.Text = ObavijestOstvareneVerzije
                        frmUpgradeApp.chkDomena.Checked = mDomena : frmUpgradeApp.lblDomenaNaziv.Text = mDomenaNaziv
                        frmUpgradeApp.lblAdminUser.Text = mAdminUser : frmUpgradeApp.lblAdminPwd.Text = mAdminPwd
                        frmUpgradeApp.lblUpdatePath.Text = mUpdatePath
                        frmUpgradeApp.ShowDialog()
                    End If
                End If
                ' The connection stays open while the dialog above is shown and is closed only
                ' after ShowDialog returns.
                If ConnectUpdateApp.State = ConnectionState.Open Then ConnectUpdateApp.Close()
            Catch ex As Exception
                ' Any failure in the queries, the version parsing or the field conversions ends
                ' here with one generic message.
                CMessageBox.Show(MLString.ml_string(6324, "GREŠKA PRI NADOGRADNJI"), MLString.ml_string(3852, "NADOGRADNJA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                If ConnectUpdateApp.State = ConnectionState.Open Then ConnectUpdateApp.Close()
            End Try
        Catch ex As Exception

        End Try
    End Sub
End Module
