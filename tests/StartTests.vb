Imports System.Data.SqlClient
Imports SmartOffice
Imports Xunit

''' <summary>
''' The program's start: frmLogin checks the operator against Operateri on the open connection.
''' </summary>
<RestoresProgramGlobals>
Public Class StartTests

    <Fact>
    Public Sub TheSeededOperatorIsAcceptedAndAWrongPasswordRefused()
        Dim dir As String = IO.Path.GetDirectoryName(New Uri(GetType(StartTests).Assembly.CodeBase).LocalPath)
        While Not IO.File.Exists(IO.Path.Combine(dir, "src", "Baza", "SmartOffice.sql"))
            dir = IO.Path.GetDirectoryName(dir)
        End While
        ' The catalog is built from the schema script, which supplies the admin operator used
        ' below.
        Dim cs As String = TestDatabase.Start(IO.Path.Combine(dir, "src", "Baza", "SmartOffice.sql"))

        Dim prijasnja As SqlConnection = modSmartOffice.myConnection
        modSmartOffice.myConnection = New SqlConnection
        Try
            Assert.True(ConnectDB(cs))
            Using login As New frmLogin()
                ' The globals are cleared first, so the refused login is shown to leave gUserID at
                ' 0.
                gUserID = 0
                gUserName = ""
                Assert.False(login.ProvjeriOperatera("admin", "pogresna"))
                Assert.Equal(0L, gUserID)

                ' The right password fills gUserID, gUserName and gAdmin from the seeded row.
                Assert.True(login.ProvjeriOperatera("admin", "admin"))
                Assert.Equal(1L, gUserID)
                Assert.Equal("Admin", gUserName)
                Assert.True(gAdmin)
            End Using
        Finally
            modSmartOffice.myConnection.Close()
            modSmartOffice.myConnection = prijasnja
        End Try
    End Sub

    <Fact>
    Public Sub TheWizardGoesOnOnlyAfterItsConnectionTestOpens()
        Dim baza As New SqlConnectionStringBuilder(TestDatabase.Start())
        ' Port 0 lets the system pick a free port, and stopping the listener at once leaves a port
        ' nobody listens on.
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim mrtviPort As Integer = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()

        Dim talvenor As String = mSmartOfficeTalvenor
        mSmartOfficeTalvenor = IO.Path.Combine(IO.Path.GetTempPath(), "smart-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(mSmartOfficeTalvenor)
        ' Closes each XtraMessageBox as it appears, so the failed test's message needs no click.
        Dim zatvori As EventHandler = Sub(dlg, e) CType(dlg, Form).Close()
        AddHandler DevExpress.XtraEditors.XtraMessageBox.DialogShown, zatvori
        ' The first run: no connection of the program is open yet.
        Dim prijasnja As SqlConnection = modSmartOffice.myConnection
        modSmartOffice.myConnection = New SqlConnection
        Dim f As New frm_setup()
        Dim polje = Function(ime As String) GetType(frm_setup).GetField(ime, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
        Try
            f.Show()
            Assert.False(f.btnDalje1.Enabled)
            ' A 3-second timeout keeps the attempt on the dead port short.
            CType(polje("_ConnectionBuilder"), SqlConnectionStringBuilder).ConnectTimeout = 3
            f.txtServer.Text = "127.0.0.1," & mrtviPort
            f.txtDatabase.Text = baza.InitialCatalog
            f.txtUser.Text = baza.UserID
            f.txtPassword.Text = baza.Password
            f.txtPasswordConfirm.Text = baza.Password

            ' On the dead port the test fails: no connection string is kept and Dalje stays
            ' disabled.
            f.btnTest.PerformClick()
            Assert.False(CBool(polje("KonekcijaOK")))
            Assert.Equal("", CStr(polje("mConnString")))
            Assert.False(f.btnDalje1.Enabled)

            f.txtServer.Text = baza.DataSource
            ' Against the real server the stored string carries its DataSource and Dalje becomes
            ' enabled.
            f.btnTest.PerformClick()
            Assert.True(CBool(polje("KonekcijaOK")))
            Assert.Equal(baza.DataSource, New SqlConnectionStringBuilder(CStr(polje("mConnString"))).DataSource)
            Assert.True(f.btnDalje1.Enabled)
        Finally
            f.Dispose()
            RemoveHandler DevExpress.XtraEditors.XtraMessageBox.DialogShown, zatvori
            mSmartOfficeTalvenor = talvenor
            modSmartOffice.myConnection = prijasnja
        End Try
    End Sub

End Class
