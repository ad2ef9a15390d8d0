Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports SmartOffice
Imports Xunit

''' <summary>
''' The settings of section "OM" are written under one application name and read
''' under the same one everywhere. A setting copied from the local connection list (SmartOffice.mdb)
''' by ReadAccess reaches a screen whose read asked another name before (frmArtikliTrg read the
''' scale kind under "Petar").
''' </summary>
<RestoresProgramGlobals>
Public Class SettingsTests

    Private Const Nema As String = "<nema>"

    <Fact>
    Public Sub ScaleKindOfTheLocalConfigHidesTheDirectKeyOfTheArticleScreen()
        Dim dir As String = IO.Path.GetDirectoryName(New Uri(GetType(SettingsTests).Assembly.CodeBase).LocalPath)
        While Not IO.File.Exists(IO.Path.Combine(dir, "src", "Baza", "SmartOffice.sql"))
            dir = IO.Path.GetDirectoryName(dir)
        End While
        Dim cn As New SqlConnection(TestDatabase.Start(IO.Path.Combine(dir, "src", "Baza", "SmartOffice.sql")) & ";Persist Security Info=True")
        cn.Open()
        modSmartOffice.myConnection = cn
        modSmartOffice.gUserID = 99999999
        Dim zatvori As EventHandler = Sub(dlg, e) CType(dlg, Form).DialogResult = DialogResult.Cancel
        AddHandler XtraMessageBox.DialogShown, zatvori

        ' The local connection list: connection 1 works with a scale of kind 4 (no direct keys).
        Dim talvenor As String = mSmartOfficeTalvenor
        mSmartOfficeTalvenor = IO.Path.Combine(IO.Path.GetTempPath(), "smart-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(mSmartOfficeTalvenor)
        Dim acc As New ADODB.Connection
        acc.Open("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;")
        acc.Execute("CREATE TABLE Config (ID int, VagaVrsta varchar(50))")
        acc.Execute("INSERT INTO Config (ID, VagaVrsta) VALUES (1, '4')")
        acc.Close()

        ' ReadAccess writes every column of the row; the user's own values are put back afterwards.
        Dim prije As New Dictionary(Of String, String)
        For Each kljuc In {"ID", "VagaVrsta"}
            prije(kljuc) = GetSetting("Bratenex", "OM", kljuc, Nema)
        Next
        Dim f As frmArtikliTrg = Nothing
        Try
            modUpdateBaze.UpdateBaze(True)
            modAccess.ReadAccess(1)
            f = New frmArtikliTrg()
            f.Show()
            Application.DoEvents()
            Assert.False(f.IsDisposed)
            Assert.True(f.GroupBox2.Visible)
            Assert.False(f.nudDirTipka.Visible)
        Finally
            If f IsNot Nothing Then f.Dispose()
            RemoveHandler XtraMessageBox.DialogShown, zatvori
            For Each par In prije
                If par.Value = Nema Then
                    DeleteSetting("Bratenex", "OM", par.Key)
                Else
                    SaveSetting("Bratenex", "OM", par.Key, par.Value)
                End If
            Next
            mSmartOfficeTalvenor = talvenor
        End Try
    End Sub

    ''' <summary>
    ''' The local connection list made as run.sh makes it (the script, then a row with the
    ''' connection alone): the login's copy of the row gives the settings the code reads when none
    ''' is saved. O programu > Postavke shows the saved scale kind in its list and saves it back.
    ''' </summary>
    <Fact>
    Public Sub ANewLocalConfigRowGivesTheCodesDefaultsAndPostavkeKeepsTheScaleKind()
        Dim dir As String = IO.Path.GetDirectoryName(New Uri(GetType(SettingsTests).Assembly.CodeBase).LocalPath)
        While Not IO.File.Exists(IO.Path.Combine(dir, "src", "Baza", "SmartOffice.sql"))
            dir = IO.Path.GetDirectoryName(dir)
        End While
        Dim baza As New SqlConnectionStringBuilder(TestDatabase.Start(IO.Path.Combine(dir, "src", "Baza", "SmartOffice.sql")) & ";Persist Security Info=True")
        modSmartOffice.myConnection = New SqlConnection(baza.ConnectionString)
        modSmartOffice.myConnection.Open()
        modSmartOffice.gUserID = 99999999
        modSmartOffice.IDAktivneKonekcije = 1
        Dim zatvori As EventHandler = Sub(dlg, e) CType(dlg, Form).DialogResult = DialogResult.OK
        AddHandler XtraMessageBox.DialogShown, zatvori
        mSmartOfficeTalvenor = IO.Path.Combine(IO.Path.GetTempPath(), "smart-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(mSmartOfficeTalvenor)
        Dim acc As New ADODB.Connection
        acc.Open("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;")
        acc.Execute(IO.File.ReadAllText(IO.Path.Combine(dir, "src", "Baza", "SmartOffice.mdb.sql")))
        acc.Execute("INSERT INTO Config (ID, Naziv, Server, Baza, ""User"", Password, KonekcijaAuth, DefMT) VALUES (1, 'SmartOffice', '" & baza.DataSource & "', '" & baza.InitialCatalog & "', '" & baza.UserID & "', '" & baza.Password & "', 0, 1)")
        Dim f As frm_setup = Nothing
        Try
            modUpdateBaze.UpdateBaze(True)
            modAccess.ReadAccess(1)
            For Each par In {"Aplikacija=1", "FiskalniDan=1", "IspisiNazivFirmeNaA4=1", "VisinaMemoranduma=2", "RTVerzija=1", "AutoBrojDok=1",
                             "AutoKreiranjeZapisnika=1", "PitajZaPotvrduCjenika=1", "VagaBroj=1", "VagaPort=COM1", "VagaVrsta=1"}
                Dim kv = par.Split("="c)
                Assert.Equal(par, kv(0) & "=" & GetSetting("Bratenex", "OM", kv(0), Nema))
            Next

            acc.Execute("UPDATE Config SET VagaVrsta = '3'")
            modAccess.ReadAccess(1)
            f = New frm_setup()
            f.Show()
            Application.DoEvents()
            Assert.Equal("3", CStr(f.cboVaga_Vrsta.SelectedItem))
            f.btnSpremi.PerformClick()
            Assert.Equal("3", CStr(acc.Execute("SELECT VagaVrsta FROM Config WHERE ID = 1").Fields("VagaVrsta").Value))
        Finally
            If f IsNot Nothing Then f.Dispose()
            acc.Close()
            RemoveHandler XtraMessageBox.DialogShown, zatvori
        End Try
    End Sub

End Class
