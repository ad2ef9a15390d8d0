' Drives the program's screens end to end against a real SQL Server catalog. The first instance
' builds that catalog once: schema, UpdateBaze, seed rows, and a local Access list of connections
' naming it. Every instance then points the program's globals at it. A test opens a form through
' Otvori, fills fields and raises one event, either with PerformClick or by invoking the control's
' protected On... method through Podigni, then checks rows through Tablica or the form's own
' fields. Odgovori answers each message box with mOdgovor and collects its text in mPoruke, while
' modal dialogs the program opens itself are answered from a WinForms Timer or a Shown handler.
' Dispose closes the opened forms and puts the globals back.
Imports System.Data.SqlClient
Imports System.Reflection
Imports DevExpress.XtraEditors
Imports SmartOffice
Imports Xunit

''' <summary>
''' The events that were joined to their handlers: each test opens the screen on a
''' catalog of the SQL Server stand-in (schema script plus UpdateBaze, as a customer's database is)
''' and raises one joined event as a user would: a click, the form's Load through Show, a key sent
''' into the control's own OnKeyDown, a control losing the focus. The identifier screen's buttons
''' are clicked the same way, through the grid's own OnCellContentClick.
''' </summary>
<RestoresProgramGlobals>
Public Class JoinedEventTests
    Implements IDisposable

    ''' <summary>The program's globals as this test found them, before the constructor set them.</summary>
    Private ReadOnly mFound As New ProgramGlobals()
    ''' <summary>
    ''' Shared by every test instance, so the catalog, its seed rows and this open connection are
    ''' built only once. Each later test sees whatever rows earlier tests left, which is why tests
    ''' pick their own names, numbers and codes, and some delete their rows in Finally.
    ''' </summary>
    Private Shared mConn As SqlConnection
    ''' <summary>
    ''' Built once with the connection and handed to modSmartOffice.OvaBaza by every constructor,
    ''' because the restored globals drop it after each test.
    ''' </summary>
    Private Shared mOvaBaza As clsOvaBaza
    ''' <summary>
    ''' Temporary folder holding the local SmartOffice.mdb. Its name carries a new Guid, so parallel
    ''' or repeated runs do not share a file.
    ''' </summary>
    Private Shared mLokalno As String
    ''' <summary>
    ''' Every form opened through Otvori, or registered by hand as in OpcijeOdabir, so that Dispose
    ''' closes and disposes it even when an assertion failed first.
    ''' </summary>
    Private ReadOnly mForms As New List(Of Form)
    ''' <summary>The answer given to every message box (Yes where the screen asks to confirm).</summary>
    Private mOdgovor As DialogResult = DialogResult.Cancel
    ''' <summary>
    ''' Title plus inner control texts of each XtraMessageBox shown while this instance's handler
    ''' was attached. Assert.Empty on it proves a screen raised no warning, and some asserts print
    ''' it as their failure message.
    ''' </summary>
    Private ReadOnly mPoruke As New List(Of String)

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this runs before every test. Only the first
    ''' run, while mConn is still Nothing, builds the catalog; every run resets the globals.
    ''' </summary>
    Public Sub New()
        If mConn Is Nothing Then
            ' Starts from the test assembly's folder (CodeBase turned into a local path) and walks
            ' up parent folders until one holds src\Baza\SmartOffice.sql.
            Dim dir As String = IO.Path.GetDirectoryName(New Uri(GetType(JoinedEventTests).Assembly.CodeBase).LocalPath)
            While Not IO.File.Exists(IO.Path.Combine(dir, "src", "Baza", "SmartOffice.sql"))
                dir = IO.Path.GetDirectoryName(dir)
            End While
            ' The program opens its own connections from myConnection.ConnectionString, so the password stays in it.
            mConn = New SqlConnection(TestDatabase.Start(IO.Path.Combine(dir, "src", "Baza", "SmartOffice.sql")) & ";Persist Security Info=True")
            ' The program's own code reads modSmartOffice.myConnection, so it is set before
            ' UpdateBaze runs against this catalog.
            mConn.Open()
            modSmartOffice.myConnection = mConn
            ' UpdateBaze may show message boxes. With Odgovori attached they are closed at once
            ' with the default Cancel instead of blocking the run.
            AddHandler XtraMessageBox.DialogShown, AddressOf Odgovori
            Try
                ' Brings the freshly scripted schema up to what the program expects, just as a
                ' customer's catalog is updated.
                modUpdateBaze.UpdateBaze(True)
            Finally
                RemoveHandler XtraMessageBox.DialogShown, AddressOf Odgovori
            End Try
            ' Seed article S1 ('SOK') with barcode 3850001 and one supplier. Several tests look
            ' these up through Artikl("S1"), and PovratUGO expects this supplier to be the only
            ' one.
            Izvrsi("INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Sifra, Odjel, Porez, PP, Ambalaza) VALUES ('SOK', 9, 1, 'S1', 1, 1, 0, 0)")
            Izvrsi("INSERT INTO EAN (EAN, IDArtikla, GlavniEAN) SELECT '3850001', ID, 1 FROM Artikli WHERE Sifra = 'S1'")
            Izvrsi("INSERT INTO Adresar (NazivTvrtke, Dobavljac) VALUES ('Dobavljač d.o.o.', 1)")
            ' IsGlavna is set on this shared object once. Each test then receives the same object
            ' through modSmartOffice.OvaBaza.
            mOvaBaza = New clsOvaBaza()
            mOvaBaza.IsGlavna = True
            ' The local list of connections (SmartOffice.mdb) with the active one pointing at this catalog.
            Dim baza As New SqlConnectionStringBuilder(mConn.ConnectionString)
            ' A unique temporary folder for the Access file the program reads through
            ' mSmartOfficeTalvenor.
            mLokalno = IO.Path.Combine(IO.Path.GetTempPath(), "smart-" & Guid.NewGuid().ToString("N"))
            IO.Directory.CreateDirectory(mLokalno)
            Dim acc As New ADODB.Connection
            ' Opening an ACE OLEDB connection to a path that does not exist yet is expected to
            ' create the file. The Config table is then made by hand.
            acc.Open("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & mLokalno & "\SmartOffice.mdb;")
            acc.Execute("CREATE TABLE Config (ID int, Naziv varchar(50), Server varchar(50), Baza varchar(50), [User] varchar(50), Password varchar(50), KonekcijaAuth int)")
            ' One row with ID 1, so that IDAktivneKonekcije = 1 points at this catalog. Server,
            ' catalog, user and password come from the builder, which still holds the password
            ' only because Persist Security Info was set.
            acc.Execute("INSERT INTO Config (ID, Naziv, Server, Baza, [User], Password, KonekcijaAuth) VALUES (1, 'Test', '" & baza.DataSource & "', '" & baza.InitialCatalog & "', '" & baza.UserID & "', '" & baza.Password & "', 0)")
            acc.Close()
        End If
        ' Set on every run, not only the first, because the previous test's Dispose put the
        ' globals back to what that test found.
        modSmartOffice.myConnection = mConn
        modSmartOffice.OvaBaza = mOvaBaza
        ' Points the program at the temporary folder holding SmartOffice.mdb.
        mSmartOfficeTalvenor = mLokalno
        ' Matches the ID of the single Config row written above.
        modSmartOffice.IDAktivneKonekcije = 1
        modSmartOffice.gUserID = 99999999
        modSmartOffice.gUserName = "test"
        ' Attached per instance so that each test's own mOdgovor and mPoruke serve its dialogs.
        ' Dispose detaches it again, so an old instance never answers a later test's boxes.
        AddHandler XtraMessageBox.DialogShown, AddressOf Odgovori
    End Sub

    ''' <summary>
    ''' Reads texts two levels down: the dialog's controls, then each one's child controls. Setting
    ''' DialogResult on the modal form closes it with that answer, and the program's call returns
    ''' it.
    ''' </summary>
    Private Sub Odgovori(sender As Object, e As EventArgs)
        ' The sender of DialogShown is the message box form itself.
        Dim dlg = CType(sender, Form)
        mPoruke.Add(dlg.Text & ": " & String.Join(" ", dlg.Controls.Cast(Of Control).SelectMany(Function(c) c.Controls.Cast(Of Control)).Select(Function(c) c.Text)))
        ' mOdgovor is Cancel unless the test set Yes before the action that asks for confirmation.
        dlg.DialogResult = mOdgovor
    End Sub

    ''' <summary>
    ''' Order matters: detach first, so closing forms that raise message boxes does not record them,
    ''' then close the forms, then restore the globals last, because closing may still use them.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        RemoveHandler XtraMessageBox.DialogShown, AddressOf Odgovori
        For Each f In mForms
            ' Close runs the form's FormClosing and FormClosed code while the test's globals still
            ' hold. Dispose then frees the handle even if Close was cancelled.
            f.Close()
            f.Dispose()
        Next
        mFound.PutBack()
    End Sub

    ''' <summary>
    ''' Generic so callers keep the concrete form type and its controls.
    ''' </summary>
    Private Function Otvori(Of T As Form)(f As T) As T
        mForms.Add(f)
        ' Show runs the form's Load handler, which is how the Load tests exercise it.
        f.Show()
        ' Pumps queued messages, so work posted during Load and the Shown event have run before
        ' the test goes on.
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Raises a control's event through its own protected On... method (OnKeyDown, OnLostFocus, OnClick).</summary>
    Private Shared Sub Podigni(c As Control, metoda As String, e As EventArgs)
        ' Looked up on Control, but Invoke on a virtual method dispatches to the control's own
        ' override (for example DataGridView.OnKeyDown), so the subscribed handlers run as they
        ' would for real input. Methods defined only on a subclass, such as
        ' ComboBox.OnSelectionChangeCommitted or DataGridView.OnCellContentClick, are not found
        ' here and are invoked separately.
        GetType(Control).GetMethod(metoda, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, New Object() {e})
        ' Lets anything the handler posted to the message queue run before the test asserts.
        Application.DoEvents()
    End Sub

    Private Shared Sub Izvrsi(sql As String)
        ' Runs seed and cleanup SQL on the shared connection. Several calls pass more than one
        ' statement separated by semicolons.
        Using cmd As New SqlCommand(sql, mConn)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Shared Function Tablica(sql As String) As DataTable
        ' Reads through the program's own query helper, so results arrive as a DataTable in the
        ' shape the program uses.
        Return modSmartOffice.SelectResult(sql, Nothing, True)
    End Function

    Private Shared Function Artikl(sifra As String) As Long
        ' Takes the first matching row's ID; a code with no article throws on Rows(0).
        Return CLng(Tablica("SELECT ID FROM Artikli WHERE Sifra = '" & sifra & "'").Rows(0)(0))
    End Function

    <Fact>
    Public Sub ArtikliBrziUnos_SpremiSavesTheArticleWithItsBarcode()
        ' The quick-entry screen starts empty, so Spremi saves a new article.
        Dim f = Otvori(New frmArtikli_BrziUnos())
        f.txtNazivArtikla.Text = "Limunada"
        f.txtNazivKasa.Text = "LIMUNADA"
        f.txtSifra.Text = "2000123"
        ' Expects no message box, one row named Limunada, the screen showing the new ID, and
        ' barcode 2000123 stored as that article's main EAN.
        f.btnSpremi.PerformClick()
        Assert.Empty(mPoruke)
        Dim art = Tablica("SELECT ID, NazivKasa, JMJ, Odjel FROM Artikli WHERE Naziv = 'Limunada'")
        Assert.Equal(1, art.Rows.Count)
        Assert.Equal("LIMUNADA", art.Rows(0)("NazivKasa"))
        Assert.Equal(CLng(art.Rows(0)("ID")), CLng(f.nudIDArtikla.Value))
        Assert.Equal(CLng(art.Rows(0)("ID")), CLng(Tablica("SELECT IDArtikla FROM EAN WHERE EAN = '2000123' AND GlavniEAN = 1").Rows(0)(0)))
    End Sub

    ''' <summary>The list rebound by Spremi selects its first row, an article listed before the saved one.</summary>
    <Fact>
    Public Sub ArtikliBrziUnos_SpremiKeepsTheSavedArticleShown()
        ' This kind-96 article is listed ahead of the new one. Without the fix to the rebinding,
        ' the screen would jump to it after Spremi.
        Izvrsi("INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Odjel, Porez) VALUES ('Boca povratna', 96, 1, 1, 1)")
        Dim f = Otvori(New frmArtikli_BrziUnos())
        f.txtNazivArtikla.Text = "Cappuccino"
        f.btnSpremi.PerformClick()
        ' Both the name and the ID must still be the saved Cappuccino's.
        Assert.Equal("Cappuccino", f.txtNazivArtikla.Text)
        Assert.Equal(CLng(Tablica("SELECT ID FROM Artikli WHERE Naziv = 'Cappuccino'").Rows(0)(0)), CLng(f.nudIDArtikla.Value))
    End Sub

    ''' <summary>An article picked in the list, of a kind (96) that the kind list doesn't offer, keeps it when saved.</summary>
    <Fact>
    Public Sub ArtikliBrziUnos_SpremiKeepsAKindTheListLacks()
        ' JMJ is given because the saved row is read back by its NazivKasa. Single() fails if the
        ' save wrote a second row instead of updating this one.
        Izvrsi("INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Odjel, Porez, JMJ) VALUES ('Gajba povratna', 96, 1, 1, 1, 1)")
        Dim f = Otvori(New frmArtikli_BrziUnos())
        ' Typing in txtInput filters dgvArtikli. Selecting row 0 then loads the only match into
        ' the fields.
        f.txtInput.Text = "Gajba povratna"
        f.dgvArtikli.Rows(0).Selected = True
        f.txtNazivKasa.Text = "GAJBA"
        f.btnSpremi.PerformClick()
        Assert.Equal(96L, CLng(Tablica("SELECT Vrsta FROM Artikli WHERE NazivKasa = 'GAJBA'").Rows.Cast(Of DataRow).Single()(0)))
    End Sub

    ''' <summary>Briši sliku on a saved article with a picture empties Picture, a NOT NULL column.</summary>
    <Fact>
    Public Sub ArtikliBrziUnos_BrisiSlikuClearsTheSavedPicture()
        ' Slika is 1 and Picture holds three bytes, so after the click both must read as empty:
        ' Slika false and DATALENGTH 0, not NULL, because the column is NOT NULL.
        Izvrsi("INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Odjel, Porez, JMJ, Slika, Picture) VALUES ('Kolač sa slikom', 1, 1, 1, 1, 1, 1, 0x424D00)")
        Dim f = Otvori(New frmArtikli_BrziUnos())
        f.txtInput.Text = "Kolač sa slikom"
        f.dgvArtikli.Rows(0).Selected = True
        f.btnBrisiSliku.PerformClick()
        Dim art = Tablica("SELECT Slika, DATALENGTH(Picture) FROM Artikli WHERE Naziv = 'Kolač sa slikom'").Rows(0)
        Assert.False(CBool(art(0)))
        Assert.Equal(0L, CLng(art(1)))
    End Sub

    ''' <summary>An article whose normative lines are all taken out with Delete keeps none when saved.</summary>
    <Fact>
    Public Sub ArtikliBrziUnos_SpremiDropsTheLastNormativeLines()
        ' The normative row (NormG) of 'Caj s limunom' gets two ingredient lines (NormS): the
        ' seeded SOK and Limun, both 0.1.
        Izvrsi("INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Odjel, Porez, JMJ) VALUES ('Caj s limunom', 0, 1, 1, 1, 1), ('Limun', 0, 1, 1, 1, 1)")
        Izvrsi("INSERT INTO NormG (idartikla, MT, vrsta, aktivan) SELECT ID, -1, 'U', 1 FROM Artikli WHERE Naziv = 'Caj s limunom'")
        ' MAX(idNorm) is the NormG row just inserted, assuming no other insert came between.
        Izvrsi("INSERT INTO NormS (idNorm, IDSastojka, NormativNeto, NormativBruto) SELECT (SELECT MAX(idNorm) FROM NormG), ID, 0.1, 0.1 FROM Artikli WHERE Naziv IN ('SOK', 'Limun')")
        Dim f = Otvori(New frmArtikli_BrziUnos())
        f.txtInput.Text = "Caj s limunom"
        f.dgvArtikli.Rows(0).Selected = True
        Assert.Equal(2, f.dgvNormativ.Rows.Count)
        ' Each Delete on the grid removes one line, so two presses leave dgvNormativ empty before
        ' Spremi.
        Podigni(f.dgvNormativ, "OnKeyDown", New KeyEventArgs(Keys.Delete))
        Podigni(f.dgvNormativ, "OnKeyDown", New KeyEventArgs(Keys.Delete))
        f.btnSpremi.PerformClick()
        Assert.Empty(mPoruke)
        ' No NormS row may remain for the article, and the grid must stay empty after the save
        ' rebinds it.
        Assert.Empty(Tablica("SELECT NormS.idNormS FROM NormS INNER JOIN NormG ON NormG.idNorm = NormS.idNorm INNER JOIN Artikli ON Artikli.ID = NormG.idartikla WHERE Artikli.Naziv = 'Caj s limunom'").Rows)
        Assert.Equal(0, f.dgvNormativ.Rows.Count)
    End Sub

    <Fact>
    Public Sub SkladisnaKartica_PrikaziGivesTheBalanceAndTotalsOfTheYear()
        ' An article of its own: the other tests' documents stay off its card.
        Izvrsi("INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Sifra, Odjel, Porez) VALUES ('KAVA', 9, 1, 'S2', 1, 1)")
        ' Dated in the current year because the card shows the totals of the year.
        Dim id = Artikl("S2")
        Dim god = Date.Now.Year
        ' A closed receipt (Zakljuceno 1, Storno 0) of 10 units in March; the POS bill below takes
        ' out 3.
        Izvrsi("INSERT INTO PrimkeG (MT, Godina, BrojPrimke, Datum, Zakljuceno, Storno, VrstaSkladista, DatumZaklj) VALUES (1, " & god & ", 71, '" & god & "-03-01', 1, 0, 'U', '" & god & "-03-01 10:00:00')")
        Izvrsi("INSERT INTO PrimkeS (IDGlave, Kolicina, IDArtikla, BrStavke, NC, MPC) SELECT MAX(ID), 10, " & id & ", 1, 2.5, 5 FROM PrimkeG")
        Izvrsi("INSERT INTO MPRGlava (Datum, MT, Godina, BrRacuna, DatumRacuna) VALUES ('" & god & "-03-02 12:00:00', 1, " & god & ", 'K71', '" & god & "-03-02')")
        Izvrsi("INSERT INTO MPRStavke (ID, Kolicina, IDArtikla, BrStavke, NC, MPC) SELECT MAX(ID), 3, " & id & ", 1, 2.5, 5 FROM MPRGlava")
        Dim f = Otvori(New frmSkladisnaKartica())
        ' SelectedValue is a Long because the MT list's value column is compared as Long.
        f.cboMT.SelectedValue = 1L
        f.nudIDArtikla.Value = id
        f.btnPrikazi.PerformClick()
        ' 10 in, 3 out, balance 10 − 3 = 7, and the card lists the receipt before the bill.
        Assert.Equal(10D, f.nudUlaz.Value)
        Assert.Equal(3D, f.nudIzlaz.Value)
        Assert.Equal(7D, f.nudStanje.Value)
        Dim kartica = CType(f.DataGridView1.DataSource, DataTable)
        Assert.Equal({"PRIMKA", "RAČUN - KASA"}, kartica.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Dokument"))).ToArray())
    End Sub

    <Fact>
    Public Sub RekapitulacijaDokumenata_PrikaziListsTheClosedReceipts()
        ' Receipt 81 is closed and falls inside the 1–28 February range chosen below; receipt 82
        ' has the same line but is not closed.
        Izvrsi("INSERT INTO PrimkeG (MT, Godina, BrojPrimke, Datum, Zakljuceno, Storno, VrstaSkladista, DatumZaklj) VALUES (1, 2026, 81, '2026-02-10', 1, 0, 'T', '2026-02-10 10:00:00')")
        Izvrsi("INSERT INTO PrimkeS (IDGlave, Kolicina, IDArtikla, BrStavke, NC, MPC, PDVIznos) SELECT MAX(ID), 10, " & Artikl("S1") & ", 1, 8, 12.5, 2.5 FROM PrimkeG")
        ' Not closed: not in the recapitulation.
        Izvrsi("INSERT INTO PrimkeG (MT, Godina, BrojPrimke, Datum, Zakljuceno, Storno, VrstaSkladista) VALUES (1, 2026, 82, '2026-02-11', 0, 0, 'T')")
        Izvrsi("INSERT INTO PrimkeS (IDGlave, Kolicina, IDArtikla, BrStavke, NC, MPC, PDVIznos) SELECT MAX(ID), 1, " & Artikl("S1") & ", 1, 8, 12.5, 2.5 FROM PrimkeG")
        Dim f = Otvori(New frmRekapitulacijaDokumenata())
        ' Trade (rbTrgovina) and receipts (rbPrimke) choose which documents are summed.
        f.rbTrgovina.Checked = True
        f.rbPrimke.Checked = True
        f.cboMT.SelectedValue = 1L
        f.dtpDatumOd.Value = New Date(2026, 2, 1)
        f.dtpDatumDo.Value = New Date(2026, 2, 28)
        f.btnPrikazi.PerformClick()
        Dim dt = CType(f.dgvRekapitulacija.DataSource, DataTable)
        ' Only receipt 81 is listed. Uk 125 is 10 × 12.5, and the margin of 20 matches 10 × (12.5
        ' − 2.5 − 8): price less the VAT amount less the cost.
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal(81, CInt(dt.Rows(0)("Broj")))
        Assert.Equal(125D, CDec(dt.Rows(0)("Uk")))
        Assert.Equal(20D, CDec(dt.Rows(0)("Marza")))
    End Sub

    <Fact>
    Public Sub Setup_LoadWithTheConnectionOpenDropsTheFirstRunPage()
        ' The connection is already open when Load runs, so the first-run page TabPage2 is removed
        ' and two pages remain.
        Dim f = Otvori(New frm_setup())
        Assert.Equal(2, f.TabControl1.TabPages.Count)
        Assert.DoesNotContain(f.TabPage2, f.TabControl1.TabPages.Cast(Of TabPage)())
    End Sub

    <Fact>
    Public Sub Konekcija2_LoadWithTheConnectionOpenDropsTheFirstRunPage()
        ' Same check on the second connection screen.
        Dim f = Otvori(New frmKonekcija2())
        Assert.Equal(2, f.TabControl1.TabPages.Count)
        Assert.DoesNotContain(f.TabPage2, f.TabControl1.TabPages.Cast(Of TabPage)())
    End Sub

    ''' <summary>A new layout saved with two tables placed on it keeps both tables.</summary>
    <Fact>
    Public Sub Layout_ANewLayoutIsSavedWithItsTables()
        ' Writes the default MT to the program's registry settings, which frmLayout reads.
        SaveSetting("Bratenex", "OM", "DefMT", "1")
        Izvrsi("INSERT INTO Brivovik (BrBrivovik, NazivBrivovik, MT) VALUES (41, 'KASA 41', 1)")
        Dim f = Otvori(New frmLayout())
        f.cbo_kasa.SelectedValue = 41
        ' SelectionChangeCommitted is raised only by user picks, not by setting SelectedValue, so
        ' its On method is invoked on ComboBox, where it is defined.
        GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.cbo_kasa, New Object() {EventArgs.Empty})
        ' Places two tables; the query at the end expects them stored as table numbers 1 and 2.
        f.DodajStol(10, 10, 80, 80, 0, 1)
        f.DodajStol(120, 10, 80, 80, 0, 2)
        ' The name of the new layout is typed into the program's InputBox and confirmed.
        Dim sat As New Timer With {.Interval = 20}
        AddHandler sat.Tick, Sub()
                                 ' Takes any modal, visible form that has a TextBox as the
                                 ' InputBox; forms without one are skipped.
                                 For Each d In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso x.Visible).ToList()
                                     Dim polje = d.Controls.OfType(Of TextBox)().FirstOrDefault()
                                     If polje Is Nothing Then Continue For
                                     ' Stopped before acting, so a tick that arrives while OK is
                                     ' being handled does not fill a second dialog.
                                     sat.Stop()
                                     polje.Text = "Terasa"
                                     ' Clicks the button whose DialogResult is OK, or one labelled
                                     ' OK, so that the InputBox returns the typed name.
                                     d.Controls.OfType(Of Button)().First(Function(b) b.DialogResult = DialogResult.OK OrElse b.Text = "OK").PerformClick()
                                 Next
                             End Sub
        sat.Start()
        Try
            f.btnSpremiPrikaz.PerformClick()
        Finally
            ' Disposing also stops the timer, even when the save threw.
            sat.Dispose()
        End Try
        ' Both tables must be stored under the layout named Terasa, in table-number order.
        Assert.Equal({1, 2}, Tablica("SELECT PlanStolovaS.BrojStola FROM PlanStolovaS INNER JOIN PlanStolovaG ON PlanStolovaG.ID = PlanStolovaS.IDGlave WHERE PlanStolovaG.Naziv = 'Terasa' ORDER BY PlanStolovaS.BrojStola").Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).ToArray())
    End Sub

    ''' <summary>
    ''' A product made this month with two norms of the ingredient (0.2 and 0.3, 5 in all), 10 of it
    ''' received and 4 counted: 6 used, so each line's own norm is corrected by 20 %.
    ''' </summary>
    <Fact>
    Public Sub KontrolaNormativa_SpremiKeepsEachNormOfAProduct()
        ' The screen reads the default MT from the program's settings.
        SaveSetting("Bratenex", "OM", "DefMT", "1")
        ' KN1 is the ingredient, with barcode 3850091; KN2 is the product made from it.
        Izvrsi("INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Sifra, Odjel, Porez, PP, Ambalaza, DatumOrg) VALUES ('Brašno T1', 0, 1, 'KN1', 1, 1, 0, 0, '2026-01-02'), ('Kruh T1', 0, 1, 'KN2', 1, 1, 0, 0, '2026-01-02')")
        Izvrsi("INSERT INTO EAN (EAN, IDArtikla, GlavniEAN) SELECT '3850091', ID, 1 FROM Artikli WHERE Sifra = 'KN1'")
        For Each normativ In {"0.2", "0.3"}
            ' One POS bill per norm, each using 10 of KN1 for KN2. Parameters keep today's date
            ' typed as a date, with no string format involved.
            Using cmd As New SqlCommand("INSERT INTO MPRGlava (Datum, MT, Godina) VALUES (@Datum, 1, @Godina)", mConn)
                cmd.Parameters.AddWithValue("@Datum", Date.Today.AddHours(8))
                cmd.Parameters.AddWithValue("@Godina", Date.Today.Year)
                cmd.ExecuteNonQuery()
            End Using
            ' Expected use is 10 × 0.2 + 10 × 0.3 = 5.
            Izvrsi("INSERT INTO MPRNorm (ID, IDSastojka, Kolicina, Normativ, IDArtikla) VALUES ((SELECT MAX(ID) FROM MPRGlava), " & Artikl("KN1") & ", 10, " & normativ & ", " & Artikl("KN2") & ")")
        Next
        ' The receipt of 10 units, closed today at 07:00, before the bills at 08:00.
        Izvrsi("INSERT INTO PrimkeG (MT, Godina, BrojPrimke, Datum, Zakljuceno, Storno, VrstaSkladista, DatumZaklj) VALUES (1, " & Date.Today.Year & ", 72, '" & Format(Date.Today, "yyyy-MM-dd") & "', 1, 0, 'U', '" & Format(Date.Today, "yyyy-MM-dd") & " 07:00:00')")
        Izvrsi("INSERT INTO PrimkeS (IDGlave, Kolicina, IDArtikla, BrStavke, NC, MPC) SELECT MAX(ID), 10, " & Artikl("KN1") & ", 1, 1, 0 FROM PrimkeG")
        Dim f = Otvori(New frmKontrolaNormativa())
        f.txtSastojak.Text = "3850091"
        ' Enter in the ingredient box looks the barcode up and picks KN1.
        Podigni(f.txtSastojak, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        f.nudStvarnoStanje.Value = 4
        ' Yes answers the save's confirmation.
        mOdgovor = DialogResult.Yes
        f.btnPrikazi.PerformClick()
        f.btnSpremi.PerformClick()
        ' 10 − 4 = 6 used against 5 expected is a factor of 1.2, so 0.2 becomes 0.24 and 0.3
        ' becomes 0.36. The ingredient is not collapsed into one norm.
        Assert.Equal({0.24D, 0.36D}, Tablica("SELECT Normativ FROM MPRNorm WHERE IDArtikla = " & Artikl("KN2") & " ORDER BY Normativ").Rows.Cast(Of DataRow).Select(Function(r) CDec(r(0))).ToArray())
    End Sub

    <Fact>
    Public Sub MTBrivovikPPOper_ChangeOfAnMTIsSaved()
        ' Aplikacija 1 (back office) keeps the MT screen read-only; a standalone one edits it.
        SaveSetting("Bratenex", "OM", "Aplikacija", "2")
        ' Aplikacija 2 is set just before, since the form reads it when it opens.
        Dim f = Otvori(New frmMTBrivovikPPOper())
        ' frmMT opens modal from the grid's row: the change is typed and saved once it shows.
        Dim mt = SmartOffice.My.MyProject.Forms.frmMT
        ' Attached before the click, because ShowDialog blocks btnNoviUnos's PerformClick until
        ' this handler has saved and closed the form.
        AddHandler mt.Shown, Sub()
                                 mt.txtAdresa.Text = "Ilica 5"
                                 mt.txtTel1.Text = "01 555 1234"
                                 mt.btnSpremi.PerformClick()
                                 mt.Close()
                             End Sub
        f.dgvMT.ClearSelection()
        ' Exactly one selected row, MT 1, so the form opens on it.
        f.dgvMT.Rows.Cast(Of DataGridViewRow).First(Function(r) CLng(r.Cells("MT").Value) = 1).Selected = True
        mOdgovor = DialogResult.Yes
        f.btnNoviUnos.PerformClick()
        Dim red = Tablica("SELECT Adresa, Tel1 FROM MT WHERE MT = 1").Rows(0)
        ' On failure, the collected message boxes are shown as the assertion message.
        Assert.True("Ilica 5" = CStr(red("Adresa")), String.Join(" | ", mPoruke))
        Assert.Equal("01 555 1234", CStr(red("Tel1")))
    End Sub

    <Fact>
    Public Sub MTBrivovikPPOper_OneClickUnticksALinkedOperatorAndTheSaveDropsTheLink()
        SaveSetting("Bratenex", "OM", "Aplikacija", "2")
        Dim f = Otvori(New frmMTBrivovikPPOper())
        Try
            f.dgvMT.ClearSelection()
            f.dgvMT.Rows.Cast(Of DataGridViewRow).First(Function(r) CLng(r.Cells("MT").Value) = 1).Selected = True
            ' The seeded operator is linked to MT 1 (MTOper): its row comes ticked.
            f.NapuniOper("")
            f.dgvOperateri.Rows.Cast(Of DataGridViewRow).First(Function(r) CLng(r.Cells("ID").Value) = 1).Selected = True
            ' A single click on the selected operator row unticks it. Spremi then removes the
            ' MTOper link.
            Podigni(f.dgvOperateri, "OnClick", EventArgs.Empty)
            mOdgovor = DialogResult.Yes
            f.btnSpremi.PerformClick()
            Assert.Equal(0, CInt(Tablica("SELECT COUNT(*) FROM MTOper WHERE MT = 1 AND IDOper = 1").Rows(0)(0)))
        Finally
            ' Puts the seeded link back, so that later tests and reruns find operator 1 linked to
            ' MT 1.
            Izvrsi("DELETE FROM MTOper WHERE MT = 1 AND IDOper = 1; INSERT INTO MTOper (MT, IDOper) VALUES (1, 1)")
        End Try
    End Sub

    <Fact>
    Public Sub MT_AnInactiveSiteLoadedAfterAnActiveOneShowsInactive()
        ' MT 31 is inactive (Aktivan 0), while MT 1 is active.
        Izvrsi("INSERT INTO MT (MT, NazivMT, Adresa, Aktivan, Vrsta) VALUES (31, 'ZATVORENO', 'Ilica 9', 0, 3)")
        Dim f = Otvori(New frmMT())
        ' Enables the fields as editing would, since the ID box is read on leaving it.
        f.EnableKontrole()
        f.nudID.Value = 1
        ' Loads MT 1 first, so that its active state is on the form before MT 31 is loaded.
        Podigni(f.nudID, "OnLostFocus", EventArgs.Empty)
        f.nudID.Value = 31
        Podigni(f.nudID, "OnLostFocus", EventArgs.Empty)
        Assert.Equal("ZATVORENO", f.txtNaziv.Text)
        ' The radio buttons must show 31's inactive state, not the state left over from MT 1.
        Assert.True(f.rbNeaktivan.Checked AndAlso Not f.rbAktivan.Checked)
    End Sub

    ''' <summary>
    ''' A reader whose prefix is set as the second one (the first left empty): saving a new card
    ''' stores the number without that prefix.
    ''' </summary>
    <Fact>
    Public Sub LoyalityCard_SpremiStripsTheSecondPrefixWhenTheFirstIsEmpty()
        ' An empty first prefix and %B as the second; both are read from the program's settings
        ' when the form opens.
        SaveSetting("Bratenex", "OM", "MSRPrefix", "")
        SaveSetting("Bratenex", "OM", "MSRPrefix2", "%B")
        Dim f = Otvori(New frmLoyalityCard())
        f.txtKartica.Text = "%B4455"
        f.txtKorisnik.Text = "Ana"
        ' PerformClick does nothing on a disabled button, and Spremi starts disabled until an
        ' entry is begun.
        f.btnSpremi.Enabled = True
        f.btnSpremi.PerformClick()
        ' Stored as 4455, with %B removed; no row with the prefix may exist.
        Assert.Equal(1, Tablica("SELECT Kartica FROM LoyalityCard WHERE Kartica = '4455'").Rows.Count)
        Assert.Equal(0, Tablica("SELECT Kartica FROM LoyalityCard WHERE Kartica = '%B4455'").Rows.Count)
    End Sub

    <Fact>
    Public Sub LoyalityCard_PostaviStripsTheSecondPrefixWhenTheFirstIsEmpty()
        SaveSetting("Bratenex", "OM", "MSRPrefix", "")
        SaveSetting("Bratenex", "OM", "MSRPrefix2", "%B")
        Dim f = Otvori(New frmLoyalityCard())
        f.txtKartica.Text = "%B6677"
        ' Postavi applies the same stripping to the text box: %B6677 becomes 6677.
        f.Postavi()
        Assert.Equal("6677", f.txtKartica.Text)
    End Sub

    ''' <summary>A new card for an owner already on file, with no owner row selected in the grid, is saved and linked to that owner.</summary>
    <Fact>
    Public Sub LoyalityCard_ANewCardOfAKnownOwnerIsLinkedToThatOwner()
        ' The owner row carries empty strings rather than NULLs in its text columns.
        Izvrsi("INSERT INTO LoyalityCardOwner (NazivLoyKorisnik, PTT, Grad, Adresakorisnika, EmailKorisnika, OIBKorisnika, Aktivan, RazlogNeaktivnosti, Napomena, VlasnikID) VALUES ('Vlasnik 49', '', '', '', '', '', 1, '', '', 0)")
        Dim vlasnik = CLng(Tablica("SELECT LoyKorisnikID FROM LoyalityCardOwner WHERE NazivLoyKorisnik = 'Vlasnik 49'").Rows(0)(0))
        Dim f = Otvori(New frmLoyalityCard())
        f.btnNoviUnos.PerformClick()
        f.txtKartica.Text = "4949"
        f.txtKorisnik.Text = "Vlasnik 49"
        ' No owner row is selected, so the link can only come from matching the typed owner name.
        f.dgLoyalityOwner.ClearSelection()
        f.btnSpremi.PerformClick()
        Dim dt = Tablica("SELECT KorisnikID FROM LoyalityCard WHERE Kartica = '4949'")
        ' The save must write exactly one card; on failure the message boxes explain why.
        Assert.True(dt.Rows.Count = 1, String.Join(" | ", mPoruke))
        Assert.Equal(vlasnik, CLng(dt.Rows(0)(0)))
    End Sub

    ''' <summary>
    ''' A card number that the reader mode cannot convert (mode 3, HID: not hex; mode 4, EM: not
    ''' numeric) asks for the number again and keeps the box open.
    ''' </summary>
    <Theory>
    <InlineData("3", "12G4")>
    <InlineData("4", "12A4")>
    Public Sub LoyalityCard_ACardNumberTheReaderCannotConvertIsAskedForAgain(citac As String, kartica As String)
        ' Mode 3 (HID) rejects 12G4, which is not hex; mode 4 (EM) rejects 12A4, which is not
        ' numeric.
        SaveSetting("Bratenex", "OM", "RFIDCitac", citac)
        Dim f = Otvori(New frmLoyalityCard())
        f.btnNoviUnos.PerformClick()
        f.txtKartica.Text = kartica
        Podigni(f.txtKartica, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        ' A rejected number leaves the box enabled for a new entry; a converted one would disable
        ' it.
        Assert.True(f.txtKartica.Enabled)
    End Sub

    ''' <summary>A click on the group list while no group is selected (as after it is loaded) leaves the form as it is.</summary>
    <Fact>
    Public Sub LoyalityCard_AClickOnTheCardGridWithNoRowSelectedChangesNothing()
        Izvrsi("INSERT INTO LoyalityCard (Kartica, NazivKorisnika, Aktivan, IsGrupa) VALUES ('G50', 'GRUPA 50', 1, 1)")
        Dim f = Otvori(New frmLoyalityCard())
        ' Switching the view to groups rebinds dgLoyalityCard; DoEvents lets that rebinding
        ' finish.
        f.rbLoyalityGrupe.Checked = True
        Application.DoEvents()
        f.dgLoyalityCard.ClearSelection()
        Podigni(f.dgLoyalityCard, "OnClick", EventArgs.Empty)
        ' With nothing selected the click must not load any row into the fields.
        Assert.Equal("", f.txtKartica.Text)
    End Sub

    ''' <summary>
    ''' A click on a table's number only picks the table; a click on its delete button, answered
    ''' Yes, deletes it.
    ''' </summary>
    <Fact>
    Public Sub NaziviStolova_OnlyTheDeleteButtonDeletesTheTable()
        ' Till 57 of MT 1, with table 5 named TERASA 5.
        Izvrsi("INSERT INTO Brivovik (BrBrivovik, NazivBrivovik, MT) VALUES (57, 'KASA 57', 1); INSERT INTO StoloviNaziv_Def (MT, Kasa, Stol, Naziv) VALUES (1, 57, 5, 'TERASA 5')")
        Try
            Dim f = Otvori(New frmNaziviStolova())
            f.cboMT.SelectedValue = 1L
            ' The till is picked anew, so that its tables are listed.
            f.cboKasa.SelectedIndex = -1
            f.cboKasa.SelectedValue = 57
            Application.DoEvents()
            mOdgovor = DialogResult.Yes
            ' The click handler looks at CurrentCell, so it is set before each raised click.
            f.DataGridView1.CurrentCell = f.DataGridView1.Rows(0).Cells("Stol")
            Podigni(f.DataGridView1, "OnClick", EventArgs.Empty)
            ' A click on Stol shows no message box and keeps the row.
            Assert.Empty(mPoruke)
            Assert.Equal(1, Tablica("SELECT Stol FROM StoloviNaziv_Def WHERE MT = 1 AND Kasa = 57").Rows.Count)
            f.DataGridView1.CurrentCell = f.DataGridView1.Rows(0).Cells("Brisi")
            ' A click on the Brisi cell asks for confirmation, answered Yes, and the row is gone.
            Podigni(f.DataGridView1, "OnClick", EventArgs.Empty)
            Assert.Equal(0, Tablica("SELECT Stol FROM StoloviNaziv_Def WHERE MT = 1 AND Kasa = 57").Rows.Count)
        Finally
            ' Removes the till and its table name again, because other tests share the catalog.
            Izvrsi("DELETE FROM StoloviNaziv_Def WHERE Kasa = 57; DELETE FROM Brivovik WHERE BrBrivovik = 57")
        End Try
    End Sub

    ''' <summary>
    ''' An HID reader's code (hex) typed and left is converted once; entering and leaving the field
    ''' again keeps the converted code.
    ''' </summary>
    <Fact>
    Public Sub RepkaKartice_LeavingTheCodeAgainKeepsTheConvertedCode()
        SaveSetting("Bratenex", "OM", "RFIDCitac", "3")
        Dim f = Otvori(New frmRepkaKartice())
        f.btnNoviUnos.PerformClick()
        ' As typing leaves it: the text and its Modified flag.
        f.txtSifra.Text = "1A"
        ' Setting Text in code leaves Modified false, so it is set to true as typing would.
        f.txtSifra.Modified = True
        Podigni(f.txtSifra, "OnLostFocus", EventArgs.Empty)
        ' Hex 1A is 26 in decimal. The second LostFocus must not treat 26 as hex again, which
        ' would give 38.
        Assert.Equal("26", f.txtSifra.Text)
        Podigni(f.txtSifra, "OnLostFocus", EventArgs.Empty)
        Assert.Equal("26", f.txtSifra.Text)
    End Sub

    ''' <summary>Reader mode 4 (EM): a code that is not numeric is left as typed.</summary>
    <Fact>
    Public Sub RepkaKartice_ACodeThatIsNotNumericIsLeftAsTyped()
        SaveSetting("Bratenex", "OM", "RFIDCitac", "4")
        Dim f = Otvori(New frmRepkaKartice())
        f.btnNoviUnos.PerformClick()
        f.txtSifra.Text = "12A4"
        f.txtSifra.Modified = True
        ' Mode 4 expects digits, so 12A4 stays as typed.
        Podigni(f.txtSifra, "OnLostFocus", EventArgs.Empty)
        Assert.Equal("12A4", f.txtSifra.Text)
    End Sub

    ''' <summary>Reader mode 4 (EM): an operator's code that is not numeric is left as typed, as in mode 3.</summary>
    <Fact>
    Public Sub Operateri_ACodeThatIsNotNumericIsLeftAsTyped()
        SaveSetting("Bratenex", "OM", "RFIDCitac", "4")
        Dim f = Otvori(New frmOperateri())
        ' Its closing refreshes the operator list of the MT screen, which the main window opens.
        Otvori(SmartOffice.My.MyProject.Forms.frmMTBrivovikPPOper)
        f.txtSifra.Text = "12A4"
        ' Enter in the code box runs the conversion for mode 4.
        Podigni(f.txtSifra, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Assert.Equal("12A4", f.txtSifra.Text)
    End Sub

    <Fact>
    Public Sub PovratUGO_LoadListsTheSuppliers()
        Dim f = Otvori(New frmPovratUGO())
        ' The list must hold only suppliers. The seeded supplier is the only Adresar row any test
        ' marks Dobavljac.
        Assert.Equal({"Dobavljač d.o.o."}, CType(f.cboDobavljac.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("NazivTvrtke"))).ToArray())
    End Sub

    <Fact>
    Public Sub KalkulacijaTrg_EnterOnTheBarcodeSetsTheArticle()
        Dim f = Otvori(New frmKalkulacijaTrg())
        f.txtEAN.Text = "3850001"
        ' Enter in the barcode box looks up 3850001, the seeded S1.
        Podigni(f.txtEAN, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Assert.Equal(Artikl("S1"), CLng(f.nudIDArtikla.Value))
        ' This screen labels the article as its name followed by its code in parentheses.
        Assert.Equal("SOK ( S1 )", f.lblNazivArtikla.Text)
        Assert.Equal(25D, f.nudPDVPosto.Value)
    End Sub

    <Fact>
    Public Sub PrimkaUGO_EnterOnTheBarcodeSetsTheArticle()
        Dim f = Otvori(New frmPrimkaUGO())
        f.txtEAN.Text = "3850001"
        Podigni(f.txtEAN, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Assert.Equal(Artikl("S1"), CLng(f.nudIDArtikla.Value))
        ' This screen shows only the name, and its VAT box is nudPDVP.
        Assert.Equal("SOK", f.lblNazivArtikla.Text)
        Assert.Equal(25D, f.nudPDVP.Value)
    End Sub

    <Fact>
    Public Sub PrimkaKalkulacijaDev_LeavingTheDiscountRecalculatesThePurchasePrice()
        Dim f = Otvori(New frmPrimkaKalkulacijaDev())
        ' The exchange rate is 1, so the invoice price in currency equals the price in the home
        ' currency.
        f.nudTecaj.Value = 1
        f.nudFakturnaValuta.Value = 75
        f.nudFakturna.Value = 75
        f.nudKolicina.Value = 2
        f.nudRabatP.Value = 20
        Podigni(f.nudRabatP, "OnLostFocus", EventArgs.Empty)
        ' 20 % of 75 is 15, so the cost price is 75 − 15 = 60, and for 2 units the total is 120.
        Assert.Equal(15D, f.nudRbt.Value)
        Assert.Equal(60D, f.nudNC.Value)
        Assert.Equal(120D, f.nudUKNC.Value)
    End Sub

    <Fact>
    Public Sub ArtikliIdentifikatori_OdabirAssignsTheIdentifierAndBrisanjeRemovesIt()
        ' Group 71 with identifier 5.
        Izvrsi("INSERT INTO IdentifikatoriGrupe (IDGrupe, NazivGrupe) VALUES (71, 'BOJA')")
        Izvrsi("INSERT INTO Identifikatori (IDGrupe, IdentID, NazivIdent) VALUES (71, 5, 'CRVENA')")
        ' The identifier finder is answered as a user picks its row.
        SmartOffice.My.MyProject.Forms.frmFindIdentArtikli = Nothing
        Dim nadji = SmartOffice.My.MyProject.Forms.frmFindIdentArtikli
        AddHandler nadji.Shown, Sub(s, e)
                                    ' Picks the first identifier of the group and confirms it, as
                                    ' a user would.
                                    nadji.dgvIdent.Rows(0).Selected = True
                                    nadji.btnOdaberi.PerformClick()
                                End Sub
        Dim f = Otvori(New frmArtikliIdentifikatori())
        f.dgvArtikli.ClearSelection()
        ' Single() also checks that S1 appears once in the article grid.
        f.dgvArtikli.Rows.Cast(Of DataGridViewRow).Single(Function(r) CLng(r.Cells("IDArtikla").Value) = Artikl("S1")).Selected = True
        Dim grupa = f.dgvIdent.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells("IDGrupe").Value) = 71)
        grupa.Selected = True
        ' Defined on DataGridView, not on Control, so Podigni cannot reach it.
        Dim klik = GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.Instance Or BindingFlags.NonPublic)

        ' The event args carry the column index (the Odabir button) and the group's row index.
        klik.Invoke(f.dgvIdent, {New DataGridViewCellEventArgs(f.Odabir.Index, grupa.Index)})
        ' The link to identifier 5 is stored, and the group's row shows its name.
        Assert.Equal({"5"}, Tablica("SELECT IdentID FROM Artikli_Identifikatori WHERE IDGrupe = 71 AND IDArtikla = " & Artikl("S1")).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()).ToArray())
        Assert.Equal("CRVENA", grupa.Cells("NazivIdent").Value)

        ' The Brisanje column removes the link again, with no message shown.
        klik.Invoke(f.dgvIdent, {New DataGridViewCellEventArgs(f.Brisanje.Index, grupa.Index)})
        Assert.Equal(0, Tablica("SELECT * FROM Artikli_Identifikatori WHERE IDArtikla = " & Artikl("S1")).Rows.Count)
        Assert.Empty(mPoruke)
    End Sub

    <Fact>
    Public Sub RacunVirman_DeleteRemovesTheChosenLineAndRenumbersTheRest()
        Izvrsi("INSERT INTO VPRGlava (MT, Godina, Broj, Datum) VALUES (1, 2026, 91, '2026-03-10')")
        Dim id = CLng(Tablica("SELECT MAX(ID) FROM VPRGlava").Rows(0)(0))
        For rb = 1 To 3
            Izvrsi("INSERT INTO VPRStavke (ID, BrStavke, IDArtikla, Kolicina, NazivArtikla) VALUES (" & id & ", " & rb & ", " & Artikl("S1") & ", " & rb & ", 'SOK')")
        Next
        Dim f = Otvori(New frmRacun_Virman())
        f.nudID.Value = id
        ' Loads the lines of header nudID into dgvRacuni.
        f.PrikaziStavke()
        ' The user picks the first line (the grid's click shows it in the fields) and presses Delete.
        f.dgvRacuni.ClearSelection()
        f.dgvRacuni.Rows(0).Selected = True
        ' The grid's click loads the selected line into the fields. The Delete key then acts on
        ' that line.
        Podigni(f.dgvRacuni, "OnClick", EventArgs.Empty)
        mOdgovor = DialogResult.Yes
        Podigni(f.dgvRacuni, "OnKeyDown", New KeyEventArgs(Keys.Delete))
        Dim stavke = Tablica("SELECT BrStavke, Kolicina FROM VPRStavke WHERE ID = " & id & " ORDER BY BrStavke")
        Assert.Equal({"1:2", "2:3"}, stavke.Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0)) & ":" & CInt(r(1))).ToArray())
    End Sub

    <Fact>
    Public Sub SyncDB_SyncAsksSmartCommAndWaitsForIt()
        ' A remote connection for MT 1 gives Sync something to ask for.
        Izvrsi("INSERT INTO UdaljeneKonekcije (Server, Baza, KorisnickoIme, Lozinka, Port, AzurirajMaticnePodatke, CitajZalihu, MT) VALUES ('127.0.0.1', 'Druga', 'sa', 'x', 1433, 0, 0, 1)")
        Dim f = Otvori(New frmSyncDB())
        ' As after a comparison that found differences.
        f.btnSync.Enabled = True
        ' Yes confirms the sync.
        mOdgovor = DialogResult.Yes
        f.btnSync.PerformClick()
        Try
            ' The sync is asked for through SyncStatus (SO 2 for MT 1 and this licence). The wait
            ' timer runs, and the button stays disabled meanwhile.
            Assert.Equal(2, CInt(Tablica("SELECT SO FROM SyncStatus WHERE MT = 1 AND IDLic = " & modSmartOffice.IDlicence).Rows(0)(0)))
            Assert.True(f.Timer2.Enabled)
            Assert.False(f.btnSync.Enabled)
        Finally
            ' Stops the wait timer, so it does not keep ticking after the form is closed.
            f.Timer2.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub KalkulacijaTrg_ChangingADiscountTakesTheCostShareFromTheNetPrice()
        Dim f = Otvori(New frmKalkulacijaTrg())
        f.nudIznosRacuna.Value = 1000
        f.nudZavisniTroskovi.Value = 50
        f.nudFakturna.Value = 100
        ' Net price is 100 less 10 %, which is 90. The cost share is added to it: 90 + 4.5 = 94.5.
        f.nudRbtPosto.Value = 10
        ' Net 90 of an invoice of 1000 bears 90 / 1000 of the costs of 50.
        Assert.Equal(4.5D, f.nudTrosak.Value)
        Assert.Equal(94.5D, f.nudNC.Value)
    End Sub

    <Fact>
    Public Sub KalkulacijaTrg_DeletingALineLeavesTheReceiptOfTheSameNumber()
        ' Calculation 907 and trade receipt 907 of MT 1 take the same key (MT, year, 1, number).
        Dim id As Long = CLng("00001" & Format(Date.Today, "yy") & "1" & "907".PadLeft(10, "0"c))
        ' IDENTITY_INSERT lets the header take this computed ID, and the receipt's header takes
        ' the same ID.
        Izvrsi("SET IDENTITY_INSERT KalkulacijeG ON; INSERT INTO KalkulacijeG (ID, MT, Godina, Broj, Datum, Zakljuceno, Storno) VALUES (" & id & ", 1, " & Date.Today.Year & ", 907, '" & Format(Date.Today, "yyyy-MM-dd") & "', 0, 0); SET IDENTITY_INSERT KalkulacijeG OFF")
        Izvrsi("SET IDENTITY_INSERT PrimkeG ON; INSERT INTO PrimkeG (ID, MT, Godina, BrojPrimke, Datum, Zakljuceno, Storno, VrstaSkladista) VALUES (" & id & ", 1, " & Date.Today.Year & ", 907, '" & Format(Date.Today, "yyyy-MM-dd") & "', 0, 0, 'T'); SET IDENTITY_INSERT PrimkeG OFF")
        For rb = 1 To 3
            Izvrsi("INSERT INTO KalkulacijeS (ID, RB, IDArtikla, FakturnaCijena, NC, MPC) VALUES (" & id & ", " & rb & ", " & Artikl("S1") & ", 8, 8, 10)")
            Izvrsi("INSERT INTO PrimkeS (IDGlave, BrStavke, IDArtikla, Kolicina, NC, MPC) VALUES (" & id & ", " & rb & ", " & Artikl("S1") & ", " & rb & ", 8, 10)")
        Next
        Dim f = Otvori(New frmKalkulacijaTrg())
        f.nudIDKalk.Value = id
        ' nudRB picks the line that the Delete key removes.
        f.nudRB.Value = 2
        mOdgovor = DialogResult.Yes
        Podigni(f.dgvKalkulacija, "OnKeyDown", New KeyEventArgs(Keys.Delete))
        Assert.Equal({1L, 2L}, Tablica("SELECT RB FROM KalkulacijeS WHERE ID = " & id & " ORDER BY RB").Rows.Cast(Of DataRow).Select(Function(r) CLng(r(0))).ToArray())
        ' The receipt, made on its own screen, keeps its three lines.
        Assert.Equal({"1:1", "2:2", "3:3"}, Tablica("SELECT BrStavke, Kolicina FROM PrimkeS WHERE IDGlave = " & id & " ORDER BY BrStavke").Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0)) & ":" & CInt(r(1))).ToArray())
    End Sub

    <Fact>
    Public Sub KalkulacijaTrg_ReceiptAndCalculationPrintsEachLineOnce()
        ' Turns on the combined receipt-and-calculation print.
        SaveSetting("Bratenex", "OM", "PrimkaKalkulacija", "1")
        ' Calculation 909 and its receipt, with the same article on two lines.
        Dim id As Long = CLng("00001" & Format(Date.Today, "yy") & "1" & "909".PadLeft(10, "0"c))
        Izvrsi("SET IDENTITY_INSERT KalkulacijeG ON; INSERT INTO KalkulacijeG (ID, MT, Godina, Broj, Datum, Zakljuceno, Storno) VALUES (" & id & ", 1, " & Date.Today.Year & ", 909, '" & Format(Date.Today, "yyyy-MM-dd") & "', 0, 0); SET IDENTITY_INSERT KalkulacijeG OFF")
        Izvrsi("SET IDENTITY_INSERT PrimkeG ON; INSERT INTO PrimkeG (ID, MT, Godina, BrojPrimke, Datum, Zakljuceno, Storno, VrstaSkladista) VALUES (" & id & ", 1, " & Date.Today.Year & ", 909, '" & Format(Date.Today, "yyyy-MM-dd") & "', 0, 0, 'T'); SET IDENTITY_INSERT PrimkeG OFF")
        Izvrsi("INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Sifra, Odjel, Porez, PP, Ambalaza, JMJ) VALUES ('VODA', 9, 1, 'S909', 1, 1, 0, 0, 1)")
        For rb = 1 To 2
            Izvrsi("INSERT INTO KalkulacijeS (ID, RB, IDArtikla, FakturnaCijena, NC, MPC) VALUES (" & id & ", " & rb & ", " & Artikl("S909") & ", 8, 8, 10)")
            ' Receipt quantities are rb + 1, so 2 and 3. Each line must print once with its own
            ' quantity, not joined to both lines of the same article.
            Izvrsi("INSERT INTO PrimkeS (IDGlave, BrStavke, IDArtikla, Kolicina, NC, MPC) VALUES (" & id & ", " & rb & ", " & Artikl("S909") & ", " & rb + 1 & ", 8, 10)")
        Next
        Dim f = Otvori(New frmKalkulacijaTrg())
        f.nudIDKalk.Value = id
        f.btnIspis.PerformClick()
        ' The report given to the default frmCR's viewer is read back before that form is closed.
        Dim ispis = CType(SmartOffice.My.MyProject.Forms.frmCR.CrystalReportViewer1.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
        SmartOffice.My.MyProject.Forms.frmCR.Close()
        Assert.Equal({"1:2", "2:3"}, ispis.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) CInt(r("RB")) & ":" & CInt(r("Kolicina"))).ToArray())
    End Sub

    ''' <summary>Ugostiteljski otpis: a pack price typed by the user stays and gives the unit price.</summary>
    <Fact>
    Public Sub OtpisUGO_ATypedPackPriceStaysAndGivesTheUnitPrice()
        Dim f = Otvori(New frmOtpisUGO())
        f.nudUdioJMJ.Value = 6
        ' With 6 units in a pack, a typed pack price of 18 must stay, and the unit price becomes
        ' 18 / 6 = 3, replacing 2.
        f.nudCijenaJMJ.Value = 2
        f.nudCijena.Value = 18
        Podigni(f.nudCijena, "OnLostFocus", EventArgs.Empty)
        Assert.Equal(18D, f.nudCijena.Value)
        Assert.Equal(3D, f.nudCijenaJMJ.Value)
    End Sub

    ''' <summary>Odjeli: an operator with the right to add departments (14) but not to change them (15) saves a new one.</summary>
    <Fact>
    Public Sub Odjeli_TheRightToAddSavesANewDepartment()
        Izvrsi("INSERT INTO OperateriOpcije (IDOper, IDOpcijeOper) VALUES (7, 14)")
        ' Operator 7 has only right 14 in OperateriOpcije.
        modSmartOffice.gUserID = 7
        Dim f = Otvori(New frmOdjeli())
        f.btnNoviUnos.PerformClick()
        f.txtOdjelNaziv.Text = "SLASTICE"
        mOdgovor = DialogResult.Yes
        ' OnClick raises Click even where PerformClick would do nothing, because PerformClick
        ' requires a button that can be selected.
        Podigni(f.btnSpremi, "OnClick", EventArgs.Empty)
        Assert.Equal(1, CInt(Tablica("SELECT COUNT(*) FROM Odjeli WHERE Naziv = 'SLASTICE'").Rows(0)(0)))
    End Sub

    ''' <summary>Odjeli: an operator with the right to add departments (14) but not to change them (15) deletes none.</summary>
    <Fact>
    Public Sub Odjeli_DeleteWithoutTheRightToChangeKeepsTheDepartment()
        Izvrsi("INSERT INTO Odjeli (ID, Naziv, StraniNaziv, TipkaTekst, Sort, VanjskiID, Aktivan) VALUES (41, 'PECIVA', '', '', 0, '', 1)")
        Izvrsi("INSERT INTO OperateriOpcije (IDOper, IDOpcijeOper) VALUES (8, 14)")
        modSmartOffice.gUserID = 8
        Dim f = Otvori(New frmOdjeli())
        f.dgOdjeli.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells("OdjelID").Value) = 41).Selected = True
        ' Loads the selected row into the fields; the ID box then shows 41.
        f.Prikažiodjel()
        Assert.Equal(41D, f.nudOdjelID.Value)
        mOdgovor = DialogResult.Yes
        Podigni(f.btnBrisi, "OnClick", EventArgs.Empty)
        ' The confirmation is answered Yes, yet the row stays.
        Assert.Equal(1, CInt(Tablica("SELECT COUNT(*) FROM Odjeli WHERE ID = 41").Rows(0)(0)))
    End Sub

    ''' <summary>Adresar: an operator with neither the right to add (17) nor to change (18) partners deletes none.</summary>
    <Fact>
    Public Sub Adresar_DeleteWithoutTheRightToChangeKeepsThePartner()
        Izvrsi("INSERT INTO Adresar (NazivTvrtke) VALUES ('PARTNER ZA BRISANJE')")
        Dim id = CLng(Tablica("SELECT ID FROM Adresar WHERE NazivTvrtke = 'PARTNER ZA BRISANJE'").Rows(0)(0))
        ' Operator 9 has no OperateriOpcije rows at all.
        modSmartOffice.gUserID = 9
        Dim f = Otvori(New frmAdresar())
        ' Shows partner id, so that the delete targets it.
        f.Prikazi(id)
        Assert.Equal(CDec(id), f.nudID.Value)
        mOdgovor = DialogResult.Yes
        Podigni(f.btnBriši, "OnClick", EventArgs.Empty)
        Assert.Equal(1, CInt(Tablica("SELECT COUNT(*) FROM Adresar WHERE ID = " & id).Rows(0)(0)))
    End Sub

    ''' <summary>Odabir opcija gastro artikala closed by its window's close box: no group is chosen.</summary>
    <Fact>
    Public Sub OpcijeOdabir_ClosingTheWindowChoosesNoGroup()
        Izvrsi("INSERT INTO GrupeGastroArtikala (IDGrupe, NazivGrupe) VALUES (5, 'PRILOZI')")
        ' Not opened through Otvori: OpcijeGastroArtikala shows the form itself and returns only
        ' once it closes.
        Dim f As New frmOpcijeOdabir()
        mForms.Add(f)
        Dim sat As New Timer With {.Interval = 100}
        AddHandler sat.Tick, Sub()
                                 ' The timer waits until the form is shown, then closes it as the
                                 ' close box would.
                                 If f.Visible Then
                                     sat.Stop()
                                     f.Close()
                                 End If
                             End Sub
        sat.Start()
        Try
            ' 0 means no group was chosen.
            Assert.Equal(0, f.OpcijeGastroArtikala())
        Finally
            sat.Dispose()
            ' Removes group 5 again for the other tests.
            Izvrsi("DELETE FROM GrupeGastroArtikala WHERE IDGrupe = 5")
        End Try
    End Sub

    ''' <summary>Definiranje pregleda: a click on the group grid while no group is selected (as after the load) leaves the form as it is.</summary>
    <Fact>
    Public Sub Pregledi_AClickOnTheGroupGridWithNoGroupSelectedChangesNothing()
        Izvrsi("INSERT INTO PreglediGrupe (IDGrupe, NazivGrupe) VALUES (7, 'GRUPA 7')")
        Try
            Dim f = Otvori(New frmPregledi())
            f.dgvGrupePregleda.ClearSelection()
            Podigni(f.dgvGrupePregleda, "OnClick", EventArgs.Empty)
            ' No group may be loaded into the name box.
            Assert.Equal("", f.txtNazivGrupe.Text)
        Finally
            Izvrsi("DELETE FROM PreglediGrupe WHERE IDGrupe = 7")
        End Try
    End Sub

    ''' <summary>Pregled virmanskih računa, not invoiced and not grouped: a second click on the ticked receipt unticks it.</summary>
    <Fact>
    Public Sub PregledVirmanskihRacuna_ASecondClickUnticksTheReceipt()
        Dim danas As String = Format(Date.Today, "yyyy-MM-dd") & " 10:00:00"
        ' Payment type 93 of kind 3, used by the bill's payment below.
        Izvrsi("INSERT INTO VrstePlacanja (ID, Naziv, Vrsta, Aktivno) VALUES (93, 'VIRMAN', 3, 1)")
        Izvrsi("INSERT INTO Adresar (NazivTvrtke, Kupac) VALUES ('Kupac virman', 1)")
        ' A POS bill of till 1 for the new buyer, the Adresar row with the highest ID, paid 10
        ' with type 93.
        Izvrsi("INSERT INTO MPRGlava (Datum, MT, Kasa, Godina, BrRacuna, DatumRacuna, Kupac) SELECT '" & danas & "', 1, 1, " & Date.Today.Year & ", 1, '" & danas & "', MAX(ID) FROM Adresar")
        Dim id = CLng(Tablica("SELECT MAX(ID) FROM MPRGlava").Rows(0)(0))
        Izvrsi("INSERT INTO MPRStavke (ID, Kolicina, IDArtikla, BrStavke, MPC, Iznos, NazivArtikla) VALUES (" & id & ", 1, " & Artikl("S1") & ", 1, 10, 10, 'SOK')")
        Izvrsi("INSERT INTO MPRPlacanja (ID, IDPlacanja, Iznos, Datum) VALUES (" & id & ", 93, 10, '" & danas & "')")
        Try
            Dim f = Otvori(New frmPregledVirmanskihRacuna())
            ' Fills dgGlava with the not-yet-invoiced bills.
            f.PrikaziNew(0)
            Dim red = f.dgGlava.Rows.Cast(Of DataGridViewRow).First(Function(r) CLng(r.Cells("ID").Value) = id)
            f.dgGlava.ClearSelection()
            red.Selected = True
            ' The first click ticks Odabir; the second click on the same selected row unticks it.
            Podigni(f.dgGlava, "OnClick", EventArgs.Empty)
            Assert.True(CBool(red.Cells("Odabir").Value))
            Podigni(f.dgGlava, "OnClick", EventArgs.Empty)
            Assert.False(CBool(red.Cells("Odabir").Value))
        Finally
            ' Deletes the bill, its lines, the payment, the payment type and the buyer, so reruns
            ' and other tests start clean.
            Izvrsi("DELETE FROM MPRPlacanja WHERE ID = " & id & "; DELETE FROM MPRStavke WHERE ID = " & id & "; DELETE FROM MPRGlava WHERE ID = " & id & "; DELETE FROM VrstePlacanja WHERE ID = 93; DELETE FROM Adresar WHERE NazivTvrtke = 'Kupac virman'")
        End Try
    End Sub

    ''' <summary>Pregled virmanskih računa: an invoice with a line given away whole (100 % discount) is still shown.</summary>
    <Fact>
    Public Sub PregledVirmanskihRacuna_AnInvoiceWithAFreeLineIsShown()
        Dim danas As String = Format(Date.Today, "yyyy-MM-dd") & " 10:00:00"
        Izvrsi("INSERT INTO VrstePlacanja (ID, Naziv, Vrsta, Aktivno) VALUES (94, 'VIRMAN', 3, 1); INSERT INTO Brivovik (BrBrivovik, NazivBrivovik, MT) VALUES (94, 'KASA 94', 1)")
        ' A bill on till 94 with Sat set.
        Izvrsi("INSERT INTO MPRGlava (Datum, MT, Kasa, Godina, BrRacuna, DatumRacuna, Sat) VALUES ('" & danas & "', 1, 94, " & Date.Today.Year & ", 1, '" & danas & "', '" & danas & "')")
        Dim id = CLng(Tablica("SELECT MAX(ID) FROM MPRGlava").Rows(0)(0))
        ' A single line at price 0 with a 100 % discount, paid 0.
        Izvrsi("INSERT INTO MPRStavke (ID, Kolicina, IDArtikla, BrStavke, MPC, Popust, Iznos, NazivArtikla) VALUES (" & id & ", 1, " & Artikl("S1") & ", 1, 0, 100, 0, 'SOK'); INSERT INTO MPRPlacanja (ID, IDPlacanja, Iznos, Datum) VALUES (" & id & ", 94, 0, '" & danas & "')")
        Dim stavke As DataTable = Nothing
        ' The report opens modal: its lines are read and it is closed once it shows.
        Dim sat As New Timer With {.Interval = 20}
        AddHandler sat.Tick, Sub()
                                 ' Picks whichever frmCR is visible; stopping first keeps a later
                                 ' tick from closing another viewer.
                                 For Each cr In Application.OpenForms.OfType(Of frmCR)().Where(Function(x) x.Visible).ToList()
                                     sat.Stop()
                                     stavke = CType(cr.CrystalReportViewer1.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument).Tables(0)
                                     cr.Close()
                                 Next
                             End Sub
        sat.Start()
        Try
            Otvori(New frmPregledVirmanskihRacuna()).IspisVirmanaSBrivovik(id, False, True, False)
            ' The free line must still be in the report, as its only row.
            Assert.Equal(1, stavke.Rows.Count)
        Finally
            sat.Dispose()
            ' Removes the bill, its line and payment, the payment type and the till.
            Izvrsi("DELETE FROM MPRPlacanja WHERE ID = " & id & "; DELETE FROM MPRStavke WHERE ID = " & id & "; DELETE FROM MPRGlava WHERE ID = " & id & "; DELETE FROM VrstePlacanja WHERE ID = 94; DELETE FROM Brivovik WHERE BrBrivovik = 94")
        End Try
    End Sub

    <Fact>
    Public Sub RacunVirman_ANewLineAfterAGapInTheNumbersTakesTheNumberAfterTheLast()
        Izvrsi("INSERT INTO VPRGlava (MT, Godina, Broj, Datum) VALUES (1, 2026, 93, '2026-03-10')")
        Dim id = CLng(Tablica("SELECT MAX(ID) FROM VPRGlava").Rows(0)(0))
        ' Lines 1 and 3: line 2 was deleted.
        For Each rb In {1, 3}
            Izvrsi("INSERT INTO VPRStavke (ID, BrStavke, IDArtikla, Kolicina, NazivArtikla) VALUES (" & id & ", " & rb & ", " & Artikl("S1") & ", 1, 'SOK')")
        Next
        Dim f = Otvori(New frmRacun_Virman())
        f.nudID.Value = id
        f.PrikaziStavke()
        ' The user starts a line, then presses Escape to start it again.
        f.txtEAN.Text = "3850001"
        ' The Escape key on the form restarts the line. The new number is 3 + 1 = 4, not the count
        ' plus one, which would be 3, the number of an existing line.
        Podigni(f, "OnKeyDown", New KeyEventArgs(Keys.Escape))
        Assert.Equal(4D, f.nudRB.Value)
    End Sub

    <Fact>
    Public Sub KalkulacijaTrg_DeletingALineMovesTheCountryPricesOfTheLaterLines()
        ' Calculation 913 of MT 1 with three lines, each with a price for country 2.
        Dim id As Long = CLng("00001" & Format(Date.Today, "yy") & "1" & "913".PadLeft(10, "0"c))
        Izvrsi("SET IDENTITY_INSERT KalkulacijeG ON; INSERT INTO KalkulacijeG (ID, MT, Godina, Broj, Datum, Zakljuceno, Storno) VALUES (" & id & ", 1, " & Date.Today.Year & ", 913, '" & Format(Date.Today, "yyyy-MM-dd") & "', 0, 0); SET IDENTITY_INSERT KalkulacijeG OFF")
        For rb = 1 To 3
            Izvrsi("INSERT INTO KalkulacijeS (ID, RB, IDArtikla, FakturnaCijena, NC, MPC) VALUES (" & id & ", " & rb & ", " & Artikl("S1") & ", 8, 8, 10)")
            ' Each line's country-2 price equals its line number, which makes the shift visible.
            Izvrsi("INSERT INTO KalkulacijeS_Drzave (ID, RB, IDArtikla, IDDrzave, MPC) VALUES (" & id & ", " & rb & ", " & Artikl("S1") & ", 2, " & rb & ")")
        Next
        Dim f = Otvori(New frmKalkulacijaTrg())
        f.nudIDKalk.Value = id
        f.nudRB.Value = 2
        mOdgovor = DialogResult.Yes
        Podigni(f.dgvKalkulacija, "OnKeyDown", New KeyEventArgs(Keys.Delete))
        ' Line 2's price goes with it; line 3's price (3) follows it to number 2.
        Assert.Equal({"1:1", "2:3"}, Tablica("SELECT RB, MPC FROM KalkulacijeS_Drzave WHERE ID = " & id & " ORDER BY RB").Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0)) & ":" & CInt(r(1))).ToArray())
    End Sub

End Class
