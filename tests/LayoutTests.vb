Imports System.Data.SqlClient
Imports SmartOffice
Imports Xunit

''' <summary>
''' How the screens take input and show their data under Mono's Windows Forms: a number typed into
''' a number field or a grid's cell is its value when the screen reads it, and the grids' rows are
''' high enough for their cells' text.
''' </summary>
<RestoresProgramGlobals>
Public Class LayoutTests
    Implements IClassFixture(Of GlavniProzorFixture)

    Private ReadOnly mStart As GlavniProzorFixture

    Public Sub New(start As GlavniProzorFixture)
        mStart = start
        Threading.Thread.CurrentThread.CurrentCulture = start.Kultura
        Threading.Thread.CurrentThread.CurrentUICulture = start.KulturaSucelja
    End Sub

    Private Function Vrijednost(sql As String) As Object
        Using cn As New SqlConnection(mStart.Baza), cmd As New SqlCommand(sql, cn)
            cn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Keys typed over the field's text as a user types them: posted to the field's window (as
    ''' SendKeys posts them to the active window's control) and taken through the message loop.
    ''' </summary>
    Private Shared Sub Utipkaj(polje As Control, tipke As String)
        polje.Focus()
        Dim tekst As TextBox = If(TryCast(polje, TextBox), polje.Controls.OfType(Of TextBox)().SingleOrDefault())
        If tekst IsNot Nothing Then tekst.SelectAll()
        Dim privatni As Reflection.BindingFlags = Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic
        GetType(SendKeys).GetMethod("Parse", privatni).Invoke(Nothing, {tipke})
        Dim red As Collections.Queue = CType(GetType(SendKeys).GetField("keys", privatni).GetValue(Nothing), Collections.Queue)
        GetType(SendKeys).Assembly.GetType("System.Windows.Forms.XplatUI").GetMethod("SendInput", privatni Or Reflection.BindingFlags.Public).Invoke(Nothing, {If(tekst, polje).Handle, red})
        red.Clear()
        Ishod.Cekaj(Function() False, 200)
    End Sub

    ''' <summary>A message to a window through the message loop, as the display's events come.</summary>
    Private Shared Sub Posalji(prozor As Control, poruka As Integer, w As Integer, l As Integer)
        Dim xplat As Type = GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUI")
        Dim vrsta As Type = GetType(Control).Assembly.GetType("System.Windows.Forms.Msg")
        xplat.GetMethod("PostMessage", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic, Nothing, {GetType(IntPtr), vrsta, GetType(IntPtr), GetType(IntPtr)}, Nothing).
            Invoke(Nothing, {prozor.Handle, [Enum].ToObject(vrsta, poruka), New IntPtr(w), New IntPtr(l)})
    End Sub

    ''' <summary>Pregledi > Prodaja > Konzumacija osoblja: a group's daily quantity typed and left with Tab.</summary>
    <Fact>
    Public Sub AQuantityTypedAndLeftWithTabIsTheSavedQuantity()
        Dim ishod As Ishod = Ishod.Prati(Sub() mStart.Glavni.bb_konzumcija_osoblja.PerformClick())
        Try
            Dim konzumacija As frm_konzumacija_personal = ishod.Forme.OfType(Of frm_konzumacija_personal)().Single()
            konzumacija.btn_add_grupa.PerformClick()
            konzumacija.txt_naziv_grupe.Text = "KUHINJA"
            Utipkaj(konzumacija.nud_kolicina_grupe, "3{TAB}")
            Dim spremanje As Ishod = Ishod.Prati(Sub() konzumacija.btn_ok_grupa.PerformClick(), 300, DialogResult.Yes)
            Assert.Empty(spremanje.Greske)
            Assert.Equal(3D, CDec(Vrijednost("SELECT kolicina FROM konzumacije_personal_grupe WHERE naziv_grupe = 'KUHINJA'")))
        Finally
            ishod.Zatvori()
        End Try
    End Sub

    ''' <summary>
    ''' Brzi unos: an ingredient's normative typed into the grid's cell (over the 0 it was added
    ''' with) is saved as typed, and the screen stays open to show the saved article.
    ''' </summary>
    <Fact>
    Public Sub BrziUnosSavesTheNormativeTypedIntoTheGridAndStaysOpen()
        Using cn As New SqlConnection(mStart.Baza), cmd As New SqlCommand("INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Odjel, Porez) VALUES ('MLIJEKO', 2, 1, 1, 1)", cn)
            cn.Open()
            cmd.ExecuteNonQuery()
        End Using
        Dim ishod As Ishod = Ishod.Prati(Sub()
                                             Dim f As New frmArtikli_BrziUnos With {.MdiParent = mStart.Glavni}
                                             f.Show()
                                         End Sub)
        Try
            Dim brzi As frmArtikli_BrziUnos = ishod.Forme.OfType(Of frmArtikli_BrziUnos)().Single()
            brzi.txtNazivArtikla.Text = "Cappuccino"
            ' As the ingredient's button adds the one picked.
            brzi.dgvNormativ.Rows.Add(Vrijednost("SELECT ID FROM Artikli WHERE Naziv = 'MLIJEKO'"), "MLIJEKO", 0, 0, 0)
            brzi.dgvNormativ.Focus()
            brzi.dgvNormativ.CurrentCell = brzi.dgvNormativ.Rows(0).Cells("Normativ")
            brzi.dgvNormativ.BeginEdit(True)
            Utipkaj(brzi.dgvNormativ.EditingControl, "0,15")
            ' The click takes the focus to the button first.
            Dim spremanje As Ishod = Ishod.Prati(Sub()
                                                     brzi.btnSpremi.Focus()
                                                     brzi.btnSpremi.PerformClick()
                                                 End Sub)
            Assert.Empty(spremanje.Greske)
            Assert.Equal(0.15D, CDec(Vrijednost("SELECT NormS.NormativNeto FROM NormS INNER JOIN NormG ON NormG.idNorm = NormS.idNorm INNER JOIN Artikli ON Artikli.ID = NormG.idartikla WHERE Artikli.Naziv = 'Cappuccino'")))
            Assert.False(brzi.IsDisposed)
            Assert.Equal(0.15D, CDec(brzi.dgvNormativ.Rows(0).Cells("Normativ").Value))
        Finally
            ishod.Zatvori()
        End Try
    End Sub

    ''' <summary>
    ''' Pregledi > Prodaja > Prodaja po danima: the grid's rows (RowTemplate.Height 17 in its
    ''' designer) hold their cells' text line between the cell borders, which Mono needs to draw it.
    ''' </summary>
    <Fact>
    Public Sub TheSalesByDayGridsRowsHoldTheirText()
        Dim ishod As Ishod = Ishod.Prati(Sub() mStart.Glavni.bb_prodaja_po_danima.PerformClick())
        Try
            Dim mreza As DataGridView = ishod.Forme.OfType(Of frmPregledProdajePoDanima)().Single().dg1
            Dim redak As Integer = TextRenderer.MeasureText("Ag", mreza.DefaultCellStyle.Font).Height
            Assert.True(mreza.RowTemplate.Height - 3 > redak, "row " & mreza.RowTemplate.Height & ", text line " & redak)
        Finally
            ishod.Zatvori()
        End Try
    End Sub

    ''' <summary>
    ''' Matični podaci > Loyalty > Loyalty postavke bodovanja: a number aligned right in its field
    ''' ends where the field's buttons begin, not under them.
    ''' </summary>
    <Fact>
    Public Sub ARightAlignedNumberEndsBeforeTheFieldsButtons()
        Dim ishod As Ishod = Ishod.Prati(Sub() mStart.Glavni.bb_loyalty_postavke_bodovanja.PerformClick())
        Try
            Dim polje As NumericUpDown = ishod.Forme.OfType(Of frmPostavkeLoyalityBodovanja)().Single().nudBodUlaz
            Dim tekst As TextBox = polje.Controls.OfType(Of TextBox)().Single()
            Dim gumbi As Control = polje.Controls.Cast(Of Control)().Single(Function(c) c IsNot tekst)
            Assert.Equal(HorizontalAlignment.Right, polje.TextAlign)
            Assert.True(tekst.Right <= gumbi.Left, "text box ends at " & tekst.Right & ", buttons begin at " & gumbi.Left)
        Finally
            ishod.Zatvori()
        End Try
    End Sub

    ''' <summary>
    ''' Dokumenti > Trgovina > Otpremnica trg scrolled down to its line: the quantity the code
    ''' sets in Kolicina is on the screen as the field paints it.
    ''' </summary>
    <Fact>
    Public Sub ANumberSetInAScrolledFormIsPainted()
        Dim ishod As Ishod = Ishod.Prati(Sub() mStart.Glavni.bb_otpremnica_trg.PerformClick())
        Try
            Dim otpremnica As frmRacun_Virman = ishod.Forme.OfType(Of frmRacun_Virman)().Single()
            otpremnica.AutoScrollPosition = New Point(0, otpremnica.GroupBox3.Top)
            Ishod.Cekaj(Function() False, 300)
            otpremnica.nudKolicina.Value = 12.5D
            Ishod.Cekaj(Function() False, 200)
            Dim tekst As TextBox = otpremnica.nudKolicina.Controls.OfType(Of TextBox)().Single()
            Using naEkranu As New Bitmap(tekst.Width, tekst.Height), svoja As New Bitmap(tekst.Width, tekst.Height)
                Graphics.FromImage(naEkranu).CopyFromScreen(tekst.PointToScreen(Point.Empty), Point.Empty, tekst.Size)
                tekst.DrawToBitmap(svoja, New Rectangle(Point.Empty, tekst.Size))
                Assert.Equal("12,500", tekst.Text)
                Assert.Equal(0, Razlika(svoja, naEkranu))
            End Using
        Finally
            ishod.Zatvori()
        End Try
    End Sub

    ''' <summary>
    ''' The pixels of two pictures of one size whose lightness differs by more than half (text drawn
    ''' on the screen and into a bitmap differs only in its smoothing).
    ''' </summary>
    Private Shared Function Razlika(a As Bitmap, b As Bitmap) As Integer
        Return (From x In Enumerable.Range(0, a.Width) From y In Enumerable.Range(0, a.Height)
                Where Math.Abs(a.GetPixel(x, y).GetBrightness() - b.GetPixel(x, y).GetBrightness()) > 0.5).Count()
    End Function

    ''' <summary>
    ''' Pregledi > Robno materijalni > Robno-materijalni pregled: the screen orders its tab pages by
    ''' taking each out and putting it back; the first page's grid is still shown.
    ''' </summary>
    <Fact>
    Public Sub TheRobnoOverviewShowsTheGridOfItsFirstPage()
        Dim ishod As Ishod = Ishod.Prati(Sub() mStart.Glavni.bb_robno_matrijalni_pregled.PerformClick())
        Try
            Dim robno As frmPregledRealizacijeRobno = ishod.Forme.OfType(Of frmPregledRealizacijeRobno)().Single()
            Assert.Equal(0, robno.Tab1.SelectedIndex)
            Assert.True(robno.dgvPregledRobno.Visible)
        Finally
            ishod.Zatvori()
        End Try
    End Sub

    ''' <summary>
    ''' Alati > Akcije > Happy hour > Happy hour aktiviranje: Monday's hours typed into its pickers
    ''' (a custom format from the layout; the arrow key selects the hour) are the hours saved for
    ''' the loaded row.
    ''' </summary>
    <Fact>
    Public Sub HappyHourHoursAreSavedAsTyped()
        Vrijednost("INSERT INTO Brivovik (MT, BrBrivovik, NazivBrivovik) VALUES (1, 1, 'KASA 1'); INSERT INTO HH (ID, MT, Kasa) VALUES (7, 1, 1)")
        Dim ishod As Ishod = Ishod.Prati(Sub() mStart.Glavni.bb_happy_hour_aktiviranje.PerformClick())
        Try
            Dim hh As frmHappyHour = ishod.Forme.OfType(Of frmHappyHour)().Single()
            hh.cboMT.SelectedValue = 1L
            hh.nudID.Value = 7
            Utipkaj(hh.dtpOdPon, "{RIGHT}16")
            Utipkaj(hh.dtpDoPon, "{RIGHT}18")
            Dim spremanje As Ishod = Ishod.Prati(Sub() hh.btnSpremi.PerformClick())
            Assert.Empty(spremanje.Greske)
            Assert.Equal("16:00-18:00", Format(CDate(Vrijednost("SELECT PonSatOd FROM HH WHERE ID = 7")), "HH:mm") & "-" & Format(CDate(Vrijednost("SELECT PonSatDo FROM HH WHERE ID = 7")), "HH:mm"))
        Finally
            ishod.Zatvori()
        End Try
    End Sub

    ''' <summary>
    ''' Pregledi > Pregled artikala i normativa: after Prikazi the first article's normative is
    ''' shown, as the grid enters its first cell.
    ''' </summary>
    <Fact>
    Public Sub TheFirstArticlesNormativeIsShownAfterPrikazi()
        Vrijednost("INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Sifra, Odjel) VALUES ('PIZZA', 3, 1, 'N1', 1), ('SIR', 2, 1, 'N2', 1); " &
                   "INSERT INTO NormG (idartikla, MT, vrsta, aktivan) SELECT ID, -1, 'U', 1 FROM Artikli WHERE Sifra = 'N1'; " &
                   "INSERT INTO NormS (idNorm, idsastojka, NormativNeto) SELECT MAX(idNorm), (SELECT ID FROM Artikli WHERE Sifra = 'N2'), 0.2 FROM NormG")
        Dim ishod As Ishod = Ishod.Prati(Sub() mStart.Glavni.bb_pregled_artikala_i_normativa.PerformClick())
        Try
            Dim pregled As frmPregledArtikalaNormativa = ishod.Forme.OfType(Of frmPregledArtikalaNormativa)().Single()
            pregled.rbProizvodniArtikli.Checked = True
            pregled.btnPrikazi.PerformClick()
            Ishod.Cekaj(Function() False, 200)
            Assert.Equal("PIZZA", pregled.dgvLijevo.Rows(0).Cells("Naziv").Value)
            Assert.Equal("SIR", pregled.dgvDesno.Rows(0).Cells("Naziv1").Value)
        Finally
            ishod.Zatvori()
        End Try
    End Sub

    ''' <summary>
    ''' Pregledi > Voditelj > Aktualni podaci > Stanje skladista: after Prikazi (its wait form) a
    ''' click on a row gives the grid the focus, and Enter there asks for the row's count.
    ''' </summary>
    <Fact>
    Public Sub EnterOnAClickedRowOfStanjeSkladistaAsksForTheCount()
        Vrijednost("INSERT INTO Z (Z, MT, Datum, DatumOtvaranja, DatumZatvaranja, Godina) VALUES (9, 1, '2026-03-01', '2026-03-01', '2026-03-01 22:00:00', 2026); " &
                   "INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Sifra, Odjel) VALUES ('KAVA', 2, 1, 'K1', 1)")
        Dim ishod As Ishod = Ishod.Prati(Sub() mStart.Glavni.bb_stanje_skladista.PerformClick())
        Try
            Dim stanje As frmStanjeSkladista = ishod.Forme.OfType(Of frmStanjeSkladista)().Single()
            Ishod.Prati(Sub() stanje.btnPrikazi.PerformClick())
            Dim celija As Rectangle = stanje.DataGridView2.GetCellDisplayRectangle(1, 0, False)
            Dim tocka As Integer = (celija.Y + celija.Height \ 2) << 16 Or (celija.X + 5)
            Posalji(stanje.DataGridView2, &H201, 1, tocka)
            Posalji(stanje.DataGridView2, &H202, 0, tocka)
            Ishod.Cekaj(Function() False, 200)
            ' The keyboard's keys go to the window that has the focus.
            Assert.True(stanje.DataGridView2.Focused)
            Dim unos As Ishod = Ishod.Prati(Sub() Posalji(stanje.DataGridView2, &H100, Keys.Enter, 0))
            Assert.Contains(unos.Forme, Function(f) f.Text = "Novo stanje")
        Finally
            ishod.Zatvori()
        End Try
    End Sub

End Class
