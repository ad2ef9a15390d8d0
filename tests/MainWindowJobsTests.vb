' Tests that start the whole program once and then exercise the commands of its main window,
' together with the helpers they share. GlavniProzorFixture builds a catalog and a local Access
' connection list, seeds an open fiscal day and a customer, and logs in through frmLogin. Tests
' then reach the main window, the catalog and the login's cultures through the fixture. Ishod
' wraps each user action: a timer on the UI thread records every new form and answers modal ones
' while the action runs, and it collects the exceptions the message loop reports. PoRedu sorts the
' test cases by display name, so the shared program state builds up in the same order on every
' run. MainWindowJobsTests clicks each ribbon command, checks what it opens, and runs scenario
' tests that seed rows, drive a screen, check the catalog and delete their rows.
Imports System.Data.SqlClient
Imports DevExpress.XtraBars
Imports SmartOffice
Imports Xunit
Imports Xunit.Abstractions

''' <summary>
''' The program as it starts: a new catalog from the schema script, the local connection list
''' (SmartOffice.mdb) pointing at it, and frmLogin's own login of the seeded operator admin, which
''' upgrades the catalog (UpdateBaze), runs InitGlavneForme and shows the main window.
''' </summary>
Public Class GlavniProzorFixture
    Implements IDisposable

    ''' <summary>The main window, the program's default instance, once the login has shown it.</summary>
    Public ReadOnly Glavni As frmGlavniForm
    ''' <summary>What the start showed on its way (message boxes and dialogs).</summary>
    Public ReadOnly Start As Ishod
    ''' <summary>The culture the login set for the chosen language; the program's one UI thread keeps it.</summary>
    Public ReadOnly Kultura As Globalization.CultureInfo
    ''' <summary>
    ''' The UI culture the login left on the UI thread; tests copy it onto their own thread together
    ''' with Kultura.
    ''' </summary>
    Public ReadOnly KulturaSucelja As Globalization.CultureInfo
    ''' <summary>
    ''' The connection string of the catalog, used by Izvrsi and Broj for connections of their own.
    ''' </summary>
    Public ReadOnly Baza As String
    ''' <summary>The program's globals as the fixture found them; put back when it ends.</summary>
    Private ReadOnly mFound As New ProgramGlobals()

    ''' <summary>
    ''' Everything the login reads is prepared before it is shown: the connection list, the catalog
    ''' rows and the saved language.
    ''' </summary>
    Public Sub New()
        ' The same search as LocalFolderTests.Datoteka: up from the test assembly to the folder
        ' that holds src\Baza\SmartOffice.sql.
        Dim dir As String = IO.Path.GetDirectoryName(New Uri(GetType(GlavniProzorFixture).Assembly.CodeBase).LocalPath)
        While Not IO.File.Exists(IO.Path.Combine(dir, "src", "Baza", "SmartOffice.sql"))
            dir = IO.Path.GetDirectoryName(dir)
        End While
        ' The builder splits the connection string, so its server, catalog, user and password can
        ' be written into the Config row below.
        Dim baza As New SqlConnectionStringBuilder(TestDatabase.Start(IO.Path.Combine(dir, "src", "Baza", "SmartOffice.sql")))
        Me.Baza = baza.ConnectionString

        ' The local folder (C:\Smart) with its list of connections, as frm_setup saves it.
        mSmartOfficeTalvenor = IO.Path.Combine(IO.Path.GetTempPath(), "smart-" & Guid.NewGuid().ToString("N"))
        ' The temp folder stands in for C:\Smart for the whole class, and Dispose deletes it.
        IO.Directory.CreateDirectory(mSmartOfficeTalvenor)
        Dim cn As New ADODB.Connection
        cn.Open("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;")
        ' The row the setup wizard (frmKonekcija2) writes; the start's upgrade (UpdateBazeAccess) adds
        ' the later columns with their defaults. MT 1 is the default, the fiscal day is kept and the
        ' shop locks its closed periods (the ribbon shows the lock).
        Dim tekst() As String = {"Naziv", "Server", "Baza", "[User]", "Password", "VagaVrsta", "VagaPort", "VagaBroj", "RTProgram", "RTUlaz", "RTIzlaz", "XMLPath"}
        ' The integer columns of Config; the names in tekst and broj set the column order of both
        ' the CREATE and the INSERT.
        Dim broj() As String = {"ID", "KonekcijaAuth", "App", "DefMT", "Aplikacija", "DefApp", "RTVerzija", "PrijenosVage", "KalkVidNaDok", "AutoGenGastroPlu",
                                "ObavezanIDartiklaVanjski", "ObavezanIDodjelaVanjski", "ObavezanIDPartneraVanjski", "ObavezanIDMTVanjski", "ObavezanIDPlacanjaVanjski",
                                "Orderman", "HotelTuristSoft", "DeviznaKalkulacija", "FiskalniDan", "AutoBrojDok", "PrimkaKalkulacija", "ArtikliDobavDok", "LogoNaDok",
                                "VrstaNC", "Drzava", "ZakljucavanjePoslovanja"}
        ' Only these columns get a value; the others get '' if they are text and 0 if they are
        ' numbers. For example, Server gets the data source of the test catalog and DefMT gets 1.
        Dim vrijednosti As New Dictionary(Of String, String) From {
            {"Naziv", "'Test'"}, {"Server", "'" & baza.DataSource & "'"}, {"Baza", "'" & baza.InitialCatalog & "'"}, {"[User]", "'" & baza.UserID & "'"},
            {"Password", "'" & baza.Password & "'"}, {"ID", "1"}, {"DefMT", "1"}, {"Aplikacija", "1"}, {"FiskalniDan", "1"}, {"VrstaNC", "1"}, {"ZakljucavanjePoslovanja", "1"}}
        ' Text columns come out as varchar(100) and numbers as int, for example "Naziv
        ' varchar(100), …, ID int, …".
        cn.Execute("CREATE TABLE Config (" & String.Join(", ", tekst.Select(Function(c) c & " varchar(100)").Concat(broj.Select(Function(c) c & " int"))) & ")")
        ' The column list and the value list are built from the same sequence, tekst and then
        ' broj, so each value lines up with its column.
        cn.Execute("INSERT INTO Config (" & String.Join(", ", tekst.Concat(broj)) & ") VALUES (" &
                   String.Join(", ", tekst.Select(Function(c) If(vrijednosti.ContainsKey(c), vrijednosti(c), "''")).Concat(broj.Select(Function(c) If(vrijednosti.ContainsKey(c), vrijednosti(c), "0")))) & ")")
        cn.Close()
        ' The till has opened today's fiscal day on MT 1, and the shop has one registered customer.
        Using sql As New SqlConnection(baza.ConnectionString)
            sql.Open()
            ' The dates go in as parameters, so they reach SQL Server as date values whatever the
            ' thread's culture.
            Using cmd As New SqlCommand("INSERT INTO Z (Z, MT, Datum, DatumOtvaranja, Otvoreno, UserOtvaranja, Godina) VALUES (1, 1, @Datum, @Datum, 1, 'admin', @Godina); " &
                                        "INSERT INTO AdresarEvidencijski (Naziv, Kupac, MT) VALUES ('KUPAC 1', 1, 1)", sql)
                cmd.Parameters.AddWithValue("@Datum", Date.Today)
                cmd.Parameters.AddWithValue("@Godina", Date.Today.Year)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        ' The language was chosen on an earlier start.
        SaveSetting(SmartOffice.My.MyProject.Application.Info.AssemblyName, "Param", "Jezik", "1")

        ' The program starts with a closed connection; one another test class left open would be kept by the login (ConnectDB).
        modSmartOffice.myConnection = New SqlConnection()
        ' The program's default frmLogin is used, so its start runs as it does for a user.
        Dim login As frmLogin = SmartOffice.My.MyProject.Forms.frmLogin
        Start = Ishod.Prati(Sub()
                                login.Show()
                                ' Typing waits until the connection combo has an entry selected,
                                ' for up to 10 seconds.
                                Ishod.Cekaj(Function() login.cboKonekcija.SelectedIndex >= 0, 10000)
                                login.txtKorisnik.Text = "admin"
                                login.txtLozinka.Text = "admin"
                                login.btnPrijava.PerformClick()
                            End Sub, 500)
        ' The main window and the cultures are captured after the login, so they are the ones the
        ' login chose.
        Glavni = SmartOffice.My.MyProject.Forms.frmGlavniForm
        Kultura = Threading.Thread.CurrentThread.CurrentCulture
        KulturaSucelja = Threading.Thread.CurrentThread.CurrentUICulture
    End Sub

    ''' <summary>Runs a statement on the catalog the program was started on.</summary>
    Public Sub Izvrsi(sql As String)
        ' A fresh connection runs each call, so a batch of several statements separated by
        ' semicolons goes through in one ExecuteNonQuery.
        Using cn As New SqlConnection(Baza), cmd As New SqlCommand(sql, cn)
            cn.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' OpenForms shrinks as forms are disposed, so the loop runs over a copy.
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        ' An IOException, such as one from a file still held open, is ignored, so the globals are
        ' put back all the same.
        Try
            IO.Directory.Delete(mSmartOfficeTalvenor, True)
        Catch ex As IO.IOException
        End Try
        ' mFound was filled by its initializer, which runs before the constructor body, so it
        ' holds the globals as they were before mSmartOfficeTalvenor and the login changed them.
        mFound.PutBack()
    End Sub

End Class

''' <summary>
''' What a user's action opened: every form that came up (its type name), every message box
''' ("poruka:" and its caption) and every exception that reached the message loop. Modal dialogs
''' and message boxes are answered as they come up: with the answer asked for (No unless told)
''' where the dialog has it, else No, else Cancel, else OK.
''' </summary>
Public Class Ishod

    ''' <summary>
    ''' The names of the forms, in the order they were first seen; message boxes appear as "poruka:"
    ''' and their caption.
    ''' </summary>
    Public ReadOnly Otvoreno As New List(Of String)
    Public ReadOnly Poruke As New List(Of String)
    ''' <summary>
    ''' Exceptions thrown straight out of the action and those the message loop reported through
    ''' Application.ThreadException.
    ''' </summary>
    Public ReadOnly Greske As New List(Of Exception)
    ''' <summary>
    ''' The form objects themselves, so a test can pick a screen out with OfType and Zatvori can
    ''' close them.
    ''' </summary>
    Public ReadOnly Forme As New List(Of Form)
    ''' <summary>The descriptions of the controls of the forms that came up (a report preview's pages give their texts).</summary>
    Public ReadOnly Opisi As New List(Of String)

    ''' <summary>
    ''' The answer tried first on every modal dialog; Prati sets it from its odgovor argument.
    ''' </summary>
    Private mOdgovor As DialogResult = DialogResult.No
    ''' <summary>
    ''' When Nothing, a file dialog is answered like any other modal dialog instead of being given a
    ''' path.
    ''' </summary>
    Private mDatoteka As String

    ''' <summary>
    ''' Runs the action, then pumps messages for pricekaj milliseconds so that work the action
    ''' queued runs before its result is returned.
    ''' </summary>
    Public Shared Function Prati(radnja As Action, Optional pricekaj As Integer = 300, Optional odgovor As DialogResult = DialogResult.No, Optional datoteka As String = Nothing) As Ishod
        Dim ishod As New Ishod With {.mOdgovor = odgovor, .mDatoteka = datoteka}
        ' Forms already open are remembered, so they are not reported as opened by this action.
        Dim prije As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        ' While Pregledaj runs, answering a dialog can let the timer tick again. The flag makes
        ' such a nested tick return at once, so one pass never overlaps another.
        Dim zauzet As Boolean = False
        ' A Windows Forms timer ticks on the UI thread inside any message loop, including the loop
        ' of a modal dialog the action is waiting on. That is how a dialog gets answered while the
        ' action is still blocked in ShowDialog.
        Dim sat As New Timer With {.Interval = 50}
        AddHandler sat.Tick, Sub()
                                 If zauzet Then Return
                                 zauzet = True
                                 Try
                                     ishod.Pregledaj(prije)
                                 Finally
                                     zauzet = False
                                 End Try
                             End Sub
        ' Exceptions thrown in event handlers run by the message loop arrive here rather than at
        ' the Catch around the action.
        Dim greska As Threading.ThreadExceptionEventHandler = Sub(s, e) ishod.Greske.Add(e.Exception)
        AddHandler Application.ThreadException, greska
        sat.Start()
        Try
            Try
                radnja()
            Catch ex As Exception
                ishod.Greske.Add(ex)
            End Try
            ' The condition never holds, so this simply pumps messages for the full wait.
            Cekaj(Function() False, pricekaj)
            ' A last pass after the wait records forms that opened after the final tick.
            ishod.Pregledaj(prije)
        Finally
            sat.Stop()
            sat.Dispose()
            ' The handler is removed, so exceptions from later actions are not added to this
            ' result.
            RemoveHandler Application.ThreadException, greska
        End Try
        Return ishod
    End Function

    ''' <summary>Pumps the message loop until the condition holds or the time is up.</summary>
    Public Shared Sub Cekaj(uvjet As Func(Of Boolean), ms As Integer)
        ' With ms 0 the condition is checked once and nothing is pumped. Each loop pass gives the
        ' loop one DoEvents and sleeps 10 ms, so 300 ms is at most about 30 passes.
        Dim kraj As Date = Date.Now.AddMilliseconds(ms)
        While Not uvjet() AndAlso Date.Now < kraj
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    Private Sub Pregledaj(prije As HashSet(Of Form))
        ' Answering a dialog can close it and change OpenForms, so the pass works on a copy.
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            ' A form the start left hidden (frmLogin) counts once it comes up as a dialog.
            If prije.Contains(f) AndAlso Not (f.Modal AndAlso f.Visible) Then Continue For
            ' A form is recorded once however many ticks see it, but a modal one is answered on
            ' every pass while it stays visible.
            If Not Forme.Contains(f) Then
                Forme.Add(f)
                ' Non-empty accessible descriptions are gathered from every nested control, not
                ' only the form's direct children.
                Opisi.AddRange(Svi(f).Select(Function(c) c.AccessibleDescription).Where(Function(o) Not String.IsNullOrEmpty(o)))
                Dim naziv As String = f.GetType().Name
                ' Message boxes come up as forms of these type names. The caption goes into
                ' Otvoreno, so a box titled KREIRANJE EAN-A is listed as "poruka:KREIRANJE EAN-A",
                ' which is the form the theory's expectations take.
                If naziv = "MessageDialog" OrElse naziv = "MessageBoxForm" Then
                    Poruke.Add(f.Text & ": " & String.Join(" ", Svi(f).OfType(Of Label)().Select(Function(l) l.Text)))
                    Otvoreno.Add("poruka:" & f.Text)
                ElseIf naziv = "frmPoruka" Then
                    ' The program's own notice (Poruka).
                    Poruke.Add("Poruka: " & String.Join(" ", Svi(f).OfType(Of Label)().Select(Function(l) l.Text)))
                    Otvoreno.Add(naziv)
                Else
                    Otvoreno.Add(naziv)
                End If
            End If
            ' Setting DialogResult on a modal form ends its ShowDialog, so the action goes on.
            If f.Modal AndAlso f.Visible Then Odgovori(f)
        Next
    End Sub

    Private Sub Odgovori(f As Form)
        ' Single throws unless the dialog has exactly one drop-down combo and exactly one Open
        ' button.
        If mDatoteka IsNot Nothing AndAlso f.GetType().Name = "DialogForm" AndAlso f.Text = "Open" Then
            ' Mono's file dialog: the file's path is typed as its name and Open is clicked.
            Svi(f).OfType(Of ComboBox)().Single(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = mDatoteka
            Svi(f).OfType(Of Button)().Single(Function(b) b.Text = "Open").PerformClick()
            Return
        End If
        ' The answer is set as the button would set it: a dialog shown again after it was hidden may
        ' still be disabled under Mono, and a disabled button does not click.
        Dim gumbi As List(Of Button) = Svi(f).OfType(Of Button)().ToList()
        ' The first answer that some button of the dialog carries wins. With Yes asked for, a
        ' Yes/No box gets Yes and an OK-only box gets OK. When No is asked for, it is simply tried
        ' twice.
        For Each odgovor In {mOdgovor, DialogResult.No, DialogResult.Cancel, DialogResult.OK}
            If gumbi.Any(Function(b) b.DialogResult = odgovor) Then
                f.DialogResult = odgovor
                Return
            End If
        Next
        ' A dialog with no button carrying any of these results is cancelled.
        f.DialogResult = DialogResult.Cancel
    End Sub

    Private Shared Function Svi(c As Control) As IEnumerable(Of Control)
        ' Walks the control tree depth-first, each control before its children, so controls inside
        ' panels and tab pages are found.
        Return c.Controls.Cast(Of Control)().SelectMany(Function(d) {d}.Concat(Svi(d)))
    End Function

    ''' <summary>Closes what the action left open, answering what the closing asks.</summary>
    Public Sub Zatvori()
        ' Closing runs inside Prati, so questions asked on close are answered with No and their
        ' exceptions are caught; it pumps for 100 ms.
        Prati(Sub()
                  For Each f In Forme
                      If Not f.IsDisposed Then f.Close()
                  Next
              End Sub, 100)
        ' Forms that Close left undisposed, such as ones shown modally or hidden while closing,
        ' are disposed here.
        For Each f In Forme
            If Not f.IsDisposed Then f.Dispose()
        Next
    End Sub

    Public Overrides Function ToString() As String
        ' The one-line summary the tests print and use as assertion messages: opened forms,
        ' messages and the full text of each exception.
        Return "otvoreno: [" & String.Join(", ", Otvoreno) & "]; poruke: [" & String.Join(" | ", Poruke) & "]; greške: [" & String.Join(" | ", Greske.Select(Function(e) e.ToString())) & "]"
    End Function

End Class

''' <summary>
''' Each command of the main window's ribbon, clicked as a user clicks it once the program has
''' started: the screen it opens (an MDI child or a dialog of that type), or for a procedure the
''' message box it asks with, no exception that reaches the message loop and no error message of its own.
''' </summary>
''' <summary>Runs the commands in the order they are listed, so that each run sees the same state.</summary>
Public Class PoRedu
    Implements Xunit.Sdk.ITestCaseOrderer

    ''' <summary>
    ''' DisplayName is compared ordinally, so the order does not depend on the culture. Upper case
    ''' sorts before lower case, so a command named "BarButtonItem1" runs before the "bb_" commands.
    ''' </summary>
    Public Function OrderTestCases(Of TTestCase As Xunit.Abstractions.ITestCase)(testCases As IEnumerable(Of TTestCase)) As IEnumerable(Of TTestCase) Implements Xunit.Sdk.ITestCaseOrderer.OrderTestCases
        Return testCases.OrderBy(Function(t) t.DisplayName, StringComparer.Ordinal)
    End Function
End Class

''' <summary>
''' The orderer is named by type and assembly. As a class fixture, one started program serves every
''' test of the class, and each test sees what the tests before it left.
''' </summary>
<TestCaseOrderer("SmartOffice.Tests.PoRedu", "SmartOffice.Tests")>
<RestoresProgramGlobals>
Public Class MainWindowJobsTests
    Implements IClassFixture(Of GlavniProzorFixture)

    Private ReadOnly mStart As GlavniProzorFixture
    Private ReadOnly mIzlaz As ITestOutputHelper

    ''' <summary>
    ''' xUnit passes in the shared fixture and this test's output helper.
    ''' </summary>
    Public Sub New(start As GlavniProzorFixture, izlaz As ITestOutputHelper)
        mStart = start
        mIzlaz = izlaz
    End Sub

    <Fact>
    Public Sub TheLoginOfTheSeededOperatorShowsTheMainWindow()
        ' The start's forms and messages are printed even when the test passes.
        mIzlaz.WriteLine(mStart.Start.ToString())
        Assert.Empty(mStart.Start.Greske)
        Assert.True(mStart.Glavni.Visible)
        ' The seeded admin operator has ID 1, and the login marks it as an administrator.
        Assert.Equal(1L, gUserID)
        Assert.True(gAdmin)
    End Sub

    ''' <summary>
    ''' An empty expectation: the command opens nothing here (no data for it) and fails not;
    ''' A procedure (its confirmation as the expectation) marked True is confirmed and run through;
    ''' the scales' transfer stops at its question (this shop has no scale).
    ''' "skriveno": the command is hidden for this shop: the Lorraren import is a customer's option,
    ''' arrived data (btnPodaci1) come only from remote locations, quick entry only with Aplikacija 2.
    ''' </summary>
    <Theory>
    <InlineData("bb_B2B", "frm_b2b_podaci")>
    <InlineData("BarButtonItem1", "frmStaviGlavniEan")>
    <InlineData("BarButtonItem2", "poruka:RFID konverzija", True)>
    <InlineData("bb_BH_kalkulacija_hrane", "frmBH_KalkulacijaHrane")>
    <InlineData("bb_BH_knjiga_sanka", "frmBH_KnjigaSanka")>
    <InlineData("bb_adresar", "frmAdresar")>
    <InlineData("bb_adresar_dostava", "frmAdresarDostava")>
    <InlineData("bb_adresar_evidencijski", "frmAdresarEvidencijski")>
    <InlineData("bb_akcije", "frmArtikliAkcije")>
    <InlineData("bb_ambalaza", "frmAmbalaza2")>
    <InlineData("bb_artikli_trgovacki", "frmArtikliTrg")>
    <InlineData("bb_artikli_ugostiteljski", "frmArtikliUgo")>
    <InlineData("bb_azur_mprnorm", "frmAzurirajMPRNorm")>
    <InlineData("bb_azur_mprporezi", "frmAzurirajMPRPorezi")>
    <InlineData("bb_azuriranje_ira", "frmAzurirajIRE")>
    <InlineData("bb_azuriranje_knjige_popisa", "frmRegeneriranjeKP")>
    <InlineData("bb_azuriranje_nc", "frmAzurirajNC")>
    <InlineData("bb_azuriranje_normativa_za_prodanu_robu", "frmAzuriranjeNormativa")>
    <InlineData("bb_azuriranje_zapisnika", "frmIzradaNivelacijaPremaMPC")>
    <InlineData("bb_backup", "frmBackupBaze")>
    <InlineData("bb_brisi_sve_artikle_koji_nisu_u_aktivnom_cjeniku", "frmBrisanjeArtikalaKojiNisuUAktivnomCjeniku")>
    <InlineData("bb_broj_izdanih_racuna_po_grupi_artikala", "frmPregledBrojaIzdanihRacuna")>
    <InlineData("bb_brze_tipke", "frmBrzeTipke")>
    <InlineData("bb_brze_tipke_auto", "frmAutoBrzeTipke")>
    <InlineData("bb_brze_tipke_kopiranje", "frmBrzeTipkeKopiraj")>
    <InlineData("bb_brzi_odjeli", "frmBrziOdjeliZaTouchKasu")>
    <InlineData("bb_brzi_unos", "skriveno")>
    <InlineData("bb_cjenik_ispis", "frmIspisCjenikaUGO")>
    <InlineData("bb_cjenik_kopiranje", "frmKopiranjeCjenikaUgo")>
    <InlineData("bb_cjenik_kreiranje", "frmCjenikUgo")>
    <InlineData("bb_def_sheme_knjiz", "frmVKDefinicija")>
    <InlineData("bb_definirqanje_dozvola_rada_po_mt", "frmDozvoleradaMT")>
    <InlineData("bb_deklaracije_iz_cjenika", "frmIspisCjenika")>
    <InlineData("bb_deklaracije_iz_kalkulacija", "frmDeklaracijeKalk")>
    <InlineData("bb_deklaracije_iz_kalkulacija_s_odabirom", "frmDeklaracijeKalk2")>
    <InlineData("bb_deklaracije_iz_zapisnika", "frmDeklaracijeZapisnik")>
    <InlineData("bb_devizna_kalk", "frmPrimkaKalkulacijaDev")>
    <InlineData("bb_devizna_primka_ugo", "frmPrimkaUGO_DEV")>
    <InlineData("bb_direktna_komunikacija", "frmDirektnaKomunikacija")>
    <InlineData("bb_dnevna_ponuda", "frmDnevnaPonuda")>
    <InlineData("bb_dostava_po_dostavljacu", "frmPregledPoDostavljacima")>
    <InlineData("bb_dostavljaci", "frmDostavljaci")>
    <InlineData("bb_email_adrese", "frmMTEmailAdrese")>
    <InlineData("bb_evidencija_plavog_dizela", "frmPregledPlavogDizela")>
    <InlineData("bb_evidencija_radnog_vremena", "frmPregledEvidencijeRadnogVremena")>
    <InlineData("bb_export_4dwand", "frmPrijenosPodatakaWand")>
    <InlineData("bb_export_boltano", "frmPrijenosPodatakaBoltano")>
    <InlineData("bb_export_nielsen", "frmPrijenosPodatakaNielsen")>
    <InlineData("bb_export_qiqo", "frmPrijenosPodatakaQiQo")>
    <InlineData("bb_export_ritam", "frmPrijenosPodatakaRitam")>
    <InlineData("bb_export_synesis", "frmPrijenosPodatakaRitam")>
    <InlineData("bb_export_syverel", "frmPrijenosPodatakaSYVEREL")>
    <InlineData("bb_favoriti", "frmFavoriti")>
    <InlineData("bb_financijski_indexi", "frm_financijski_index_na_proslu_godinu")>
    <InlineData("bb_gastro_opcije", "frmOpcijeGastroArtikala")>
    <InlineData("bb_genereiranje_MPRMenu_iz_menudesignera", "frmGeneriranjeMprMenu")>
    <InlineData("bb_graficki_plan", "frmLayout")>
    <InlineData("bb_graficki_pregled_prodaje_po_satima", "frmPregledPoSatimaGraficki")>
    <InlineData("bb_grupe_konta", "frm_grupe_konta_pregled")>
    <InlineData("bb_happy_hour_aktiviranje", "frmHappyHour")>
    <InlineData("bb_happy_hour_kopiranje", "frmKopiranjeHappyHour")>
    <InlineData("bb_happy_hour_kreiranje", "frmHH")>
    <InlineData("bb_identifikatori", "frmArtikliIdentifikatori")>
    <InlineData("bb_info_poruke", "frmInfoPoruke")>
    <InlineData("bb_inventura_trg_lista", "frmInventuraPopis")>
    <InlineData("bb_inventura_trg_priprema", "frmInventuraPriprema")>
    <InlineData("bb_inventura_trg_razlike", "frmInventuraRazlike")>
    <InlineData("bb_inventura_trg_unos", "frmInventuraUnos")>
    <InlineData("bb_inventura_ugo_lista", "frmInventuraPopis")>
    <InlineData("bb_inventura_ugo_priprema", "frmInventuraPriprema")>
    <InlineData("bb_inventura_ugo_razlike", "frmInventuraRazlikeUGO")>
    <InlineData("bb_inventura_ugo_unos", "frmInventuraUnosUGO")>
    <InlineData("bb_inventurna_lista_bez_pripreme", "frmInventura_ListaBezPripreme")>
    <InlineData("bb_ispis_normativa", "frmPregledNormativa")>
    <InlineData("bb_ispis_sifri", "frmCR")>
    <InlineData("bb_ispravak_inventure", "frmIspravakInventure")>
    <InlineData("bb_izdatnica", "frm_izdatnica")>
    <InlineData("bb_jmj", "frmJMJ")>
    <InlineData("bb_kalkulacija", "frmKalkulacijaTrg")>
    <InlineData("bb_kalkulacije_po_artiklu", "frmPregledKalkulacijaPoArtiklu")>
    <InlineData("bb_kalkulacije_po_dobavljacu", "frmPregledKalkulacijePoDobavljacu")>
    <InlineData("bb_kartice_reprezentacije", "frmRepkaKartice")>
    <InlineData("bb_knjiga_popisa", "frmKnjigaPopisa")>
    <InlineData("bb_knjiga_popisa_i_zakljucno_stanje", "frmKnjigaPrometa_ZakljucnoStanje")>
    <InlineData("bb_knjiga_prometa_ugostiteljstvo", "frm_knjiga_prometa_ugo")>
    <InlineData("bb_kontrola_ispravak_normativa", "frmKontrolaNormativa")>
    <InlineData("bb_kontrola_mprnorm_za_menu_artikle", "frmKontrolaMPRMenuMPRStavke")>
    <InlineData("bb_konzumcija_osoblja", "frm_konzumacija_personal")>
    <InlineData("bb_koristenje_konzumacije", "frmPregledKonzumacija")>
    <InlineData("bb_koristenje_reprezentacije", "frmPregledRepke")>
    <InlineData("bb_kreiraj_EAN_nasumice", "poruka:KREIRANJE EAN-A", True)>
    <InlineData("bb_kreiranje_poc_stanja", "frmPocetnoStanje")>
    <InlineData("bb_lock_perioda", "frmLock")>
    <InlineData("bb_log", "frmLOG")>
    <InlineData("bb_loyalty_artikli", "frmArtikliLoyality")>
    <InlineData("bb_loyalty_definiranje", "frmLoyalityCard")>
    <InlineData("bb_loyalty_kartice", "frmPregledPrometaLoyality")>
    <InlineData("bb_loyalty_kopiranje_kartica", "frmLoyalityKopiranje")>
    <InlineData("bb_loyalty_postavke_bodovanja", "frmPostavkeLoyalityBodovanja")>
    <InlineData("bb_medjuskl_i_trg", "frmMedjuskladisnicaTrg")>
    <InlineData("bb_medjuskl_i_ugo", "frmMedjuskladisnicaUgo")>
    <InlineData("bb_medjuskl_u_trg", "frmMedjuskladisnicaTrg")>
    <InlineData("bb_medjuskl_u_ugo", "frmMedjuskladisnicaUgo")>
    <InlineData("bb_medjuskladisni_izlazi_bez_ulaza", "frmPregledMSIbezMSU")>
    <InlineData("bb_menu_design_priprema", "frmMenuDesignerPriprema")>
    <InlineData("bb_menu_design_unos", "frmMenuDesigner")>
    <InlineData("bb_minimalne_kolicine", "frmPregledMinKolicina")>
    <InlineData("bb_mt_brivovik_djelatnici", "frmMTBrivovikPPOper")>
    <InlineData("bb_nabava_artikla", "frmPregledNabavePoArtiklimaRF")>
    <InlineData("bb_nabava_po_artiklima", "frmPregledNabavePoArtiklima")>
    <InlineData("bb_nabava_po_dobavljacu", "frmPregledNabavePoDobavljacu")>
    <InlineData("bb_nabava_po_dobavljacu_i_artiklu", "frmPregledNabavePoDobavljacuIArtiklu")>
    <InlineData("bb_nazivi_stolova", "frmNaziviStolova")>
    <InlineData("bb_neprodani_artikli", "frmPregledNeprodanihArtikala")>
    <InlineData("bb_normativi_prodajni", "frmNormativi")>
    <InlineData("bb_normativi_proizvodni", "frmNormativi")>
    <InlineData("bb_obracun_blagajne", "frmPregledObracunaBlagajne")>
    <InlineData("bb_obracun_kala", "frm_kalo")>
    <InlineData("bb_odjeli", "frmOdjeli")>
    <InlineData("bb_one_click", "frmPreglediKnjigovodstvo")>
    <InlineData("bb_orderman_menu", "frmOrdermanScanCodes")>
    <InlineData("bb_orderman_prijava", "frmOrdermanSetup")>
    <InlineData("bb_osnovni_podaci", "frmPodaciKorisnika")>
    <InlineData("bb_ostvarena_razlika_u_cijeni", "frmPregledOstvareneRUC")>
    <InlineData("bb_otpis_tg", "frmOtpisTrg")>
    <InlineData("bb_otpis_ugo", "frmOtpisUGO")>
    <InlineData("bb_otpremnica", "frmRacun_Virman")>
    <InlineData("bb_otpremnica_trg", "frmRacun_Virman")>
    <InlineData("bb_otvaranje_dana", "frmOtvaranjeDana")>
    <InlineData("bb_otvaranje_stolova", "frmOtvaranjeStolova")>
    <InlineData("bb_otvoreni_stolovi", "frmPregledOtvorenihStolova")>
    <InlineData("bb_pdv", "frmPoreziPDV")>
    <InlineData("bb_pdv_oslobodjenja", "frmPDVOslobodjenja")>
    <InlineData("bb_pomocne_funkcije", "frmBratenex")>
    <InlineData("bb_ponuda_trg", "frmPonuda")>
    <InlineData("bb_ponuda_ugo", "frmPonuda")>
    <InlineData("bb_popusti_u_periodu", "frmPregledPopustaZaPeriod")>
    <InlineData("bb_popusti_u_periodu_detaljno", "frmPregledPopustaZaPeriodDetaljno")>
    <InlineData("bb_porez_na_potrosnju", "frmPregledPorezaNaPotrosnju")>
    <InlineData("bb_pos_printeri", "frmPOSPrinteri")>
    <InlineData("bb_postavke", "frm_setup")>
    <InlineData("bb_povrat_trg", "frmPovratnicaTrg")>
    <InlineData("bb_povrat_ugo", "frmPovratUGO")>
    <InlineData("bb_pp_grupe", "frmPoreziPP")>
    <InlineData("bb_predef_poruke", "frmPredefiniranePoruke")>
    <InlineData("bb_pregled_artikala_i_normativa", "frmPregledArtikalaNormativa")>
    <InlineData("bb_pregled_artikala_u_sustavu", "frmPregledArtikalauBazi")>
    <InlineData("bb_pregled_domumenata_vk", "frmPregldVK")>
    <InlineData("bb_pregled_narudzbi", "frmPregledStornoRacuna")>
    <InlineData("bb_pregled_prodaje_nezakljucene", "frmPregledFinancijskiTMP")>
    <InlineData("bb_pregled_prodaje_po_satima", "frmPregledPrometaPoSatima1")>
    <InlineData("bb_pregled_prodaje_zakljucene", "frmPregledFinancijski")>
    <InlineData("bb_pregled_prometa_po_sankovima", "frm_pregled_po_sankovima")>
    <InlineData("bb_pregled_storno_racuna", "frmPregledStornoRacuna")>
    <InlineData("bb_pregled_ugo_artikala_bez_normativa", "frmArtikliBezNormativa")>
    <InlineData("bb_pregled_uskladjenja_zaliha", "frmPregledUskladjenjaSastojaka")>
    <InlineData("bb_pregled_virmanskih_racuna", "frmPregledVirmanskihRacuna")>
    <InlineData("bb_prijenos_etiketa", "")>
    <InlineData("bb_prijenos_u_vage", "poruka:PRIJENOS PODATAKA U VAGE")>
    <InlineData("bb_primka_trg", "frmPrimkaTrg")>
    <InlineData("bb_primka_ugo", "frmPrimkaUGO")>
    <InlineData("bb_prodaja_artikla_po_vrsti_placanja", "frmPregledProdajeArtikliVrstePlacanjaSC")>
    <InlineData("bb_prodaja_detaljno", "frmPregledRealizacije_Detaljno")>
    <InlineData("bb_prodaja_grupe_artikala_u_odnosu_na_promet", "frmPregledRealizacijeUodnosuNaUkupanPromet")>
    <InlineData("bb_prodaja_menu_artikala", "frmPregledProdajeMenuArtikala")>
    <InlineData("bb_prodaja_mt_godina_mjesec", "frmPregledProdajeMTGodinaDan")>
    <InlineData("bb_prodaja_po_danima", "frmPregledProdajePoDanima")>
    <InlineData("bb_prodaja_po_grupama", "frm_pregled_prodaje_po_grupama")>
    <InlineData("bb_prodaja_po_smjenama", "frmPregledPoSmjenamaFin")>
    <InlineData("bb_proizv_kalk", "frmKalkulacijaProizvodna")>
    <InlineData("bb_proizvedeni_artikli_sa_stanjem", "frmPregledProizvedenihArtikalaSStanjem")>
    <InlineData("bb_proizvedeni_i_utroseni_artikli", "frmPregledProizvedenihArtikala")>
    <InlineData("bb_proizvodne_kalkulacije", "frmPregledProizvodnihKalkulacija")>
    <InlineData("bb_promet_jutro_dan_noc", "frmPregled_jutrodannoc")>
    <InlineData("bb_promet_po_mjestima_troska", "frmPregledPrometaPoVrstamaPlacanjaSC")>
    <InlineData("bb_promet_po_naplatnim_mjestima", "frmPregledPrometaPoNaplatnimMjestima")>
    <InlineData("bb_promet_po_vrstama_placanja", "frmPregledFin2")>
    <InlineData("bb_prometi_po_kupcima", "frmPregledPartnera")>
    <InlineData("bb_promjena_djelatnika", "frmLogin")>
    <InlineData("bb_provjera_ulaznih_racuna", "frmProvjeraUlaznihRacuna")>
    <InlineData("bb_prvi_i_maksimalni_odlazak_u_minus", "frmPregledPrvogMinusa")>
    <InlineData("bb_r1_racuni", "frmPregledPrometaR1")>
    <InlineData("bb_racuni_vremenski", "frmPregledRacunaVremenski")>
    <InlineData("bb_razlog_storna", "frmRazloziStornoRacuna")>
    <InlineData("bb_realizacija_po_identifikatorima", "frmPregledPoIdentifikatorima")>
    <InlineData("bb_realizacija_po_operaterima", "frmPregledPoOperaterima")>
    <InlineData("bb_rekapitulacija_dokumenata", "frmRekapitulacijaDokumenata")>
    <InlineData("bb_rekapitulacija_po_naplatnom_mjestu", "frmPregledRacuna")>
    <InlineData("bb_rekapitulacija_poreza_po_vrstama_placanja", "frmRekapitulacijaPorezaPoPlacanjima")>
    <InlineData("bb_retroaktivno_postavi_datume_na_dokumentima", "poruka:AŽURIRANJE DATUM ZAKLJ.", True)>
    <InlineData("bb_rezervacije", "frmRezervacije")>
    <InlineData("bb_robno_financijski_pregled_zaliha", "frmStanjeZalihaFinancijski")>
    <InlineData("bb_robno_matrijalni_pregled", "frmPregledRealizacijeRobno")>
    <InlineData("bb_sankovi_uskladjenje", "frmPodsankovi")>
    <InlineData("bb_sastavnica", "frmPreradaUGO")>
    <InlineData("bb_skladisna_kartica", "frmSkladisnaKartica")>
    <InlineData("bb_slijedivost_zaprimanja_robe", "frmSlijedivostZaprimanjaRobe")>
    <InlineData("bb_sortiranje", "frmSortiranjeOdjelaArtikala")>
    <InlineData("bb_spajanje_artikala", "frm_spajanje_artikala")>
    <InlineData("bb_specifikacija_izdanih_racuna", "frmSpecifikacijaRacuna")>
    <InlineData("bb_stanje_sankova", "frmStanjePodsankova")>
    <InlineData("bb_stanje_sankova_zbirno", "frmStanjeSankovaZbirno")>
    <InlineData("bb_stanje_skladista", "frmStanjeSkladista")>
    <InlineData("bb_stanje_zaliha", "frmStanjeZalihaIzr")>
    <InlineData("bb_stanje_zaliha_bez_nc", "frmStanjeZalihaBezNC")>
    <InlineData("bb_stanje_zaliha_trg", "frmStanjeZalihaTRG")>
    <InlineData("bb_statistika_artikla", "frmArtikliStatistika")>
    <InlineData("bb_subvencionirana_prehrana", "frm_pregled_subvencija")>
    <InlineData("bb_tecaj", "frmTecaj")>
    <InlineData("bb_test_fiscalphone", "frmFiscalPhone")>
    <InlineData("bb_tipke_placanja", "frmTipkePlacanja")>
    <InlineData("bb_transformacija_artikla", "frmArtikli_pretvorba")>
    <InlineData("bb_ucitaj_deviznu_kalk_excel", "frmImportDevKalkulacijeXLS")>
    <InlineData("bb_ucitaj_kalk_excel", "frmImportKalkulacijeXLS")>
    <InlineData("bb_udaljene_konekcije", "frmUdaljeneKonekcije")>
    <InlineData("bb_ulaz_izlaz_ambalaze", "frmPregledAmbalaze")>
    <InlineData("bb_ulazi_robe", "frm_pregled_ulaza_robe")>
    <InlineData("bb_unos_ulaznih_racuna", "frmUnosUlaznogRacuna")>
    <InlineData("bb_update_baze", "poruka:AŽURIRANJE BAZE PODATAKA", True)>
    <InlineData("bb_ure_ire_kartice_partnera", "frmPregledUraIra")>
    <InlineData("bb_uskladi_sankove", "frmUskladjenjeSankova")>
    <InlineData("bb_uskladjenje", "frmInventuraUskladjenjeUGO")>
    <InlineData("bb_usporedba_i_sync", "frmSyncDB")>
    <InlineData("bb_usporedni_pregled_cijena_po_mt", "frmUsporedniPregledProdajnihCijena")>
    <InlineData("bb_usporedni_pregled_utroska_po_mt", "frmUsporedniPregledUtroskaSastojka")>
    <InlineData("bb_uvoz_studentske_prehrane", "poruka:Uvoz podataka", True)> ' answered Yes, with no student card data it says there is nothing to import
    <InlineData("bb_vanjsko_knjizenje", "frm_vanjsko_knjizenje")>
    <InlineData("bb_vp_racun_trg", "frmRacun_Virman")>
    <InlineData("bb_vp_racun_ugo", "frmRacun_Virman")>
    <InlineData("bb_vracanje_cjenika_iz_arhive", "frmVracanjeCjenika")>
    <InlineData("bb_vrste_placanja", "frmVrstePlacanja")>
    <InlineData("bb_zaduzenje_sankova", "frmZaduzenjeSankova")>
    <InlineData("bb_zaliha_po_vrstama_dokumenata", "frmPregledZalihaFinancijskiPoVrstamaDokumenata")>
    <InlineData("bb_zalihe_na_udaljenim_mt", "frmZalihaNaUdaljenimLokacijama")>
    <InlineData("bb_zapisnik", "frmZapisnik")>
    <InlineData("bb_zatvaranje_dana", "frmZatvaranjeDana")>
    <InlineData("btnPodaci1", "skriveno")>
    <InlineData("btnPodaciLorraren1", "skriveno")>
    <InlineData("btnPodaciLorraren", "frmPristigliPodaciLorraren")>
    <InlineData("btnPoruke", "frmInfoPoruke")>
    Public Sub CommandOpensItsScreen(komanda As String, ocekivano As String, Optional potvrdi As Boolean = False)
        ' Ribbon items are reached as properties of frmGlavniForm, public or not. A name that is
        ' not there gives Nothing from GetProperty, and GetValue then throws.
        Dim stavka As BarItem = CType(GetType(frmGlavniForm).GetProperty(komanda, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).GetValue(mStart.Glavni), BarItem)
        ' A hidden command is only checked for being hidden and is not clicked.
        If ocekivano = "skriveno" Then
            Assert.Equal(BarItemVisibility.Never, stavka.Visibility)
            Return
        End If
        ' The assertion message names the command.
        Assert.True(stavka.Enabled AndAlso stavka.Visibility <> BarItemVisibility.Never, komanda & " is hidden or disabled")

        ' The test runner may run this on another thread than the start's.
        Threading.Thread.CurrentThread.CurrentCulture = mStart.Kultura
        Threading.Thread.CurrentThread.CurrentUICulture = mStart.KulturaSucelja
        ' Commands that close the day or run the upgrade may come before this one: the day the start opened stays open.
        Using cn As New SqlConnection(mStart.Baza), cmd As New SqlCommand("UPDATE Z SET Otvoreno=1 WHERE Z=1 AND MT=1", cn)
            cn.Open()
            cmd.ExecuteNonQuery()
        End Using
        ' Every pooled connection of the process is dropped, so the connections the command opens
        ' are new ones rather than ones an earlier command left in the pool.
        SqlConnection.ClearAllPools()
        ' Only commands marked potvrdi get Yes; the rest have their questions answered No.
        Dim ishod As Ishod = Ishod.Prati(Sub() stavka.PerformClick(), 300, If(potvrdi, DialogResult.Yes, DialogResult.No))
        Try
            mIzlaz.WriteLine(ishod.ToString())
            Assert.Empty(ishod.Greske)
            ' A screen that catches its own failure says so in a message box ("GREŠKA ..."); the day
            ' the start opened is one no screen may miss.
            Assert.DoesNotContain(ishod.Poruke, Function(p) p.ToUpper().Contains("GREŠK") OrElse p.ToUpper().Contains("FISKALNI DAN NIJE OTVOREN"))
            ' An empty expectation requires that nothing at all opened, not even a message box.
            If ocekivano = "" Then
                Assert.Empty(ishod.Otvoreno)
            Else
                Assert.Contains(ocekivano, ishod.Otvoreno)
            End If
        Finally
            ishod.Zatvori()
        End Try
    End Sub

    ''' <summary>
    ''' Definiranje dozvola rada po MT, opened by the main window for all MTs: a new permit for MT 1
    ''' (an MT with a remote connection) is saved and listed.
    ''' </summary>
    <Fact>
    Public Sub PermitsPerMT_ANewPermitForMT1IsSavedAndListed()
        Threading.Thread.CurrentThread.CurrentCulture = mStart.Kultura
        Threading.Thread.CurrentThread.CurrentUICulture = mStart.KulturaSucelja
        ' The seeded remote connection is tied to MT 1 through its MT column, which makes MT 1 an
        ' MT with a remote connection.
        mStart.Izvrsi("INSERT INTO UdaljeneKonekcije (Naziv, Server, Baza, KorisnickoIme, Lozinka, Port, AzurirajMaticnePodatke, CitajZalihu, MT) VALUES ('MT 1', '127.0.0.1', 'SmartOffice', 'sa', 'sa', 1433, 0, 0, 1)")
        Dim ishod As Ishod = Ishod.Prati(Sub() mStart.Glavni.bb_definirqanje_dozvola_rada_po_mt.PerformClick())
        Try
            ' Single fails the test unless exactly one permit screen came up.
            Dim dozvole As frmDozvoleradaMT = ishod.Forme.OfType(Of frmDozvoleradaMT)().Single()
            dozvole.btnNoviUnos.PerformClick()
            dozvole.cboMT.SelectedValue = 1L
            dozvole.cb_uldok.Checked = True
            ' Yes answers the save's question.
            Dim spremanje As Ishod = Ishod.Prati(Sub() dozvole.btnSpremi.PerformClick(), 300, DialogResult.Yes)
            Assert.Empty(spremanje.Greske)
            Using cn As New SqlConnection(mStart.Baza), cmd As New SqlCommand("SELECT UlDok FROM Dozvole_dok_MT WHERE MT = 1", cn)
                cn.Open()
                ' The bit column UlDok comes back as a Boolean, so the check box reached the
                ' catalog.
                Assert.Equal(True, cmd.ExecuteScalar())
            End Using
            Assert.True(dozvole.dgvDozvoleRada.Visible)
            ' The grid lists exactly one permit, and its MT is 1.
            Assert.Equal(1L, CLng(dozvole.dgvDozvoleRada.Rows.Cast(Of DataGridViewRow)().Single().Cells("MT").Value))
        Finally
            ishod.Zatvori()
            ' Every remote connection and permit is deleted.
            mStart.Izvrsi("DELETE FROM UdaljeneKonekcije; DELETE FROM Dozvole_dok_MT")
        End Try
    End Sub

    ''' <summary>
    ''' Ažuriranje MPRPorezi: an insert that fails midway (a receipt with two lines numbered 1,
    ''' where a tax line is unique per line and kind) leaves the receipt's old tax lines as they were.
    ''' </summary>
    <Fact>
    Public Sub MprPorezi_AFailedRebuildKeepsTheOldTaxLines()
        Threading.Thread.CurrentThread.CurrentCulture = mStart.Kultura
        Threading.Thread.CurrentThread.CurrentUICulture = mStart.KulturaSucelja
        ' Both lines of the receipt have BrStavke 1. The old tax line has base 999 at 25%, so its
        ' tax is 999 × 0.25 = 249.75. The unique index on (ID, BrStavke, VrstaPoreza) makes the
        ' second rebuilt tax line collide with the first.
        mStart.Izvrsi("INSERT INTO Brivovik (BrBrivovik, NazivBrivovik, MT) VALUES (1, 'KASA 1', 1); INSERT INTO Artikli (Porez, PP) VALUES (1, 0); " &
                      "INSERT INTO MPRGlava (Datum, MT, Kasa, BezPoreza) VALUES ('" & Format(Date.Today, "yyyy-MM-dd") & " 12:00:00', 1, 1, 0); " &
                      "INSERT INTO MPRStavke (ID, BrStavke, Kolicina, MPC, IDArtikla) SELECT (SELECT MAX(ID) FROM MPRGlava), 1, 1, 10, (SELECT MAX(ID) FROM Artikli) UNION ALL SELECT (SELECT MAX(ID) FROM MPRGlava), 1, 2, 10, (SELECT MAX(ID) FROM Artikli); " &
                      "INSERT INTO MprPorezi (ID, BrStavke, VrstaPoreza, PorezID, Osnovica, Stopa, IznosPoreza) SELECT MAX(ID), 1, 0, 1, 999, 25, 249.75 FROM MPRGlava; " &
                      "CREATE UNIQUE INDEX UQ_MprPorezi_Test ON MprPorezi (ID, BrStavke, VrstaPoreza)")
        Dim ishod As Ishod = Ishod.Prati(Sub() mStart.Glavni.bb_azur_mprporezi.PerformClick())
        Try
            Dim porezi As frmAzurirajMPRPorezi = ishod.Forme.OfType(Of frmAzurirajMPRPorezi)().Single()
            ' The first MT and the first register in their combos.
            porezi.cboMT.SelectedIndex = 0
            porezi.cboKasa.SelectedIndex = 0
            ' Yes confirms the rebuild.
            Dim azuriranje As Ishod = Ishod.Prati(Sub() porezi.btnAzuriraj2.PerformClick(), 300, DialogResult.Yes)
            mIzlaz.WriteLine(azuriranje.ToString())
            ' One tax line, the old one with base 999, means the failed rebuild left the table as
            ' it was.
            Assert.Equal(1, Broj("SELECT COUNT(*) FROM MprPorezi"))
            Assert.Equal(1, Broj("SELECT COUNT(*) FROM MprPorezi WHERE Osnovica = 999"))
        Finally
            ishod.Zatvori()
            ' The test index is dropped before the rows, so later tests see the table's own
            ' schema.
            mStart.Izvrsi("DROP INDEX UQ_MprPorezi_Test ON MprPorezi; DELETE FROM MprPorezi; DELETE FROM MPRStavke; DELETE FROM MPRGlava; DELETE FROM Artikli; DELETE FROM Brivovik")
        End Try
    End Sub

    ''' <summary>
    ''' Kopiranje kalkulacija: a copy that fails midway (two closed calculations of the source with
    ''' the same year and number give the same new ID) leaves the target's calculations as they were.
    ''' </summary>
    <Fact>
    Public Sub KopirajKalkulacije_AFailedCopyKeepsTheTargetsCalculations()
        Threading.Thread.CurrentThread.CurrentCulture = mStart.Kultura
        Threading.Thread.CurrentThread.CurrentUICulture = mStart.KulturaSucelja
        ' MT 1 has two closed calculations, both 2026 number 5, which give the same new ID on
        ' copying. MT 2 already has calculation 9. Each head gets one line.
        mStart.Izvrsi("INSERT INTO MT (MT, NazivMT, Aktivan, Vrsta) VALUES (2, 'MT 2', 1, 3); " &
                      "INSERT INTO KalkulacijeG (MT, Godina, Broj, Zakljuceno) VALUES (1, 2026, 5, 1), (1, 2026, 5, 1), (2, 2026, 9, 1); " &
                      "INSERT INTO KalkulacijeS (ID, RB, IDArtikla) SELECT ID, 1, 1 FROM KalkulacijeG")
        Dim kopiranje As New frmKopirajKalkulacije
        Dim ishod As Ishod = Ishod.Prati(Sub() kopiranje.Show())
        Try
            kopiranje.cboSMT.SelectedValue = 1L
            kopiranje.cboNaMT.SelectedValue = 2L
            Dim kopija As Ishod = Ishod.Prati(Sub() kopiranje.btnKopiraj.PerformClick(), 300, DialogResult.Yes)
            mIzlaz.WriteLine(kopija.ToString())
            ' MT 2 still holds only its calculation 9, with its one line.
            Assert.Equal(1, Broj("SELECT COUNT(*) FROM KalkulacijeG WHERE MT = 2"))
            Assert.Equal(1, Broj("SELECT COUNT(*) FROM KalkulacijeG WHERE MT = 2 AND Broj = 9"))
            Assert.Equal(1, Broj("SELECT COUNT(*) FROM KalkulacijeS WHERE ID IN (SELECT ID FROM KalkulacijeG WHERE MT = 2)"))
        Finally
            ishod.Zatvori()
            ' The copy form was built here, so it is disposed here as well as closed by Zatvori.
            kopiranje.Dispose()
            mStart.Izvrsi("DELETE FROM KalkulacijeS; DELETE FROM KalkulacijeG; DELETE FROM MT WHERE MT = 2")
        End Try
    End Sub

    ''' <summary>
    ''' Kopiranje happy hour opcija: a copy that fails midway on a register (the source register has
    ''' one scheme from two times of one day, and the copy starts each at midnight, where a scheme's
    ''' start is unique per register) leaves that register's rows as they were.
    ''' </summary>
    <Fact>
    Public Sub HappyHourCopy_AFailedCopyKeepsTheTargetRegistersRows()
        Threading.Thread.CurrentThread.CurrentCulture = mStart.Kultura
        Threading.Thread.CurrentThread.CurrentUICulture = mStart.KulturaSucelja
        ' Register 1 has scheme 7 twice on 1 January, at 08:00 and at 16:00. Copied to register 2,
        ' both start at midnight and collide on the unique index (ID, MT, Kasa, DatumOd). Register
        ' 2 already holds scheme 5.
        mStart.Izvrsi("INSERT INTO Brivovik (BrBrivovik, NazivBrivovik, MT) VALUES (1, 'KASA 1', 1), (2, 'KASA 2', 1); " &
                      "INSERT INTO HH (ID, MT, Kasa, Aktivan, DatumOd, DatumDo) VALUES (7, 1, 1, 1, '2026-01-01 08:00:00', '2026-12-31'), (7, 1, 1, 1, '2026-01-01 16:00:00', '2026-12-31'), (5, 1, 2, 1, '2026-01-01', '2026-12-31'); " &
                      "CREATE UNIQUE INDEX UQ_HH_Test ON HH (ID, MT, Kasa, DatumOd)")
        Dim ishod As Ishod = Ishod.Prati(Sub() mStart.Glavni.bb_happy_hour_kopiranje.PerformClick())
        Try
            Dim hh As frmKopiranjeHappyHour = ishod.Forme.OfType(Of frmKopiranjeHappyHour)().Single()
            hh.cboMTSa.SelectedValue = 1L
            hh.cboKasaSa.SelectedValue = 1
            hh.cboMTNa.SelectedValue = 1L
            ' The target MT's handler is run directly, so the register grid is filled for MT 1
            ' before a register is ticked.
            GetType(frmKopiranjeHappyHour).GetMethod("cboMTNa_SelectedIndexChanged", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(hh, {hh.cboMTNa, EventArgs.Empty})
            ' Single fails the test unless the grid lists register 2 exactly once.
            Dim kasa2 As DataGridViewRow = hh.dgvBrivovik.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CInt(r.Cells("BrBrivovik").Value) = 2)
            kasa2.Cells("OdabirKasa").Value = True
            Dim kopija As Ishod = Ishod.Prati(Sub() hh.btnKopiraj.PerformClick(), 300, DialogResult.Yes)
            mIzlaz.WriteLine(kopija.ToString())
            ' Register 2 keeps exactly its one row, scheme 5.
            Assert.Equal(1, Broj("SELECT COUNT(*) FROM HH WHERE MT = 1 AND Kasa = 2"))
            Assert.Equal(1, Broj("SELECT COUNT(*) FROM HH WHERE MT = 1 AND Kasa = 2 AND ID = 5"))
        Finally
            ishod.Zatvori()
            mStart.Izvrsi("DROP INDEX UQ_HH_Test ON HH; DELETE FROM HH; DELETE FROM Brivovik")
        End Try
    End Sub

    ''' <summary>
    ''' Ažuriranje knjige popisa for all MTs with an article number set: the article has no
    ''' documents, and the book's other rows of the year stay.
    ''' </summary>
    <Fact>
    Public Sub KnjigaPopisa_ARebuildForOneArticleKeepsTheOtherRows()
        Threading.Thread.CurrentThread.CurrentCulture = mStart.Kultura
        Threading.Thread.CurrentThread.CurrentUICulture = mStart.KulturaSucelja
        ' One row of this year's book, tied to document 999.
        mStart.Izvrsi("INSERT INTO KnjigaPopisa (MT, Godina, RB, Datum, NazivDokumenta, BrojDokumenta, Zaduzenje, Razduzenje, Saldo, VrstaDok, IDDok) VALUES (1, " & Date.Today.Year & ", 1, '" & Date.Today.Year & "-01-02', 'KALKULACIJA', 3, 100, 0, 100, 2, 999)")
        Dim ishod As Ishod = Ishod.Prati(Sub() mStart.Glavni.bb_azuriranje_knjige_popisa.PerformClick())
        Try
            Dim kp As frmRegeneriranjeKP = ishod.Forme.OfType(Of frmRegeneriranjeKP)().Single()
            kp.cboMT.SelectedIndex = 0
            ' Article 77777 has no documents, so a rebuild limited to it has nothing to write.
            kp.nudIDArtikla.Value = 77777
            Dim obnova As Ishod = Ishod.Prati(Sub() kp.btnKnjigaPopisa.PerformClick(), 300, DialogResult.Yes)
            mIzlaz.WriteLine(obnova.ToString())
            Assert.Empty(obnova.Greske)
            ' The row of another document has to survive the rebuild for one article.
            Assert.Equal(1, Broj("SELECT COUNT(*) FROM KnjigaPopisa WHERE MT = 1 AND IDDok = 999"))
        Finally
            ishod.Zatvori()
            mStart.Izvrsi("DELETE FROM KnjigaPopisa")
        End Try
    End Sub

    ''' <summary>
    ''' Happy hour kreiranje: a scheme clicked, then the next one highlighted and deleted with
    ''' Delete (answered Yes): the highlighted scheme goes with its items and activations, the
    ''' clicked one stays.
    ''' </summary>
    <Fact>
    Public Sub HappyHourSchemes_DeleteRemovesTheHighlightedSchemeWithItsItems()
        Threading.Thread.CurrentThread.CurrentCulture = mStart.Kultura
        Threading.Thread.CurrentThread.CurrentUICulture = mStart.KulturaSucelja
        ' Each scheme gets one item and one activation on MT 1, register 1, so the deletion can be
        ' seen in every table.
        mStart.Izvrsi("INSERT INTO HHGlava (Naziv, Vrsta, Postotak, VrstaCijene, UserOrg, DatumOrg) VALUES ('PRVA', 0, 10, 3, 'admin', '2026-03-01'), ('DRUGA', 0, 20, 3, 'admin', '2026-03-01'); " &
                      "INSERT INTO HHStavke (ID, Brstavke, IDArtikla) SELECT ID, 1, 1 FROM HHGlava; INSERT INTO HH (ID, MT, Kasa) SELECT ID, 1, 1 FROM HHGlava")
        Dim ishod As Ishod = Ishod.Prati(Sub() mStart.Glavni.bb_happy_hour_kreiranje.PerformClick())
        Try
            Dim sheme As frmHH = ishod.Forme.OfType(Of frmHH)().Single()
            sheme.btnPrikazi.PerformClick()
            Dim zasticeni As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
            ' The first scheme is made current and the grid's click is raised, which is the scheme
            ' that is clicked.
            sheme.dgvHHGlave.CurrentCell = sheme.dgvHHGlave.Rows(0).Cells("Naziv")
            Ishod.Prati(Sub() GetType(Control).GetMethod("OnClick", zasticeni).Invoke(sheme.dgvHHGlave, {EventArgs.Empty}))
            ' The second scheme is then highlighted and Delete is raised on the grid. Invoking
            ' Control.OnKeyDown through reflection dispatches virtually, so the grid's own
            ' override runs.
            sheme.dgvHHGlave.CurrentCell = sheme.dgvHHGlave.Rows(1).Cells("Naziv")
            Dim brisanje As Ishod = Ishod.Prati(Sub() GetType(Control).GetMethod("OnKeyDown", zasticeni).Invoke(sheme.dgvHHGlave, {New KeyEventArgs(Keys.Delete)}), 300, DialogResult.Yes)
            mIzlaz.WriteLine(brisanje.ToString())
            Assert.Empty(brisanje.Greske)
            Using cn As New SqlConnection(mStart.Baza), cmd As New SqlCommand("SELECT (SELECT COUNT(*) FROM HHGlava WHERE Naziv = 'DRUGA'), (SELECT COUNT(*) FROM HHGlava WHERE Naziv = 'PRVA'), (SELECT COUNT(*) FROM HHStavke), (SELECT COUNT(*) FROM HH)", cn)
                cn.Open()
                Using red As SqlDataReader = cmd.ExecuteReader()
                    red.Read()
                    ' DRUGA is gone, PRVA stays, and one item and one activation remain, namely
                    ' PRVA's.
                    Assert.Equal({0, 1, 1, 1}, {red.GetInt32(0), red.GetInt32(1), red.GetInt32(2), red.GetInt32(3)})
                End Using
            End Using
        Finally
            ishod.Zatvori()
            mStart.Izvrsi("DELETE FROM HHGlava; DELETE FROM HHStavke; DELETE FROM HH")
        End Try
    End Sub

    ''' <summary>
    ''' Ažuriranje IRE: a closed wholesale invoice of 3 at 10.00 with 2.50 tax per unit is stored
    ''' with its amount 37.50 and its tax 7.50.
    ''' </summary>
    <Fact>
    Public Sub AzurirajIRE_AWholesaleInvoiceStoresTheTaxOfItsWholeQuantity()
        Threading.Thread.CurrentThread.CurrentCulture = mStart.Kultura
        Threading.Thread.CurrentThread.CurrentUICulture = mStart.KulturaSucelja
        ' One line: quantity 3 at price 10 with tax 2.50 per unit. The amount is 3 × 10 + 3 × 2.50
        ' = 37.50, and the tax is 3 × 2.50 = 7.50.
        mStart.Izvrsi("INSERT INTO VPRGlava (MT, Godina, Broj, PartnerID, Zakljuceno, Storno, Datum) VALUES (1, " & Date.Today.Year & ", 1, 1, 1, 0, '" & Format(Date.Today, "yyyy-MM-dd") & "'); " &
                      "INSERT INTO VPRStavke (ID, BrStavke, Kolicina, PDVIznos, FakturnaCijena) SELECT MAX(ID), 1, 3, 2.5, 10 FROM VPRGlava")
        Dim ishod As Ishod = Ishod.Prati(Sub() mStart.Glavni.bb_azuriranje_ira.PerformClick())
        Try
            Dim ire As frmAzurirajIRE = ishod.Forme.OfType(Of frmAzurirajIRE)().Single()
            ire.cboMT.SelectedValue = 1L
            Dim azuriranje As Ishod = Ishod.Prati(Sub() ire.btnAzuriraj.PerformClick(), 300, DialogResult.Yes)
            mIzlaz.WriteLine(azuriranje.ToString())
            ' One entry must carry both amounts taken over the whole quantity of 3.
            Assert.Equal(1, Broj("SELECT COUNT(*) FROM UreIre WHERE VrstaDokumenta = 1 AND Iznos = 37.5 AND PDV = 7.5"))
        Finally
            ishod.Zatvori()
            mStart.Izvrsi("DELETE FROM UreIre; DELETE FROM VPRStavke; DELETE FROM VPRGlava")
        End Try
    End Sub

    ''' <summary>
    ''' Fakturiranje VI: making the month's invoices again for a customer fails at a line whose
    ''' article has no tax set; the customer's earlier invoice stays and no new one is left.
    ''' </summary>
    <Fact>
    Public Sub FakturirajVI_AFailedRunKeepsTheEarlierInvoice()
        Threading.Thread.CurrentThread.CurrentCulture = mStart.Kultura
        Threading.Thread.CurrentThread.CurrentUICulture = mStart.KulturaSucelja
        ' The day is reopened, then a register is added, payment kind 9 (Vrsta 3), and the
        ' customer's earlier R1 invoice number 5.
        mStart.Izvrsi("UPDATE Z SET Otvoreno=1 WHERE Z=1 AND MT=1; INSERT INTO Brivovik (BrBrivovik, NazivBrivovik, MT) VALUES (1, 'KASA 1', 1); INSERT INTO VrstePlacanja (ID, Vrsta) VALUES (9, 3); " &
                      "INSERT INTO MPRGlava (Datum, MT, Kasa, Godina, Kupac, BrojR1, MTFakture) VALUES ('" & Format(Date.Today, "yyyy-MM-dd") & " 12:00:00', 1, 1, " & Date.Today.Year & ", 1, 5, 1)")
        Dim kupac As New DataTable
        ' The customer row is given as an untyped table with the columns the form's constructor
        ' reads.
        For Each c In {"NazivMT", "NazivTvrtke", "Stol", "Porez", "Rabat", "MT", "KasaFaktura", "KasaCjenika", "Operater", "IDPartner"}
            kupac.Columns.Add(c)
        Next
        kupac.Rows.Add("MT 1", "KUPAC 1", 1, 1, 0, 1, 1, 1, 1, 1)
        Dim stavke As New DataTable
        For Each c In {"MT", "Datum", "IDArtikla", "Naziv", "Kolicina", "Rabat", "MPC", "Iznos", "Vrsta", "Ambalaza", "Porez", "Porez2", "PP"}
            ' Datum is a date, Naziv is text, and every other column is a decimal.
            stavke.Columns.Add(c, If(c = "Datum", GetType(Date), If(c = "Naziv", GetType(String), GetType(Decimal))))
        Next
        ' One line of 2 at 10, so 20 in all; its tax column is 0, which is the article with no tax
        ' set.
        stavke.Rows.Add(1, Date.Today, 1, "KAVA", 2, 0, 10, 20, 0, 0, 0, 0, 0)
        Dim fakturiranje As New frmFakturirajVI(kupac)
        Dim ishod As Ishod = Ishod.Prati(Sub() fakturiranje.Show())
        Try
            fakturiranje.dgv.DataSource = stavke
            Dim racuni As Ishod = Ishod.Prati(Sub() fakturiranje.btnKreirajRacune.PerformClick(), 300, DialogResult.Yes)
            mIzlaz.WriteLine(racuni.ToString())
            ' Only the earlier invoice number 5 remains, and no lines were left by the failed run.
            Assert.Equal(1, Broj("SELECT COUNT(*) FROM MPRGlava"))
            Assert.Equal(1, Broj("SELECT COUNT(*) FROM MPRGlava WHERE BrojR1 = 5"))
            Assert.Equal(0, Broj("SELECT COUNT(*) FROM MPRStavke"))
        Finally
            ishod.Zatvori()
            fakturiranje.Dispose()
            ' Child rows are deleted before the receipt heads, and only the seeded payment kind is
            ' removed.
            mStart.Izvrsi("DELETE FROM MPRPlacanja; DELETE FROM MPRNorm; DELETE FROM MPRStavke; DELETE FROM MPRGlava; DELETE FROM VrstePlacanja WHERE ID = 9; DELETE FROM Brivovik")
        End Try
    End Sub

End Class
