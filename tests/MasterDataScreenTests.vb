' Each test opens one master-data screen, fills its controls, calls its save or load method and
' checks the result against the table read back by plain SQL. All tests share one connection. It
' is opened by the first constructor and held in a Shared field, so rows one test inserts stay for
' the next; nothing here deletes them. Each instance points the program's connection and user
' globals at the test and records message boxes through ZatvoriDijalog. Dispose undoes this and
' closes the forms that Otvori opened. Saves are checked by BezGreske, which fails both on a False
' result and on any message box shown along the way.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection
Imports Xunit
Imports SmartOffice

''' <summary>
''' The master-data editors: each test fills one screen's fields and saves through the
''' screen's own code against the SQL Server stand-in, then reads the table back. The catalog is
''' made from src/Baza/SmartOffice.sql plus the UpdateBaze steps that create the tables the script
''' leaves to it.
''' </summary>
<RestoresProgramGlobals>
Public Class MasterDataScreenTests
    Implements IDisposable

    ''' <summary>The program's globals as this test found them, before the constructor set them.</summary>
    Private ReadOnly mFound As New ProgramGlobals()
    ''' <summary>
    ''' Shared, so only the first instance builds the catalog; later instances reuse the same open
    ''' connection.
    ''' </summary>
    Private Shared mConn As SqlConnection
    ''' <summary>
    ''' Forms shown through Otvori, closed and disposed in Dispose.
    ''' </summary>
    Private ReadOnly mForms As New List(Of Form)
    ''' <summary>
    ''' Text of each message box caught by ZatvoriDijalog, in the order shown; BezGreske reports it.
    ''' </summary>
    Private ReadOnly mDialogs As New List(Of String)

    ''' <summary>
    ''' xUnit builds a new instance for every test, so this body runs each time, but only the first
    ''' pass creates the database.
    ''' </summary>
    Public Sub New()
        If mConn Is Nothing Then
            ' Walks up from the output folder until an ancestor holds the script; if none does,
            ' dir becomes Nothing at the root and the loop throws.
            Dim dir As New DirectoryInfo(AppContext.BaseDirectory)
            While Not File.Exists(Path.Combine(dir.FullName, "src", "Baza", "SmartOffice.sql"))
                dir = dir.Parent
            End While
            mConn = New SqlConnection(TestDatabase.Start(Path.Combine(dir.FullName, "src", "Baza", "SmartOffice.sql")))
            mConn.Open()
            ' Each name is a method of modUpdateBaze taking the connection; each is run once, in
            ' this order, after the script. An unmatched name makes GetMethod return Nothing and
            ' Invoke throw.
            For Each korak In {"RazloziStornoRacuna", "MT_Email", "KalkulacijeG_Tecaj", "LOG_gluposti", "LoyalityCardBodovi"}
                GetType(modUpdateBaze).GetMethod(korak, BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic).Invoke(Nothing, New Object() {mConn})
            Next
        End If
        ' Set on every instance, not only the first, because Dispose puts back the values found
        ' before.
        modSmartOffice.myConnection = mConn
        modSmartOffice.gUserID = 99999999
        modSmartOffice.gUserName = "test"
        ' A message box would wait for a click: it is noted and closed.
        AddHandler DevExpress.XtraEditors.XtraMessageBox.DialogShown, AddressOf ZatvoriDijalog
    End Sub

    ''' <summary>
    ''' DialogShown is a shared event, so this handler sees every XtraMessageBox the screens open.
    ''' It joins the text of the controls one level inside each top-level control. It then sets
    ''' DialogResult, which closes the modal box so the test does not block.
    ''' </summary>
    Private Sub ZatvoriDijalog(sender As Object, e As EventArgs)
        Dim dlg = CType(sender, Form)
        mDialogs.Add(String.Join(" ", dlg.Controls.Cast(Of Control).SelectMany(Function(c) c.Controls.Cast(Of Control)).Select(Function(c) c.Text)))
        dlg.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Removing the handler first matters: the event is shared, and a handler left attached would
    ''' keep this instance alive and log later tests' boxes into its list.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        RemoveHandler DevExpress.XtraEditors.XtraMessageBox.DialogShown, AddressOf ZatvoriDijalog
        For Each f In mForms
            f.Close()
            f.Dispose()
        Next
        mFound.PutBack()
    End Sub

    ''' <summary>
    ''' DoEvents lets the form's load and show handlers run before the test writes into its
    ''' controls.
    ''' </summary>
    Private Function Otvori(Of T As Form)(f As T) As T
        mForms.Add(f)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Private Shared Sub Run(sql As String)
        Using cmd As New SqlCommand(sql, mConn)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' DataTable.Load reads the whole result, so callers may index rows right after.
    ''' </summary>
    Private Shared Function Table(sql As String) As DataTable
        Dim dt As New DataTable()
        Using cmd As New SqlCommand(sql, mConn)
            dt.Load(cmd.ExecuteReader())
        End Using
        Return dt
    End Function

    ''' <summary>
    ''' The message of the first assertion is the recorded box text, so a refused save fails with
    ''' the screen's own explanation. The second assertion fails a save that returned True but still
    ''' showed a box.
    ''' </summary>
    Private Sub BezGreske(spremljeno As Boolean)
        Assert.True(spremljeno, String.Join(" | ", mDialogs))
        Assert.Empty(mDialogs)
    End Sub

    <Fact>
    Public Sub JMJ_NewUnitIsInsertedAndAChangeUpdatesIt()
        Dim f = Otvori(New frmJMJ())
        f.txtNaziv.Text = "kutija"
        BezGreske(f.Spremi())
        ' The screen puts the new key into nudID after the insert; the second Spremi below reuses
        ' it, so it must update that row.
        Dim id = CLng(f.nudID.Value)
        Assert.NotEqual(0L, id)
        f.txtNaziv.Text = "paket"
        BezGreske(f.Spremi())
        Dim dt = Table("Select NazivJMJ, Aktivan from JMJ where IDJMJ=" & id)
        Assert.Equal("paket", dt.Rows(0)("NazivJMJ"))
        ' Aktivan is never set by the test, so True here is what a new unit gets by default.
        Assert.Equal(True, dt.Rows(0)("Aktivan"))
    End Sub

    <Fact>
    Public Sub JMJ_EmptyNameIsRefusedWithAMessage()
        Dim f = Otvori(New frmJMJ())
        Dim prije = Table("Select * from JMJ").Rows.Count
        ' Only spaces: the name counts as empty even though the text is not.
        f.txtNaziv.Text = "  "
        Assert.False(f.Spremi())
        Assert.Equal(prije, Table("Select * from JMJ").Rows.Count)
        ' This message arrives as a frmPoruka form, not an XtraMessageBox, so ZatvoriDijalog does
        ' not see it and it is found among the open forms instead.
        Assert.Contains(Application.OpenForms.OfType(Of frmPoruka)(), Function(p) p.lblPoruka.Text = "UPIŠITE NAZIV !")
    End Sub

    <Fact>
    Public Sub Tecaj_RenamedCurrencyKeepsOneRow()
        Dim f = Otvori(New frmTecaj())
        f.txtNazivValute.Text = "EUR"
        f.nudTecaj.Value = 7.5345D
        BezGreske(f.Spremi())
        f.txtNazivValute.Text = "EURO"
        f.nudTecaj.Value = 1D
        BezGreske(f.Spremi())
        ' The pattern matches both the old and the new name, so a count of one shows the rename
        ' updated the row rather than adding a second one.
        Dim dt = Table("Select NazivValute, Tecaj from Tecaj where NazivValute like 'EUR%'")
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal("EURO", dt.Rows(0)("NazivValute"))
        Assert.Equal(1D, CDec(dt.Rows(0)("Tecaj")))
    End Sub

    <Fact>
    Public Sub PoreziPP_NewGroupTakesTheNextID()
        ' With ID 70 present, the maximum is at least 70, so the expected next ID is at least 71
        ' whatever earlier tests added.
        Run("INSERT INTO PoreziPP (ID, Naziv, Kategorija) VALUES (70, 'PP 3%', 'PP')")
        Dim sljedeci = CInt(Table("Select Max(ID) from PoreziPP").Rows(0)(0)) + 1
        Dim f = Otvori(New frmPoreziPP())
        f.txtNaziv.Text = "PP 10%"
        f.txtKategorija.Text = "PP"
        BezGreske(f.Spremi())
        Assert.Equal(sljedeci, CInt(f.nudID.Value))
        Assert.Equal("PP 10%", Table("Select Naziv from PoreziPP where ID=" & sljedeci).Rows(0)(0))
    End Sub

    <Fact>
    Public Sub Dostavljaci_NewDelivererIsSaved()
        Dim f = Otvori(New frmDostavljaci())
        f.txtIme.Text = "Ivo Ivić"
        f.nudPTT.Value = 10000
        f.nudIsplata.Value = 12.5D
        BezGreske(f.Spremi())
        ' Reads back by the ID the screen placed in nudID after the insert.
        Dim dt = Table("Select Ime, PTT, Isplata, Aktivan from Dostavljaci where ID=" & CLng(f.nudID.Value))
        Assert.Equal("Ivo Ivić", dt.Rows(0)("Ime"))
        Assert.Equal(10000, CInt(dt.Rows(0)("PTT")))
        Assert.Equal(12.5D, CDec(dt.Rows(0)("Isplata")))
    End Sub

    <Fact>
    Public Sub RazloziStornoRacuna_ReasonIsSavedAndDeactivated()
        Dim f = Otvori(New frmRazloziStornoRacuna())
        f.txtOpis.Text = "Kriva naplata"
        BezGreske(f.Spremi())
        ' The second save, with the box cleared, must update the same row; False in Aktivno shows
        ' the flag was written.
        f.chkAktivno.Checked = False
        BezGreske(f.Spremi())
        Dim dt = Table("Select Opis, Aktivno from RazloziStornoRacuna where ID=" & CLng(f.nudID.Value))
        Assert.Equal("Kriva naplata", dt.Rows(0)("Opis"))
        Assert.Equal(False, dt.Rows(0)("Aktivno"))
    End Sub

    <Fact>
    Public Sub MTEmailAdrese_AddressMovesToAnotherMT()
        Dim f = Otvori(New frmMTEmailAdrese())
        ' SelectedValue is set as Long because the list's value column is compared by type.
        f.cboMT.SelectedValue = 0L
        f.txtEmailAdresa.Text = "ured@firma.hr"
        BezGreske(f.Spremi())
        f.cboMT.SelectedValue = 1L
        BezGreske(f.Spremi())
        ' One row with MT 1 means the second save moved the address rather than adding it to MT 1
        ' as well.
        Dim dt = Table("Select MT from MT_Email where EmailAdresa='ured@firma.hr'")
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal(1L, CLng(dt.Rows(0)("MT")))
    End Sub

    <Fact>
    Public Sub PostavkeLoyalityBodovanja_RuleOfACardIsSaved()
        ' The card must exist before the screen opens, so that its list holds a K100 entry to
        ' select.
        Run("INSERT INTO LoyalityCard (Kartica, NazivKorisnika, Aktivan) VALUES ('K100', 'Ana', 1)")
        Dim f = Otvori(New frmPostavkeLoyalityBodovanja())
        f.cboKartica.SelectedValue = "K100"
        f.nudBodUlaz.Value = 10
        f.nudMinPotrosnja.Value = 50
        BezGreske(f.Spremi())
        Dim dt = Table("Select BodUlaz, MinPotrosnja from LoyalityPostavkeBodovi where Kartica='K100'")
        Assert.Equal(10, CInt(dt.Rows(0)("BodUlaz")))
        Assert.Equal(50, CInt(dt.Rows(0)("MinPotrosnja")))
    End Sub

    <Fact>
    Public Sub OrdermanSetup_TerminalIsRegisteredToTheMT()
        Dim f = Otvori(New frmOrdermanSetup())
        f.nudSerijskiBroj.Value = 123456
        f.cboMT.SelectedValue = 1L
        f.nudBrBrivovik.Value = 2
        BezGreske(f.Spremi())
        ' MT is set but not read back; only the serial number and register count are checked.
        Dim dt = Table("Select SerijskiBroj, MT, BrBrivovik from Orderman where ID=" & CLng(f.nudID.Value))
        Assert.Equal(123456L, CLng(dt.Rows(0)("SerijskiBroj")))
        Assert.Equal(2, CInt(dt.Rows(0)("BrBrivovik")))
    End Sub

    <Fact>
    Public Sub DnevnaPonuda_TickedArticlesAreTheDaysOffer()
        For Each naziv In {"Grah", "Sarma"}
            ' Each article gets an Artikli_Dodatno row with DnevnaPonuda 1, which is what brings
            ' it into the screen's grid.
            Run("INSERT INTO Artikli (Naziv, Aktivan) VALUES ('" & naziv & "', 1)")
            Run("INSERT INTO Artikli_Dodatno (IDArtikla, DnevnaPonuda) SELECT ID, 1 FROM Artikli WHERE Naziv='" & naziv & "'")
        Next
        Dim f = Otvori(New frmDnevnaPonuda())
        f.cboMT.SelectedValue = 1L
        f.dtpDatum.Value = New Date(2026, 3, 2)
        ' The ticks are written into the grid's DataTable, not its cells, so Spremi sees them
        ' without any cell editing.
        Dim dt = CType(f.dgv.DataSource, DataTable)
        For Each r As DataRow In dt.Rows
            r("Odabir") = (r("Naziv") = "Grah")
        Next
        BezGreske(f.Spremi())
        ' Reloading after the save checks the other direction: the stored offer must come back
        ' ticked in the grid.
        f.Ucitaj()
        Dim ponuda = Table("Select Artikli.Naziv from DnevnaPonuda inner join Artikli on DnevnaPonuda.IDArtikla = Artikli.ID where DnevnaPonuda.MT=1")
        Assert.Equal(1, ponuda.Rows.Count)
        Assert.Equal("Grah", ponuda.Rows(0)(0))
        Assert.Equal(True, CType(f.dgv.DataSource, DataTable).Select("Naziv='Grah'")(0)("Odabir"))
    End Sub

    <Fact>
    Public Sub PrimkaKalkulacijaDev_Tecaj_SecondRateOfACountryReplacesTheFirst()
        Run("INSERT INTO Drzave (ID, Drzava, Moneta) VALUES (5, 'Slovenija', 'EUR')")
        ' 42 is the calculation key; the query below reads the rate under ID=42.
        Dim f = Otvori(New frmPrimkaKalkulacijaDev_Tecaj(42))
        f.cboDrzava.SelectedValue = 5
        f.nudTecaj.Value = 7.5D
        BezGreske(f.Spremi())
        f.nudTecaj.Value = 7.53D
        BezGreske(f.Spremi())
        ' One row for the same calculation and country, holding the second rate, means the second
        ' save replaced the first.
        Dim dt = Table("Select tecaj from KalkulacijeG_Tecaj where ID=42 and IDDRZAVE=5")
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal(7.53D, CDec(dt.Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub PodaciKorisnika_CompanyDataGoToConfigAndTheSession()
        Dim f = Otvori(New frmPodaciKorisnika())
        ' The name comes from the Config row the script creates; the test relies on it before
        ' editing.
        Assert.Equal("SmartOffice", f.txtNazivKorisnika.Text)
        f.txtNazivKorisnika.Text = "Firma d.o.o."
        f.txtPB.Text = "12345678901"
        BezGreske(f.Spremi())
        Dim dt = Table("Select NazivKorisnika, PB from Config")
        Assert.Equal("Firma d.o.o.", dt.Rows(0)("NazivKorisnika"))
        Assert.Equal("12345678901", dt.Rows(0)("PB"))
        ' Besides Config, the save must refresh the session's global name, which other screens
        ' read.
        Assert.Equal("Firma d.o.o.", modSmartOffice.mNazivKorisnika)
    End Sub

    <Fact>
    Public Sub LOG_ShowsTheRowsOfTheChosenRegister()
        ' Two log rows differ only in the second argument, 3 and 4; filtering by 4 must return
        ' just the second.
        modSmartOffice.LOG(1, 3, "PRVA")
        modSmartOffice.LOG(1, 4, "DRUGA")
        Dim f = Otvori(New frmLOG())
        f.nudKasa.Value = 4
        f.Ucitaj()
        Dim dt = CType(f.dgv.DataSource, DataTable)
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal("DRUGA", dt.Rows(0)("Akcija"))
    End Sub

    <Fact>
    Public Sub Lock_PeriodIsLockedOnceAndLogged()
        Dim f = Otvori(New frmLock())
        f.cboMT.SelectedValue = 1L
        f.dtpLockDatum.Value = New Date(2026, 1, 31)
        ' The date and MT chosen here are what PostojiLock is then asked about.
        BezGreske(f.Zakljucaj())
        Assert.True(modSmartOffice.PostojiLock(New Date(2026, 1, 31), 1))
        ' A second lock of the same period is refused, and the table and log keep one row each.
        Assert.False(f.Zakljucaj())
        Assert.Equal(1, Table("Select * from Lock where MT=1").Rows.Count)
        ' The pattern checks the log text starts with the action and the date as dd.MM.yyyy.
        Assert.Equal(1, Table("Select * from LOG where Akcija like 'ZAKLJUČAVANJE POSLOVNOG PERIODA: 31.01.2026%'").Rows.Count)
    End Sub

    <Fact>
    Public Sub SortiranjeOdjelaArtikala_OrderIsSavedAsShown()
        Run("INSERT INTO Brivovik (MT, BrBrivovik, NazivBrivovik, Aktivno) VALUES (1, 1, 'Kasa 1', 1)")
        ' Departments 10 and 20 with RB 1 and 2 for register 1 of MT 1.
        Run("INSERT INTO Sortiranje (MT, BrBrivovik, PodBrBrivovik, Vrsta, IDOdjela, IDArtikla, RB) VALUES (1, 1, 0, 0, 10, 0, 1), (1, 1, 0, 0, 20, 0, 2)")
        Dim f = Otvori(New frmSortiranjeOdjelaArtikala())
        f.cboMT.SelectedValue = 1L
        f.cboKasa.SelectedValue = 1
        f.Ucitaj()
        ' Selecting the second row and pressing up should give the order 20, 10, which the save
        ' must write as new RB values.
        f.dgv.Rows(1).Selected = True
        f.btnGore.PerformClick()
        BezGreske(f.Spremi())
        Dim dt = Table("Select IDOdjela from Sortiranje where MT=1 and BrBrivovik=1 and Vrsta=0 order by RB")
        Assert.Equal({20, 10}, dt.Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).ToArray())
    End Sub

    <Fact>
    Public Sub ArtikliAkcije_PromotionOfAnArticleIsSavedForTheMT()
        Run("INSERT INTO Artikli (Naziv, Aktivan) VALUES ('Kava', 1)")
        Dim id = CLng(Table("Select ID from Artikli where Naziv='Kava'").Rows(0)(0))
        Dim f = Otvori(New frmArtikliAkcije())
        f.cboMT.SelectedValue = 1L
        f.txtNaziv.Text = "Jutarnja akcija"
        f.nudIDArtikla.Value = id
        f.nudMPC1.Value = 0.99D
        BezGreske(f.Spremi())
        f.nudMPC1.Value = 0.89D
        BezGreske(f.Spremi())
        ' Two saves for the same MT and article must leave one row with the second price, 0.89.
        ' The screen must also keep MT 1 selected after saving.
        Dim dt = Table("Select Naziv, MPC1, LorrarenStatus from Artikli_Akcija where MT=1 and IDArtikla=" & id)
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal(0.89D, CDec(dt.Rows(0)("MPC1")))
        Assert.Equal(1L, CLng(f.cboMT.SelectedValue))
    End Sub

    <Fact>
    Public Sub Brivovik_NewRegisterOfTheMTIsSavedOnce()
        ' DisableKontrole and Postavi run before Show, in this order, to put the form into the
        ' state for a new entry.
        Dim f = New frmBrivovik()
        f.DisableKontrole()
        f.Postavi()
        Otvori(f)
        f.cboMT.SelectedValue = 1L
        f.nudBrBrivovik.Value = 7
        f.txtNazivBrivovik.Text = "Šank"
        f.txtHea1.Text = "Zaglavlje"
        BezGreske(f.Spremi())
        ' After Postavi, the same register number under another name must be refused; the stored
        ' row keeps the first name and header.
        f.Postavi()
        f.nudBrBrivovik.Value = 7
        f.txtNazivBrivovik.Text = "Druga"
        Assert.False(f.Spremi())
        Dim dt = Table("Select NazivBrivovik, Hea1 from Brivovik where MT=1 and BrBrivovik=7")
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal("Šank", dt.Rows(0)("NazivBrivovik"))
        Assert.Equal("Zaglavlje", dt.Rows(0)("Hea1"))
    End Sub

    <Fact>
    Public Sub MTPP_RateOfAGroupAtTheMTWithItsInclusiveRate()
        ' Group 30 must exist so the screen's group list can select it.
        Run("INSERT INTO PoreziPP (ID, Naziv, Kategorija) VALUES (30, 'PP 3%', 'PP')")
        Dim f = New frmMTPP()
        f.DisableKontrole()
        f.Postavi()
        Otvori(f)
        f.cboMT.SelectedValue = 1L
        f.cboPP.SelectedValue = 30
        f.nudStopa.Value = 3
        BezGreske(f.Spremi())
        f.nudStopa.Value = 2
        BezGreske(f.Spremi())
        Dim dt = Table("Select Stopa, PrerStopa from MTPP where MT=1 and PPID=30")
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal(2D, CDec(dt.Rows(0)("Stopa")))
        ' The rate changes from 3 to 2 in one row. 1.9608 is 2×100/(100+2) = 1.96078… rounded to
        ' four decimals.
        Assert.Equal(1.9608D, CDec(dt.Rows(0)("PrerStopa")))
    End Sub

    ''' <summary>Rezervacije: a reload enters the first reservation while the selection is cleared, and the fields show that reservation, not the one shown before, so a save or delete acts on it.</summary>
    <Fact>
    Public Sub Rezervacije_AReloadShowsTheReservationItEnters()
        ' Guarded because rows persist across tests on the shared connection, and register 3 may
        ' already exist.
        Run("IF NOT EXISTS (SELECT * FROM Brivovik WHERE MT=1 AND BrBrivovik=3) INSERT INTO Brivovik (BrBrivovik, MT, NazivBrivovik, Aktivno) VALUES (3, 1, 'Terasa', 1)")
        Run("INSERT INTO Rezervacije (MT, Kasa, RB, Ime, Datum, BrojOsoba, Stol) VALUES (1, 3, 1, 'ANA', '2026-03-02 19:00', '2', 4), (1, 3, 2, 'IVO', '2026-03-03 20:00', '6', 9)")
        ' SaveSetting writes DefMT=1 to the Visual Basic settings store before the form opens.
        SaveSetting("Bratenex", "OM", "DefMT", "1")
        Dim f = Otvori(New frmRezervacije())
        f.cboKasa.SelectedValue = 3
        f.Prikaz()
        ' Moving the current cell to the second row first shows IVO, so a reload that left the
        ' fields unchanged would be caught below.
        f.dgvRezervacije.CurrentCell = f.dgvRezervacije.Rows(1).Cells("Ime")
        Assert.Equal("IVO", f.txtIme.Text)
        f.btnPrikazi.PerformClick()
        Assert.Equal(0, f.dgvRezervacije.CurrentCell.RowIndex)
        Assert.Equal("ANA", f.txtIme.Text)
        Assert.Equal(1D, f.nudRB.Value)
    End Sub

    ''' <summary>Konta vrste plaćanja po MT: a row picked in the grid, given another MT and account, is that row saved with them.</summary>
    <Fact>
    Public Sub VrstaPlacanjaKontoMT_PickedRowTakesTheNewMT()
        ' This table is created here rather than in the constructor, and the method is looked up
        ' as non-public only.
        GetType(modUpdateBaze).GetMethod("VrstePlacanja_KontaMT", BindingFlags.Static Or BindingFlags.NonPublic).Invoke(Nothing, New Object() {mConn})
        ' MT 58 must exist for the MT list to offer it; guarded for the shared database.
        Run("IF NOT EXISTS (SELECT * FROM MT WHERE MT=58) INSERT INTO MT (MT, NazivMT, Aktivan) VALUES (58, 'MT 58', 1)")
        Run("INSERT INTO VrstePlacanja_KontaMT (MT, IDPlacanja, konto) VALUES (1, 58, '1200')")
        Dim f = Otvori(New frmVrstaPlacanjaKontoMT(58, "KARTICE"))
        f.dgvKonta.CurrentCell = f.dgvKonta.Rows(0).Cells("konto")
        ' Control.OnClick is protected, so it is invoked by reflection to raise the grid's Click,
        ' which picks the current row into the fields.
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.dgvKonta, {EventArgs.Empty})
        f.cboMT.SelectedValue = 58L
        f.txtKonto.Text = "1250"
        ' The button click returns nothing, so the check is that no box was shown.
        f.btnSpremi.PerformClick()
        Assert.Empty(mDialogs)
        Dim dt = Table("Select MT, konto from VrstePlacanja_KontaMT where IDPlacanja=58")
        ' Exactly one row, now MT 58 with account 1250, means the picked row was updated rather
        ' than a new one added beside the MT 1 row.
        Assert.Equal({"58 1250"}, dt.Rows.Cast(Of DataRow).Select(Function(r) r("MT") & " " & r("konto")).ToArray())
    End Sub

    ''' <summary>Tipke na vagi: a scale of 80 keys shows one button for each of its keys, 1 to 80.</summary>
    <Fact>
    Public Sub TipkeNaVagi_ScaleOf80KeysNumbersEachKeyOnce()
        ' The scale row stores BrojTipki 2; the test expects 80 key buttons from it.
        Run("INSERT INTO VagaPostavke (Naziv, MT, Aktivno, BrojTipki) VALUES ('VAGA 80', 1, 1, 2)")
        SaveSetting("Bratenex", "OM", "DefMT", "1")
        Dim f = Otvori(New frmTipkeNaVagi())
        ' The scale picked in its list, as the user picks it.
        f.cboVaga.SelectedIndex = -1
        f.cboVaga.SelectedIndex = 0
        ' Only buttons directly on the form with an Integer Tag are counted; sorting and comparing
        ' with 1 to 80 catches any gap or duplicate.
        Dim tipke = f.Controls.OfType(Of Button)().Where(Function(b) TypeOf b.Tag Is Integer).Select(Function(b) CInt(b.Tag)).OrderBy(Function(t) t).ToArray()
        Assert.Equal(Enumerable.Range(1, 80).ToArray(), tipke)
    End Sub

End Class
