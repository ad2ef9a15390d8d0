Imports System.Data.SqlClient
Imports System.Reflection
Imports DevExpress.XtraEditors
Imports SmartOffice
Imports Xunit

''' <summary>
''' The lists under Mono, where a ComboBox selects only an item of the value's own type
''' and a list filled in SelectedValueChanged is not filled again when ValueMember is set: one
''' screen for each way a value reaches a list (a literal, a row of another table, a setting
''' string, a list filled from another list), on a catalog of the schema script plus UpdateBaze.
''' MT 1 is the first of two in the lists and has till 1.
''' </summary>
Public Class ListScreenTests
    Implements IDisposable

    Private Shared mConn As SqlConnection
    Private Shared mOvaBaza As clsOvaBaza
    Private ReadOnly mForms As New List(Of Form)
    Private ReadOnly mPoruke As New List(Of String)
    ''' <summary>The program's globals and settings as this test found them, before the constructor set them.</summary>
    Private ReadOnly mFound As New ProgramGlobals()
    Private Shared ReadOnly Zasticeni As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic

    Public Sub New()
        If mConn Is Nothing Then
            Dim dir As String = IO.Path.GetDirectoryName(New Uri(GetType(ListScreenTests).Assembly.CodeBase).LocalPath)
            While Not IO.File.Exists(IO.Path.Combine(dir, "src", "Baza", "SmartOffice.sql"))
                dir = IO.Path.GetDirectoryName(dir)
            End While
            mConn = New SqlConnection(TestDatabase.Start(IO.Path.Combine(dir, "src", "Baza", "SmartOffice.sql")) & ";Persist Security Info=True")
            mConn.Open()
            modSmartOffice.myConnection = mConn
            AddHandler XtraMessageBox.DialogShown, AddressOf Odgovori
            Try
                modUpdateBaze.UpdateBaze(True)
            Finally
                RemoveHandler XtraMessageBox.DialogShown, AddressOf Odgovori
            End Try
            Izvrsi("INSERT INTO MT (MT, NazivMT, Aktivan, Vrsta) VALUES (2, 'ZZ MT 2', 1, 3)")
            Izvrsi("INSERT INTO Brivovik (BrBrivovik, MT, NazivBrivovik, Aktivno) VALUES (1, 1, 'Kasa 1', 1)")
            Izvrsi("INSERT INTO Odjeli (ID, Naziv, Aktivan) VALUES (2, 'Odjel 2', 1)")
            mOvaBaza = New clsOvaBaza()
            mOvaBaza.IsGlavna = True
        End If
        modSmartOffice.myConnection = mConn
        modSmartOffice.OvaBaza = mOvaBaza
        modSmartOffice.gUserID = 99999999
        modSmartOffice.gUserName = "test"
        AddHandler XtraMessageBox.DialogShown, AddressOf Odgovori
    End Sub

    ''' <summary>Every message box is noted and answered Yes (the screens ask to confirm a save).</summary>
    Private Sub Odgovori(sender As Object, e As EventArgs)
        Dim dlg = CType(sender, Form)
        mPoruke.Add(dlg.Text & ": " & String.Join(" ", dlg.Controls.Cast(Of Control).SelectMany(Function(c) c.Controls.Cast(Of Control)).Select(Function(c) c.Text)))
        dlg.DialogResult = DialogResult.Yes
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        RemoveHandler XtraMessageBox.DialogShown, AddressOf Odgovori
        For Each f In mForms
            f.Close()
            f.Dispose()
        Next
        For Each p In Application.OpenForms.OfType(Of frmPoruka)().ToList()
            p.Dispose()
        Next
        mFound.PutBack()
    End Sub

    Private Function Otvori(Of T As Form)(f As T) As T
        mForms.Add(f)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Private Shared Sub Izvrsi(sql As String)
        Using cmd As New SqlCommand(sql, mConn)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Shared Function Tablica(sql As String) As DataTable
        Return modSmartOffice.SelectResult(sql, Nothing, True)
    End Function

    ''' <summary>The program's own notices (frmPoruka) and the message boxes shown so far.</summary>
    Private Function Obavijesti() As String
        Return String.Join(" | ", mPoruke.Concat(Application.OpenForms.OfType(Of frmPoruka)().Select(Function(p) p.lblPoruka.Text)))
    End Function

    ''' <summary>A literal: the "-" manufacturer, country and importer (ID 0 of bigint lists) are selected for a new article and saved with it.</summary>
    <Fact>
    Public Sub ArtikliUgo_NewArticleIsSavedWithTheDefaultManufacturerCountryAndImporter()
        Dim f = Otvori(New frmArtikliUgo())
        f.btnNoviUnos_Click(f.btnNoviUnos, EventArgs.Empty)
        ' The code first: leaving its field looks it up, as the user goes on to the name.
        f.txtSifraBarcode.Text = "C1"
        f.txtNazivArtikla.Focus()
        Application.DoEvents()
        f.txtNazivArtikla.Text = "ČAJ"
        f.txtNazivKasa.Text = "ČAJ"
        f.btnSpremi.PerformClick()
        Application.DoEvents()

        Dim dt = Tablica("SELECT d.ProizvodjacID, d.ZemljaPodrijetlaID, d.UvoznikID FROM Artikli a INNER JOIN Artikli_Dodatno d ON d.IDArtikla = a.ID WHERE a.Naziv = 'ČAJ'")
        Assert.True(dt.Rows.Count = 1, Obavijesti())
        Assert.Equal(0L, CLng(dt.Rows(0)("ProizvodjacID")))
        Assert.Equal(0L, CLng(dt.Rows(0)("ZemljaPodrijetlaID")))
        Assert.Equal(0L, CLng(dt.Rows(0)("UvoznikID")))
    End Sub

    ''' <summary>A row of another table: a saved article shows its department and tax (Artikli's int columns against the keys of Odjeli and PoreziPDV).</summary>
    <Fact>
    Public Sub ArtikliUgo_SavedArticleLoadsWithItsDepartmentAndTax()
        Izvrsi("INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Sifra, Odjel, Porez, PP, JMJ, Ambalaza) VALUES ('KAVA', 0, 1, 'K1', 2, 2, 0, 1, 0)")
        Dim id = CLng(Tablica("SELECT ID FROM Artikli WHERE Sifra = 'K1'").Rows(0)(0))
        Dim f = Otvori(New frmArtikliUgo())
        f.PrikaziArtikl(id)

        Assert.Equal(2, CInt(f.cboOdjel.SelectedValue))
        Assert.Equal(2, CInt(f.cboPorez.SelectedValue))
        Assert.Equal(1, CInt(f.cboJMJ.SelectedValue))
    End Sub

    ''' <summary>A setting string: the stocktake correction opens on the default MT and lists its stocktakes.</summary>
    <Fact>
    Public Sub IspravakInventure_OpensOnTheDefaultMTWithItsStocktakes()
        Izvrsi("INSERT INTO InventuraG (Godina, MT, BrInventure, VrstaInventure, Datum, VrstaSkladista) VALUES (2026, 2, 1, 1, '2026-03-10', 'U')")
        SaveSetting("Bratenex", "OM", "DefMT", "2")
        Dim f = Otvori(New frmIspravakInventure())
        Assert.Equal(2L, CLng(f.cboMT.SelectedValue))
        Assert.Equal(1, f.cboInventure.Items.Count)
    End Sub

    ''' <summary>A list filled from another list: the delivery address book opens with the till of the default MT, and a new address is saved to it.</summary>
    <Fact>
    Public Sub AdresarDostava_OpensWithTheTillOfItsMTAndSavesANewAddress()
        SaveSetting("Bratenex", "OM", "DefMT", "1")
        Dim f = Otvori(New frmAdresarDostava())
        Assert.Equal(1, f.cboKasa.Items.Count)
        f.txtTelefon.Text = "091111222"
        f.txtNaziv.Text = "Ivo Ivić"
        f.txtAdresa.Text = "Ilica 1"
        f.btnSpremi.PerformClick()
        Application.DoEvents()

        Dim dt = Tablica("SELECT d.MT, d.Kasa, a.Naziv FROM AdresarDostava d INNER JOIN AdresarDostavaDodatno a ON a.ID = d.ID WHERE d.BrojTelefona = '091111222'")
        Assert.True(dt.Rows.Count = 1, Obavijesti())
        Assert.Equal(1L, CLng(dt.Rows(0)("MT")))
        Assert.Equal(1, CInt(dt.Rows(0)("Kasa")))
        Assert.Equal("Ivo Ivić", dt.Rows(0)("Naziv"))
    End Sub

    ''' <summary>The till picture chosen for a catering article is stored in the article's row.</summary>
    <Fact>
    Public Sub ArtikliUgo_TheChosenTillPictureIsSavedWithTheArticle()
        Izvrsi("INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Sifra, Odjel, Porez, Porez2, PP, JMJ, Ambalaza) VALUES ('SOK', 0, 1, 'S1', 2, 2, 2, 0, 1, 0)")
        Dim id = CInt(Tablica("SELECT ID FROM Artikli WHERE Sifra = 'S1'").Rows(0)(0))
        Dim slika As String = IO.Path.Combine(IO.Path.GetTempPath(), "sok" & id & ".png")
        Using bmp As New Drawing.Bitmap(4, 4)
            bmp.Save(slika, Drawing.Imaging.ImageFormat.Png)
        End Using
        Dim f = Otvori(New frmArtikliUgo())
        f.chkSlike.Checked = True
        f.lblSlika.Text = slika
        f.SpremanjeSlike(id, False)

        Dim dt = Tablica("SELECT Slika, Picture FROM Artikli WHERE ID = " & id)
        Assert.True(CBool(dt.Rows(0)("Slika")), Obavijesti())
        Assert.Equal(IO.File.ReadAllBytes(slika), CType(dt.Rows(0)("Picture"), Byte()))
        IO.File.Delete(slika)
    End Sub

    ''' <summary>The UGO price list: B is moved above A and A, now in B's old place, is ticked: A is printed, not B.</summary>
    <Fact>
    Public Sub IspisCjenikaUGO_AMovedAndTickedDepartmentIsTheOnePrinted()
        Izvrsi("INSERT INTO Odjeli (ID, Naziv, Aktivan) VALUES (30, '0 ODJEL A', 1), (31, '0 ODJEL B', 1)")
        Izvrsi("INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Sifra, Odjel, Porez, PP, JMJ, Ambalaza) VALUES ('ARTIKL A', 0, 1, 'OA', 30, 2, 0, 1, 0), ('ARTIKL B', 0, 1, 'OB', 31, 2, 0, 1, 0)")
        Izvrsi("INSERT INTO Cjenik (MT, IDArtikla, Kasa, MPC1) SELECT 1, ID, 1, 10 FROM Artikli WHERE Sifra IN ('OA', 'OB')")
        SaveSetting("Bratenex", "OM", "DefMT", "1")
        Dim f = Otvori(New frmIspisCjenikaUGO())
        Dim redovi = f.dgv.Rows.Cast(Of DataGridViewRow)().ToList()
        Dim b = redovi.FindIndex(Function(r) CInt(r.Cells("ID").Value) = 31)
        Assert.Equal(30, CInt(f.dgv.Rows(b - 1).Cells("ID").Value))
        f.dgv.CurrentCell = f.dgv.Rows(b).Cells("Naziv")
        f.dgv.Rows(b).Selected = True
        f.btnGore.PerformClick()
        Assert.Equal("0 ODJEL A", f.dgv.Rows(b).Cells("Naziv").Value)
        f.dgv.Rows(b).Cells("Odabir").Value = True
        f.btnIspis.PerformClick()
        Application.DoEvents()
        Dim ispis = CType(SmartOffice.My.MyProject.Forms.frmCR.CrystalReportViewer1.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
        SmartOffice.My.MyProject.Forms.frmCR.Close()
        Assert.True(ispis IsNot Nothing, Obavijesti())
        Assert.Equal({CLng(Tablica("SELECT ID FROM Artikli WHERE Sifra = 'OA'").Rows(0)(0))}, ispis.Tables(0).Rows.Cast(Of DataRow)().Select(Function(r) CLng(r("IDArtikla"))).ToArray())
    End Sub

    ''' <summary>Deklaracije of the first kind with a row's quantity cleared in the grid: the failed print is reported.</summary>
    <Fact>
    Public Sub IspisCjenika_AFailedDeclarationPrintIsReported()
        Dim f = Otvori(New frmIspisCjenika())
        f.dgvCjenik.Rows.Add("1", "3850001", "SOK", "10.00", "kom", "", "", "1", "0", "", "10.00")
        Dim izbor = SmartOffice.My.MyProject.Forms.frmVrstaDeklaracije
        Using sat As New Timer With {.Interval = 50}
            AddHandler sat.Tick, Sub()
                                     If Not izbor.Visible Then Return
                                     sat.Stop()
                                     izbor.rb1.Checked = True
                                     izbor.btnIspis.PerformClick()
                                 End Sub
            sat.Start()
            f.btnDeklaracije.PerformClick()
        End Using
        Assert.Contains("GREŠKA PRI ISPISU", Obavijesti())
    End Sub

    ''' <summary>Selects the grid's row whose cell in column stupac holds vrijednost and clicks the grid, as the user picks a row.</summary>
    Private Shared Sub KlikniRed(g As DataGridView, stupac As String, vrijednost As Object)
        Dim red = g.Rows.Cast(Of DataGridViewRow)().First(Function(r) r.Cells(stupac).Value.ToString() = vrijednost.ToString())
        g.ClearSelection()
        red.Selected = True
        GetType(Control).GetMethod("OnClick", Zasticeni).Invoke(g, {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    ''' <summary>A rate picked in the grid and saved keeps its external ID, which the grid itself doesn't show.</summary>
    <Fact>
    Public Sub PoreziPDV_RatePickedInTheGridAndSavedKeepsItsExternalID()
        SaveSetting("Bratenex", "OM", "Aplikacija", "2")
        Izvrsi("INSERT INTO PoreziPDV (ID, Naziv, Stopa, PrerStopa, Kategorija, NazivRacun, VanjskiID, UserOrg, DatumOrg) VALUES (30, 'PDV 9,5%', 9.5, 8.6758, 'E', 'PDV9,5%', 'EXT-30', 'admin', GETDATE())")
        Dim f = Otvori(New frmPoreziPDV())
        KlikniRed(f.dgvPorezPDV, "broj", 30)
        f.txtNaziv.Text = "PDV 9,5 %"
        f.btnSpremi.PerformClick()
        Application.DoEvents()

        Dim dt = Tablica("SELECT Naziv, VanjskiID FROM PoreziPDV WHERE ID = 30")
        Assert.True("PDV 9,5 %" = dt.Rows(0)("Naziv").ToString(), Obavijesti())
        Assert.Equal("EXT-30", dt.Rows(0)("VanjskiID").ToString())
    End Sub

    ''' <summary>A bar picked in the grid keeps its number when the user passes through the cost-centre list, so saving renames it.</summary>
    <Fact>
    Public Sub Podsankovi_BarPickedInTheGridIsRenamedNotAdded()
        Izvrsi("INSERT INTO Podsankovi (MT, ID, Naziv) VALUES (1, 1, 'ŠANK A')")
        Izvrsi("INSERT INTO Podsankovi (MT, ID, Naziv) VALUES (1, 2, 'ŠANK B')")
        Dim f = Otvori(New frmPodsankovi())
        KlikniRed(f.dgv, "ID", 1)
        GetType(Control).GetMethod("OnLostFocus", Zasticeni).Invoke(f.cboMT, {EventArgs.Empty})
        f.txtNaziv.Text = "ŠANK GORE"
        f.btnSpremi.PerformClick()
        Application.DoEvents()

        Dim dt = Tablica("SELECT ID, Naziv FROM Podsankovi WHERE MT = 1 ORDER BY ID")
        Assert.True(dt.Rows.Count = 2, Obavijesti() & " | " & String.Join(", ", dt.Rows.Cast(Of DataRow)().Select(Function(r) r("ID").ToString() & " " & r("Naziv").ToString())))
        Assert.Equal("ŠANK GORE", dt.Rows(0)("Naziv").ToString())
    End Sub

    ''' <summary>An item first saved in the home currency and saved again in a foreign one gets its row of original amounts.</summary>
    <Fact>
    Public Sub Ponuda_ItemSavedAgainInForeignCurrencyGetsItsOriginalAmounts()
        SaveSetting("Bratenex", "OM", "DefMT", "1")
        Izvrsi("INSERT INTO Z (Z, MT, Datum, DatumOtvaranja, Otvoreno, Godina) VALUES (7, 1, '" & Format(Date.Today, "yyyy-MM-dd") & "', GETDATE(), 1, " & Date.Today.Year & ")")
        Izvrsi("INSERT INTO Adresar (NazivTvrtke) VALUES ('KUPAC PONUDE')")
        Izvrsi("INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Sifra, Porez, JMJ) VALUES ('ARTIKL PONUDE', 2, 1, 'P52', 1, 1)")
        Dim partner = CLng(Tablica("SELECT ID FROM Adresar WHERE NazivTvrtke = 'KUPAC PONUDE'").Rows(0)(0))
        Dim artikl = CLng(Tablica("SELECT ID FROM Artikli WHERE Sifra = 'P52'").Rows(0)(0))
        Dim f = Otvori(New frmPonuda())
        Dim stavka = Sub()
                         f.nudIDArtikla.Value = artikl
                         f.txtNazivArtikla.Text = "ARTIKL PONUDE"
                         f.nudKolicina.Value = 2
                         f.nudVPC.Value = 10
                         f.btnSpremi.PerformClick()
                         Application.DoEvents()
                     End Sub
        f.txtPartnerID.Text = partner.ToString()
        stavka()
        Dim id = CLng(f.nudID.Value)
        Assert.True(Tablica("SELECT * FROM PonudaS WHERE ID = " & id).Rows.Count = 1, Obavijesti())

        f.nudRB.Value = 1
        f.chkDevizni.Checked = True
        f.cboValuta.SelectedIndex = 1
        f.nudTecaj.Value = 2
        stavka()

        Dim valuta = Tablica("SELECT VPC FROM PonudaValuta WHERE ID = " & id & " AND BrStavke = 1")
        Assert.True(valuta.Rows.Count = 1, Obavijesti())
        Assert.Equal(10D, CDec(valuta.Rows(0)("VPC")))
        Assert.Equal(20D, CDec(Tablica("SELECT VPC FROM PonudaS WHERE ID = " & id & " AND BrStavke = 1").Rows(0)("VPC")))
    End Sub

    ''' <summary>The printer choice closed with the window's close box is a cancel: no printer list comes back to be saved.</summary>
    <Fact>
    Public Sub OtvaranjeStolovaPrinteri_ClosedWithoutChoosingReturnsNothing()
        Dim f As New frmOtvaranjeStolovaPrinteri()
        mForms.Add(f)
        AddHandler f.Shown, Sub() f.Close()
        Assert.Equal("", f.FindPrinteri("1,0,3,0,0"))
    End Sub

    ''' <summary>Otvaranje stolova: a group clicked and saved (the list reloads with no row selected) then takes a predefined message, which its grid shows.</summary>
    <Fact>
    Public Sub OtvaranjeStolova_AMessageAddedAfterSavingTheGroupIsShown()
        SaveSetting("Bratenex", "OM", "DefMT", "1")
        Izvrsi("INSERT INTO OtvaranjeStolaG (MT, Naziv) VALUES (1, 'GRUPA STOL')")
        Izvrsi("INSERT INTO PredefPoruke (Poruka) VALUES ('BEZ LEDA')")
        Dim poruka As Long = CLng(Tablica("SELECT MAX(ID) FROM PredefPoruke").Rows(0)(0))
        Dim f = Otvori(New frmOtvaranjeStolova())
        f.dgv.ClearSelection()
        f.dgv.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("Naziv").Value) = "GRUPA STOL").Selected = True
        GetType(Control).GetMethod("OnClick", Zasticeni).Invoke(f.dgv, {EventArgs.Empty})
        f.btnSpremi.PerformClick()
        Application.DoEvents()
        GetType(frmOtvaranjeStolova).GetMethod("SpremiArtikl", Zasticeni).Invoke(f, {True, poruka, "1"})
        Application.DoEvents()
        Assert.True(CType(f.dgvPredefPoruke.DataSource, DataTable).Rows.Count = 1, Obavijesti())
    End Sub

    ''' <summary>Otvaranje stolova on a database that is not the main one: the printer button of a message writes no printer.</summary>
    <Fact>
    Public Sub OtvaranjeStolova_ThePrinterButtonChangesNothingOffTheMainDatabase()
        SaveSetting("Bratenex", "OM", "DefMT", "1")
        Izvrsi("INSERT INTO OtvaranjeStolaG (MT, Naziv) VALUES (1, 'GRUPA PRINTER')")
        Izvrsi("INSERT INTO PredefPoruke (Poruka) VALUES ('BEZ SOLI')")
        Izvrsi("INSERT INTO OtvaranjeStolaS (ID, BrStavke, IDArtikla, Vrsta, Printer) SELECT (SELECT ID FROM OtvaranjeStolaG WHERE Naziv = 'GRUPA PRINTER'), 1, MAX(ID), 1, '1,0,0,0,0' FROM PredefPoruke")
        Dim f = Otvori(New frmOtvaranjeStolova())
        f.dgv.ClearSelection()
        f.dgv.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("Naziv").Value) = "GRUPA PRINTER").Selected = True
        GetType(Control).GetMethod("OnClick", Zasticeni).Invoke(f.dgv, {EventArgs.Empty})
        f.dgvPredefPoruke.Rows(0).Selected = True
        ' Printer 2 is chosen in the printer dialog, if it opens.
        Dim sat As New Timer With {.Interval = 50}
        AddHandler sat.Tick, Sub()
                                 For Each d In Application.OpenForms.OfType(Of frmOtvaranjeStolovaPrinteri)().Where(Function(x) x.Visible).ToList()
                                     d.nudPrinter1.Value = 2
                                     d.btnOdaberi.PerformClick()
                                 Next
                             End Sub
        sat.Start()
        mOvaBaza.IsGlavna = False
        Try
            GetType(DataGridView).GetMethod("OnCellContentClick", Zasticeni).Invoke(f.dgvPredefPoruke, {New DataGridViewCellEventArgs(2, 0)})
        Finally
            mOvaBaza.IsGlavna = True
            sat.Dispose()
        End Try
        Assert.Equal("1,0,0,0,0", CStr(Tablica("SELECT Printer FROM OtvaranjeStolaS s INNER JOIN OtvaranjeStolaG g ON g.ID = s.ID WHERE g.Naziv = 'GRUPA PRINTER'").Rows(0)(0)))
    End Sub

    ''' <summary>Save on an empty Proizvođač screen (no name, no row picked) writes no blank manufacturer.</summary>
    <Fact>
    Public Sub Proizvodjac_SaveWithNoNameAndNoRowWritesNothing()
        SaveSetting("Bratenex", "OM", "Aplikacija", "0")
        Dim f = Otvori(New frmProizvodjac())
        Dim prije = Tablica("SELECT * FROM Proizvodjac").Rows.Count
        f.btnSpremi.PerformClick()
        Application.DoEvents()
        Assert.True(prije = Tablica("SELECT * FROM Proizvodjac").Rows.Count, Obavijesti())
    End Sub

    ''' <summary>Save on an empty Zemlja podrijetla screen (no name, no row picked) writes no blank country of origin.</summary>
    <Fact>
    Public Sub ZemljaPodrijetla_SaveWithNoNameAndNoRowWritesNothing()
        SaveSetting("Bratenex", "OM", "Aplikacija", "0")
        Dim f = Otvori(New frmZemljaPodrijetla())
        Dim prije = Tablica("SELECT * FROM ZemljaPodrijetla").Rows.Count
        f.btnSpremi.PerformClick()
        Application.DoEvents()
        Assert.True(prije = Tablica("SELECT * FROM ZemljaPodrijetla").Rows.Count, Obavijesti())
    End Sub

    ''' <summary>Vrste plaćanja: an existing ID typed on a new entry and saved keeps that row's type, group and account.</summary>
    <Fact>
    Public Sub VrstePlacanja_AnExistingIdTypedOnANewEntryIsSavedWithItsOwnFields()
        SaveSetting("Bratenex", "OM", "Aplikacija", "0")
        Izvrsi("INSERT INTO VrstePlacanja (ID, Naziv, Vrsta, NazivEFT, Grupa, Konto, Aktivno, SlanjeUPU) VALUES (50, 'KARTICA', 1, 'EFT', 'KARTICE', '1200', 1, 1)")
        Dim f = Otvori(New frmVrstePlacanja())
        f.btnNoviUnos.PerformClick()
        f.nudID.Value = 50
        GetType(Control).GetMethod("OnLostFocus", Zasticeni).Invoke(f.nudID, {EventArgs.Empty})
        f.btnSpremi.PerformClick()
        Application.DoEvents()
        Dim dt = Tablica("SELECT Vrsta, Grupa, Konto FROM VrstePlacanja WHERE ID = 50")
        Assert.True("KARTICE" = CStr(dt.Rows(0)("Grupa")), Obavijesti())
        Assert.Equal(1, CInt(dt.Rows(0)("Vrsta")))
        Assert.Equal("1200", CStr(dt.Rows(0)("Konto")))
    End Sub

    ''' <summary>Grupe konta: an existing group saved with a new name keeps its id (articles point to it).</summary>
    <Fact>
    Public Sub GrupeKonta_SavingAnExistingGroupKeepsItsId()
        Izvrsi("INSERT INTO grupe_konta (naziv, vrsta, konto_mp, konto_vp) VALUES ('PIĆE', 0, '7500', '7600')")
        Dim id = CInt(Tablica("SELECT id FROM grupe_konta WHERE naziv = 'PIĆE'").Rows(0)(0))
        Dim f = Otvori(New frm_grupe_konta())
        f.Tag = "0"
        f.nud_id.Value = id
        f.txt_naziv_konta.Text = "PIĆE I SOKOVI"
        f.txt_konto_mp_trosak.Text = "7500"
        f.txt_konto_vp_zaliha.Text = "7610"
        f.btn_spremi.PerformClick()
        Application.DoEvents()
        Dim dt = Tablica("SELECT naziv, konto_vp FROM grupe_konta WHERE id = " & id)
        Assert.True(dt.Rows.Count = 1, Obavijesti())
        Assert.Equal("PIĆE I SOKOVI", CStr(dt.Rows(0)("naziv")))
        Assert.Equal("7610", CStr(dt.Rows(0)("konto_vp")))
    End Sub

    ''' <summary>Izdatnica: deleting an open note deletes its packaging too, so a later note with its number and ID starts without it.</summary>
    <Fact>
    Public Sub Izdatnica_DeletingANoteDeletesItsPackaging()
        Izvrsi("INSERT INTO IzdatniceG (id, mt, godina, broj, datum, napomena, zakljuceno, storno) VALUES (1260000000077, 1, 2026, 77, '2026-03-10', '', 0, 0)")
        Izvrsi("INSERT INTO ambalaza_inventar (vrsta_dokumenta, id_dokumenta, id_artikla, vrsta_artikla, ulaz, izlaz, nc, pdv_id, pdv_stopa, mpc) VALUES (6, 1260000000077, 1, 1, 0, 2, 0, 1, 25, 0)")
        SaveSetting("Bratenex", "OM", "DefMT", "1")
        Dim f = Otvori(New frm_izdatnica())
        f.nudGodina.Value = 2026
        f.nudBroj.Value = 77
        f.btnBriši.PerformClick()
        Application.DoEvents()
        Assert.True(Tablica("SELECT * FROM IzdatniceG WHERE id = 1260000000077").Rows.Count = 0, Obavijesti())
        Assert.Equal(0, Tablica("SELECT * FROM ambalaza_inventar WHERE vrsta_dokumenta = 6 AND id_dokumenta = 1260000000077").Rows.Count)
    End Sub

End Class
