' Tests for jobs that touch files or the local folder. Each test points mSmartOfficeTalvenor, or
' the working directory, at a new folder under the temp path, so a file found there can only have
' come from the job under test. Datoteka finds the repository root by walking up from the test
' assembly. NovaBaza uses that root to build a fresh catalog and seed it, and it opens
' modSmartOffice.myConnection, which the forms then query. Button clicks run inside Ishod.Prati,
' which answers the dialogs and message boxes the click opens and records messages and exceptions.
' The compact-database tests first build a SmartOffice.mdb connection list through ADODB and then
' read the SmartOffice.sdf that mod_sqlCompact writes.
Imports System.Data.SqlClient
Imports SmartOffice
Imports Xunit

''' <summary>
''' Jobs that write or read files of their own: an export into the local folder (mSmartOfficeTalvenor,
''' which the code names C:\Smart) and the lines of a calculation read from an .xlsx file.
''' </summary>
<RestoresProgramGlobals>
Public Class LocalFolderTests

    ''' <summary>
    ''' Builds a path under the repository root from its parts. For example, ("tests",
    ''' "kalkulacija.xlsx") gives root\tests\kalkulacija.xlsx. The root is the first ancestor of the
    ''' test assembly's folder that holds src\Baza\SmartOffice.sql.
    ''' </summary>
    Private Shared Function Datoteka(ParamArray dijelovi() As String) As String
        ' CodeBase is a file URI, so LocalPath is needed to turn it into an ordinary path to the
        ' folder the assembly was loaded from.
        Dim dir As String = IO.Path.GetDirectoryName(New Uri(GetType(LocalFolderTests).Assembly.CodeBase).LocalPath)
        ' Climbs one directory per pass. Past the drive root GetDirectoryName yields Nothing, and
        ' Path.Combine then throws, so a checkout without the script ends in an exception.
        While Not IO.File.Exists(IO.Path.Combine(dir, "src", "Baza", "SmartOffice.sql"))
            dir = IO.Path.GetDirectoryName(dir)
        End While
        ' The root is put in front of the caller's parts as one array, so Combine joins them all
        ' in one call.
        Return IO.Path.Combine({dir}.Concat(dijelovi).ToArray())
    End Function

    ''' <summary>A new catalog from the schema script with myConnection open on it; two articles with their EANs and a supplier.</summary>
    Private Shared Sub NovaBaza()
        ' TestDatabase.Start is given the schema script and returns a connection string. The
        ' program-wide myConnection is replaced with one on that catalog before any form is built,
        ' because the forms read through that shared connection.
        modSmartOffice.myConnection = New SqlConnection(TestDatabase.Start(Datoteka("src", "Baza", "SmartOffice.sql")))
        modSmartOffice.myConnection.Open()
        ' The order of the statements matters. The EAN rows find their article by Sifra, so both
        ' articles must exist first, and the seed never depends on which identity values the
        ' catalog hands out.
        For Each zapis As String In {"INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Sifra, Odjel, Porez, PP, Ambalaza) VALUES ('SOK', 9, 1, 'S1', 1, 1, 0, 0)",
                         "INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Sifra, Odjel, Porez, PP, Ambalaza) VALUES ('VODA', 9, 1, 'S2', 1, 1, 0, 0)",
                         "INSERT INTO EAN (EAN, IDArtikla, GlavniEAN) SELECT '3850001', ID, 1 FROM Artikli WHERE Sifra = 'S1'",
                         "INSERT INTO EAN (EAN, IDArtikla, GlavniEAN) SELECT '3850002', ID, 1 FROM Artikli WHERE Sifra = 'S2'",
                         "INSERT INTO Adresar (NazivTvrtke, Dobavljac) VALUES ('DOB A', 1)"}
            Using cmd As New SqlCommand(zapis, modSmartOffice.myConnection)
                cmd.ExecuteNonQuery()
            End Using
        Next
    End Sub

    <Fact>
    Public Sub ProdajaMTGodinaMjesecExportWritesItsFileIntoTheLocalFolder()
        NovaBaza()
        ' The "N" format gives 32 hex digits with no hyphens, so each run writes into its own
        ' empty folder and a file left by an earlier run cannot pass the assertion.
        mSmartOfficeTalvenor = IO.Path.Combine(IO.Path.GetTempPath(), "smart-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(mSmartOfficeTalvenor)
        Dim frm As New frmPregledProdajeMTGodinaDan()
        Try
            frm.Show()
            ' Prikazi fills the view first, so the export has rows to write.
            frm.btnPrikazi.PerformClick()
            ' Yes answers the question the export asks; any dialog without a Yes button falls back
            ' to No, Cancel or OK.
            Dim izvoz As Ishod = Ishod.Prati(Sub() frm.btnExportExcel.PerformClick(), odgovor:=DialogResult.Yes)

            Assert.Empty(izvoz.Greske)
            ' On failure, the Ishod text shows which forms, messages and errors the export
            ' produced.
            Assert.True(IO.File.Exists(IO.Path.Combine(mSmartOfficeTalvenor, "PregledMT_god_mjesec.xls")), izvoz.ToString())
        Finally
            frm.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ProdajaGrupeArtikalaIspisPrintsTheChartPicturesSavedInTheLocalFolder()
        NovaBaza()
        mSmartOfficeTalvenor = IO.Path.Combine(IO.Path.GetTempPath(), "smart-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(mSmartOfficeTalvenor)
        Dim frm As New frmPregledRealizacijeUodnosuNaUkupanPromet()
        Try
            frm.Show()
            frm.btnPrikazi.PerformClick()
            ' The print is followed with the default answer No. The check is on the files it
            ' leaves and on the report it hands to frmCR.
            Dim ispis As Ishod = Ishod.Prati(Sub() frm.btnIspis.PerformClick())

            Assert.True(IO.File.Exists(IO.Path.Combine(mSmartOfficeTalvenor, "Graf1.Jpg")), ispis.ToString())
            ' frmCR is the program's default instance, so the report shown in its viewer can be
            ' read after the click. TryCast yields Nothing for a report of another type, which
            ' fails the NotNull check.
            Dim rpt = TryCast(SmartOffice.My.MyProject.Forms.frmCR.CrystalReportViewer1.ReportSource, rptPregledCiljaneGrupe)
            Assert.NotNull(rpt)
            ' The first cell of the chart subreport's first table must hold exactly the bytes of
            ' Graf2.Jpg, so the picture that is printed is the one saved in the folder.
            Assert.Equal(CType(rpt.Subreports("subrptPregledCiljaneGrupeGraf2").Tables(0).Rows(0)(0), Byte()), IO.File.ReadAllBytes(IO.Path.Combine(mSmartOfficeTalvenor, "Graf2.Jpg")))
        Finally
            ' The default frmCR outlives this form, so it is closed here to keep the next test
            ' from seeing this report.
            SmartOffice.My.MyProject.Forms.frmCR.Close()
            frm.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub UcitajKalkExcelReadsTheLinesOfAnXlsx()
        NovaBaza()
        ' gUserID is program-wide; the old value is saved here and restored in Finally, so later
        ' tests still see the logged-in user.
        Dim korisnik As Long = modSmartOffice.gUserID
        modSmartOffice.gUserID = 99999999
        Dim frm As New frmImportKalkulacijeXLS()
        Try
            frm.Show()
            ' datoteka makes Ishod type this path into the Open file dialog the load shows,
            ' instead of cancelling that dialog.
            Dim ucitaj As Ishod = Ishod.Prati(Sub() frm.btnUcitaj.PerformClick(), datoteka:=Datoteka("tests", "kalkulacija.xlsx"))
            ' Neither a notice nor an exception may come out of the load.
            Assert.True(ucitaj.Poruke.Count = 0 AndAlso ucitaj.Greske.Count = 0, ucitaj.ToString())
            Dim stavke As DataTable = CType(frm.dgvStavke.DataSource, DataTable)
            Assert.Equal({"SOK", "VODA"}, stavke.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("Naziv"))).ToArray())
            ' The net purchase price is FC less Rabat percent. For example, FC 10 with Rabat 10
            ' gives 10 × (1 − 10/100) = 9.
            Assert.Equal({9D, 2D}, stavke.Rows.Cast(Of DataRow)().Select(Function(r) CDec(r("FC")) * (1 - CDec(r("Rabat")) / 100)).ToArray())
            Assert.Equal({15D, 5D}, stavke.Rows.Cast(Of DataRow)().Select(Function(r) CDec(r("MPC"))).ToArray())
        Finally
            frm.Dispose()
            modSmartOffice.gUserID = korisnik
        End Try
    End Sub

    ''' <summary>SmartOffice.sdf made again from the local connection list holds each connection once.</summary>
    <Fact>
    Public Sub CreateCompactDatabaseAgainKeepsOneCopyOfEachConnection()
        ' CreateDirectory returns the DirectoryInfo, so the folder is created and its full path
        ' stored in one step.
        mSmartOfficeTalvenor = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "smart-" & Guid.NewGuid().ToString("N"))).FullName
        Dim acc As New ADODB.Connection
        acc.Open("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;")
        ' The whole schema script is sent as a single Execute against the Access file.
        acc.Execute(IO.File.ReadAllText(Datoteka("src", "Baza", "SmartOffice.mdb.sql")))
        ' The four columns are added with DEFAULT 0, so the Config row inserted next gets 0 in
        ' each of them.
        For Each stupac In {"TSDC", "radniDir", "ArtiklUCjenik", "cjenik_podbroj"}
            acc.Execute("ALTER TABLE Config ADD " & stupac & " int DEFAULT 0")
        Next
        ' Only ID is given; every other column of the row takes its default.
        acc.Execute("INSERT INTO Config (ID) VALUES (1)")
        acc.Close()
        ' CreateCompactDatabase runs twice in a row, so the second run meets the .sdf the first
        ' one wrote. Zatvori then closes whatever either run left open.
        Ishod.Prati(Sub()
                        mod_sqlCompact.CreateCompactDatabase()
                        mod_sqlCompact.CreateCompactDatabase()
                    End Sub).Zatvori()
        Dim cn As New System.Data.SqlServerCe.SqlCeConnection("DataSource=""" & mSmartOfficeTalvenor & "\SmartOffice.sdf""")
        cn.Open()
        ' A scrollable result set is read twice: the first Read must find a row and the second
        ' must not, so Config holds exactly one row.
        Dim redovi = New System.Data.SqlServerCe.SqlCeCommand("select id from Config", cn).ExecuteResultSet(System.Data.SqlServerCe.ResultSetOptions.Scrollable)
        Assert.True(redovi.Read())
        Assert.False(redovi.Read())
        cn.Close()
    End Sub

    ''' <summary>A connection whose numeric settings are empty (Null) is still copied into SmartOffice.sdf.</summary>
    <Fact>
    Public Sub CreateCompactDatabaseCopiesAConnectionWithEmptyNumbers()
        mSmartOfficeTalvenor = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "smart-" & Guid.NewGuid().ToString("N"))).FullName
        Dim acc As New ADODB.Connection
        acc.Open("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;")
        acc.Execute(IO.File.ReadAllText(Datoteka("src", "Baza", "SmartOffice.mdb.sql")))
        For Each stupac In {"TSDC", "radniDir", "ArtiklUCjenik", "cjenik_podbroj"}
            ' Without a DEFAULT, the added columns stay Null in the row inserted below.
            acc.Execute("ALTER TABLE Config ADD " & stupac & " int")
        Next
        acc.Execute("INSERT INTO Config (ID) VALUES (1)")
        acc.Close()
        Ishod.Prati(Sub() mod_sqlCompact.CreateCompactDatabase()).Zatvori()
        Dim cn As New System.Data.SqlServerCe.SqlCeConnection("DataSource=""" & mSmartOfficeTalvenor & "\SmartOffice.sdf""")
        cn.Open()
        ' One readable row shows that the row with Null numbers was copied.
        Assert.True(New System.Data.SqlServerCe.SqlCeCommand("select id from Config", cn).ExecuteResultSet(System.Data.SqlServerCe.ResultSetOptions.Scrollable).Read())
        cn.Close()
    End Sub

    ''' <summary>The rows LoadTable puts into SmartOffice.sdf of the working folder are read back without an error.</summary>
    <Fact>
    Public Sub ReadRecordsReadsTheRowsOfLoadTable()
        Dim radni As String = Environment.CurrentDirectory
        ' The connection string below names SmartOffice.sdf without a folder, so the working
        ' directory decides where the file lives. It is moved to a new temp folder and put back in
        ' Finally.
        Environment.CurrentDirectory = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "smart-" & Guid.NewGuid().ToString("N"))).FullName
        Try
            Dim cs As String = "DataSource=""SmartOffice.sdf""; Password='x'"
            ' An empty database protected with the same password as cs is created before the
            ' module's routines run against it.
            Call New System.Data.SqlServerCe.SqlCeEngine(cs).CreateDatabase()
            Dim ishod As Ishod = Ishod.Prati(Sub()
                                                 ' The order is required: the table is created, then
                                                 ' filled by LoadTable, then read by ReadRecords.
                                                 mod_sqlCompact.CreateTable(cs)
                                                 mod_sqlCompact.LoadTable()
                                                 mod_sqlCompact.ReadRecords()
                                             End Sub)
            ishod.Zatvori()
            ' Any message box raised by the three calls counts as a failure.
            Assert.Empty(ishod.Poruke)
        Finally
            Environment.CurrentDirectory = radni
        End Try
    End Sub

    ''' <summary>FileInUse only asks: a file that nobody holds open is still there afterwards.</summary>
    <Fact>
    Public Sub FileInUseKeepsAFileThatIsNotOpen()
        ' GetTempFileName creates an empty file, so the file exists and no handle to it is open.
        Dim datoteka As String = IO.Path.GetTempFileName()
        Try
            Assert.False(modSmartOffice.FileInUse(datoteka))
            Assert.True(IO.File.Exists(datoteka))
        Finally
            IO.File.Delete(datoteka)
        End Try
    End Sub

End Class
