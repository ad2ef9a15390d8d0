Imports System.Data.SqlClient
Imports System.Reflection
Imports Infragistics.Win.UltraWinGrid
Imports SmartOffice
Imports Xunit

''' <summary>
''' The procedures (bookkeeping exports, arrived documents, loyalty card, invoicing of
''' VI sales, student meal import) through the screens and functions that call them, on a catalog
''' made from the schema script and upgraded by UpdateBaze (which creates them with the tables
''' they read). Each test keeps to its own MT.
''' </summary>
Partial Public Class StoredProcedureTests

    Private Shared mPuna As SqlConnection

    ''' <summary>Runs body on the upgraded catalog (the class puts the globals it sets back after the test).</summary>
    Private Shared Sub NaPunojBazi(body As Action)
        If mPuna Is Nothing Then
            Dim dir As String = IO.Path.GetDirectoryName(New Uri(GetType(StoredProcedureTests).Assembly.CodeBase).LocalPath)
            While Not IO.File.Exists(IO.Path.Combine(dir, "src", "Baza", "SmartOffice.sql"))
                dir = IO.Path.GetDirectoryName(dir)
            End While
            mPuna = New SqlConnection(TestDatabase.Start(IO.Path.Combine(dir, "src", "Baza", "SmartOffice.sql")) & ";Persist Security Info=True")
            mPuna.Open()
            modSmartOffice.myConnection = mPuna
            Ishod.Prati(Sub() modUpdateBaze.UpdateBaze(True), 0, DialogResult.Yes)
        End If
        modSmartOffice.myConnection = mPuna
        modSmartOffice.OvaBaza = New clsOvaBaza()
        body()
    End Sub

    Private Shared Function Artikl(sifra As String, vrsta As Integer, hrana As Integer) As Long
        Izvrsi("INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Sifra, Hrana, Porez) VALUES ('" & sifra & "', " & vrsta & ", 1, '" & sifra & "', " & hrana & ", 1)")
        Return CLng(modSmartOffice.SelectResult("SELECT ID FROM Artikli WHERE Sifra = '" & sifra & "'", Nothing, True).Rows(0)("ID"))
    End Function

    ''' <summary>A receipt of one line with its 25 % PDV row; returns its ID.</summary>
    Private Shared Function Racun(mt As Integer, datum As String, id As Long, kol As Decimal, mpc As Decimal, nc As Decimal, Optional reprez As Integer = 0, Optional kupac As Long = 0) As Long
        Izvrsi("INSERT INTO MPRGlava (Datum, MT, Godina, DatumRacuna, VrstaReprez, Kupac, BrRacuna) VALUES ('" & datum & "', " & mt & ", 2026, '" & datum & "', " & reprez & ", " & kupac & ", 'R" & mt & "')")
        Dim g As Long = CLng(modSmartOffice.SelectResult("SELECT MAX(ID) AS ID FROM MPRGlava", Nothing, True).Rows(0)("ID"))
        Dim iznos As Decimal = kol * mpc
        Izvrsi("INSERT INTO MPRStavke (ID, BrStavke, IDArtikla, Kolicina, MPC, Iznos, NC) VALUES (" & g & ", 1, " & id & ", " & Str(kol) & ", " & Str(mpc) & ", " & Str(iznos) & ", " & Str(nc) & ")")
        Izvrsi("INSERT INTO MprPorezi (ID, BrStavke, VrstaPoreza, PorezID, Stopa, Osnovica, IznosPoreza) VALUES (" & g & ", 1, 0, 1, 25, " & Str(iznos * 0.8D) & ", " & Str(iznos * 0.2D) & ")")
        Return g
    End Function

    Private Shared Function Tekst(d As Decimal) As String
        Return Format(d, "#,##0.00")
    End Function

    ''' <summary>
    ''' Vanjsko knjiženje: two receipts of catering food (one of them representation) and one of
    ''' goods give their gross, net and purchase value per channel, and the PDV per rate leaves the
    ''' representation out once its box is cleared.
    ''' </summary>
    <Fact>
    Public Sub VanjskoKnjizenjeSumsTheReceiptsPerChannel()
        NaPunojBazi(
            Sub()
                Izvrsi("INSERT INTO MT (MT, NazivMT, Aktivan) VALUES (21, 'MT 21', 1)")
                Dim jelo As Long = Artikl("VK-JELO", 0, 1)
                Dim roba As Long = Artikl("VK-ROBA", 9, 0)
                Racun(21, "2026-03-02 12:00:00", jelo, 2, 10, 4)
                Racun(21, "2026-03-02 13:00:00", roba, 1, 12.5D, 6)
                Racun(21, "2026-03-03 12:00:00", jelo, 1, 10, 4, reprez:=1)
                Dim f As New frm_vanjsko_knjizenje()
                Try
                    f.Show()
                    f.cboMT.SelectedValue = 21L
                    f.dtpDatumOd.Value = New Date(2026, 3, 1)
                    f.dtpDatumDo.Value = New Date(2026, 3, 31)
                    f.izracunaj()
                    Assert.Equal(Tekst(30), f.lblUkBruttoUgo.Text)
                    Assert.Equal(Tekst(20), f.lblBruttoUgo.Text)
                    Assert.Equal(Tekst(12.5D), f.lblUkBruttoTrg.Text)
                    Assert.Equal(Tekst(24), f.lblUkNettoUgo.Text)
                    Assert.Equal(Tekst(12), f.lblNabProdUgo.Text)
                    Assert.Equal(Tekst(8), f.lblNCHranaUgo.Text)
                    Assert.Equal(Tekst(6), f.lblNCPiceUgo.Text)
                    Assert.Equal(Tekst(4), f.lblNCRepUgo.Text)
                    Dim pdv As DataTable = CType(f.dgvPDV.DataSource, DataTable)
                    Assert.Equal(1, pdv.Rows.Count)
                    Assert.Equal(24D, CDec(pdv.Rows(0)("o_ugo")))
                    Assert.Equal(2.5D, CDec(pdv.Rows(0)("p_trg")))
                    f.PDV_repka.Checked = False
                    f.izracunaj()
                    Assert.Equal(16D, CDec(CType(f.dgvPDV.DataSource, DataTable).Rows(0)("o_ugo")))
                Finally
                    f.Close()
                    f.Dispose()
                End Try
            End Sub)
    End Sub

    ''' <summary>
    ''' Def sheme knjiž: rows typed one after the other into the grid's new line of a new type are
    ''' each saved when the user leaves them, and the grid then lists those rows and no other.
    ''' </summary>
    <Fact>
    Public Sub BookingSchemeRowsEnteredInTheGridAreSaved()
        NaPunojBazi(
            Sub()
                Dim f As frmVKDefinicija = NoviTipSheme("Knjizenje MP")
                Try
                    Dim g As DataGridView = f.gridShema
                    ' Into the new-row line, a value a cell, then Down; twice.
                    For Each konto In {"1200", "2400"}
                        g.CurrentCell = g.Rows(g.NewRowIndex).Cells("konto")
                        Dim redak As DataGridViewRow = g.CurrentRow
                        For Each upis In {New String() {"konto", konto}, New String() {"duguje", "1"}, New String() {"potrazuje", "0"}}
                            g.CurrentCell = redak.Cells(upis(0))
                            g.CurrentCell.Value = upis(1)
                        Next
                        g.CurrentCell = g.Rows(redak.Index + 1).Cells("konto")
                    Next
                    Dim dt As DataTable = modSmartOffice.SelectResult("SELECT konto, duguje, vrsta_dok, MT FROM VanjskaKnjizenja WHERE tip_vanjskog_knjizenja = 'Knjizenje MP' ORDER BY konto", Nothing, True)
                    Assert.Equal({"1200", "2400"}, dt.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("konto"))))
                    Assert.Equal("1", dt.Rows(1)("duguje"))
                    Assert.Equal(f.cboVRD.SelectedValue, dt.Rows(1)("vrsta_dok"))
                    Assert.Equal({"1200", "2400"}, f.gridShema.Rows.Select(Function(r) CStr(r.Cells("konto").Value)))
                Finally
                    f.Close()
                    f.Dispose()
                End Try
            End Sub)
    End Sub

    ''' <summary>
    ''' A scheme row saved as Def sheme knjiž inserts it, the int columns given the empty cells'
    ''' text, books the day's turnover: SQL Server makes '' 0 in an int column.
    ''' </summary>
    <Fact>
    Public Sub SchemeRowInsertedAsTheScreenInsertsItIsExported()
        NaPunojBazi(
            Sub()
                Izvrsi("INSERT INTO MT (MT, NazivMT, Aktivan) VALUES (26, 'MT 26', 1)")
                Racun(26, "2026-07-10 12:00:00", Artikl("VK-SHEMA", 0, 0), 1, 10, 5)
                Using cmd As New SqlCommand("INSERT INTO dbo.VanjskaKnjizenja (tip_vanjskog_knjizenja, vrsta_dok, konto, duguje, potrazuje, vrsta_poreza, porez_id, vrsta_obveznika, MT) " &
                                            "VALUES ('SHEMA26', 'PROMET', '2400', '', 'PORIZN', @vrsta_poreza, -1, @vrsta_obveznika, 0)", modSmartOffice.myConnection)
                    cmd.Parameters.AddWithValue("@vrsta_poreza", "")
                    cmd.Parameters.AddWithValue("@vrsta_obveznika", "")
                    cmd.ExecuteNonQuery()
                End Using
                Dim dt As DataTable = modSmartOffice.SelectFromSP("get_VanjskaKnjizenja", {New SqlParameter("@MT", 26L), New SqlParameter("@od", New Date(2026, 7, 1)),
                    New SqlParameter("@do", New Date(2026, 7, 31)), New SqlParameter("@vrdok", "PROMET"), New SqlParameter("@tipknjizenja", "SHEMA26")})
                Assert.Equal(1, dt.Rows.Count)
                Assert.Equal("2400", CStr(dt.Rows(0)("KONTO")))
                Assert.Equal(2D, CDec(dt.Rows(0)("POTRAZUJE")))
            End Sub)
    End Sub

    ''' <summary>
    ''' A locked receipt from a supplier with an OIB is booked by both lines of its scheme: the one
    ''' with bez_kupca ticked (the screen's default) without the partner's data, the other with it.
    ''' </summary>
    <Fact>
    Public Sub SchemeLineWithoutThePartnerBooksAReceiptWithAPartner()
        NaPunojBazi(
            Sub()
                Izvrsi("INSERT INTO MT (MT, NazivMT, Aktivan) VALUES (27, 'MT 27', 1)")
                Izvrsi("INSERT INTO Adresar (NazivTvrtke, PB, MB, Dobavljac) VALUES ('Dobavljač 27', '27272727272', '2727', 1)")
                Izvrsi("INSERT INTO PrimkeG (MT, Godina, BrojPrimke, Datum, PartnerID, Zakljuceno, Storno, VrstaSkladista, DatumZaklj) SELECT 27, 2026, 1, '2026-12-02 10:00:00', ID, 1, 0, 'U', '2026-12-02 10:00:00' FROM Adresar WHERE PB = '27272727272'")
                Izvrsi("INSERT INTO PrimkeS (IDGlave, BrStavke, IDArtikla, Kolicina, NC, FakturnaCijena, PDVStopa, MPC) SELECT MAX(ID), 1, " & Artikl("VK-27", 0, 0) & ", 3, 10, 10, 25, 15 FROM PrimkeG")
                Izvrsi("INSERT INTO VanjskaKnjizenja (tip_vanjskog_knjizenja, vrsta_dok, konto, duguje, potrazuje, bez_kupca, MT) VALUES ('SHEMA27', 'PRM', '6600', 'NBVVR', '', 1, 0), ('SHEMA27', 'PRM', '2200', '', 'DOBAVLJ', 0, 0)")
                Dim dt As DataTable = modSmartOffice.SelectFromSP("get_VanjskaKnjizenja", {New SqlParameter("@MT", 27L), New SqlParameter("@od", New Date(2026, 12, 1)),
                    New SqlParameter("@do", New Date(2026, 12, 31)), New SqlParameter("@vrdok", "PRM"), New SqlParameter("@tipknjizenja", "SHEMA27")})
                Assert.Equal({"6600", "2200"}, dt.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("KONTO"))).ToArray())
                Assert.Equal(30D, CDec(dt.Rows(0)("DUGUJE")))
                For Each stupac In {"OIB_PAR", "MB_PAR", "NAZIV_PAR", "ADRESA_PAR", "MJESTO_PAR"}
                    Assert.Equal("", dt.Rows(0)(stupac))
                Next
                Assert.Equal(37.5D, CDec(dt.Rows(1)("POTRAZUJE")))
                Assert.Equal("27272727272", dt.Rows(1)("OIB_PAR"))
                Assert.Equal("Dobavljač 27", dt.Rows(1)("NAZIV_PAR"))
            End Sub)
    End Sub

    ''' <summary>Def sheme knjiž shown with a new scheme type saved (Novi tip, Spremi), its grid focused.</summary>
    Private Shared Function NoviTipSheme(tip As String) As frmVKDefinicija
        Dim f As New frmVKDefinicija()
        f.Show()
        f.Button1.PerformClick()
        f.txtNoviTip.Text = tip
        f.btn_spremi.PerformClick()
        f.gridShema.Focus()
        Return f
    End Function

    ''' <summary>
    ''' Keys typed in a grid as the message loop takes them (the tests wait in Application.DoEvents,
    ''' which skips its first step): the focused control, the grid or its cell's editor, pre-processes
    ''' a key such as {TAB} (the grid moves on there) and is sent the keys it leaves.
    ''' </summary>
    Private Shared Sub Utipkaj(g As DataGridView, tipke As String)
        Dim polje As Control = If(g.EditingControl, g)
        Dim tipka As Keys
        If tipke.StartsWith("{") AndAlso [Enum].TryParse(tipke.Trim("{"c, "}"c), True, tipka) AndAlso polje.PreProcessMessage(Message.Create(polje.Handle, &H100, New IntPtr(tipka), IntPtr.Zero)) Then Return
        Dim privatni As BindingFlags = BindingFlags.Static Or BindingFlags.NonPublic
        GetType(SendKeys).GetMethod("Parse", privatni).Invoke(Nothing, {tipke})
        Dim red As Collections.Queue = CType(GetType(SendKeys).GetField("keys", privatni).GetValue(Nothing), Collections.Queue)
        GetType(SendKeys).Assembly.GetType("System.Windows.Forms.XplatUI").GetMethod("SendInput", privatni Or BindingFlags.Public).Invoke(Nothing, {polje.Handle, red})
        red.Clear()
        Ishod.Cekaj(Function() False, 200)
    End Sub

    ''' <summary>
    ''' Def sheme knjiž reopened on a type with three saved rows: a row typed into the grid's new-row
    ''' line as the user types it (a click on its Konto cell, Konto, Tab, Duguje, Down), the first
    ''' after the grid is bound and a second after it, is saved once, whole, as the current cell
    ''' leaves it; the grid lists the rows and its new-row line, no empty row.
    ''' </summary>
    <Fact>
    Public Sub BookingSchemeRowTypedIntoTheGridIsSavedWhole()
        NaPunojBazi(
            Sub()
                For Each konto In {"1200", "2400", "7500"}
                    Izvrsi("INSERT INTO VanjskaKnjizenja (tip_vanjskog_knjizenja, vrsta_dok, konto, duguje, potrazuje, porez_id, vrsta_placanja, bez_kupca, predznak, MT) VALUES ('Upis VK', 'PROMET', '" & konto & "', 'PRDVR', '', -1, -1, 1, '+', 0)")
                Next
                Dim f As New frmVKDefinicija()
                Try
                    f.Show()
                    f.cboTipVK.SelectedValue = "Upis VK"
                    f.cboVRD.SelectedValue = "PROMET"
                    Dim g As DataGridView = f.gridShema
                    Dim poruka As Type = GetType(Control).Assembly.GetType("System.Windows.Forms.Msg")
                    Dim posalji As MethodInfo = GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUI").GetMethod("PostMessage", BindingFlags.Static Or BindingFlags.NonPublic, Nothing, {GetType(IntPtr), poruka, GetType(IntPtr), GetType(IntPtr)}, Nothing)
                    For Each konto In {"9999", "9998"}
                        ' A click on the Konto cell of the new-row line, posted as the display sends it.
                        Dim celija As Rectangle = g.GetCellDisplayRectangle(g.Columns("konto").Index, g.NewRowIndex, False)
                        For Each m In {&H201, &H202}
                            posalji.Invoke(Nothing, {g.Handle, [Enum].ToObject(poruka, m), New IntPtr(If(m = &H201, 1, 0)), New IntPtr((celija.Y + 5) << 16 Or (celija.X + 5))})
                        Next
                        For Each tipke In {konto, "{TAB}", "NBVVR", "{DOWN}"}
                            Utipkaj(g, tipke)
                        Next
                    Next
                    Dim dt As DataTable = modSmartOffice.SelectResult("SELECT konto, duguje FROM VanjskaKnjizenja WHERE tip_vanjskog_knjizenja = 'Upis VK' ORDER BY id_knjizenje", Nothing, True)
                    Assert.Equal({"1200 PRDVR", "2400 PRDVR", "7500 PRDVR", "9999 NBVVR", "9998 NBVVR"}, dt.Rows.Cast(Of DataRow).Select(Function(r) r("konto") & " " & r("duguje")))
                    Assert.Equal({"1200", "2400", "7500", "9999", "9998"}, f.gridShema.Rows.Select(Function(r) CStr(r.Cells("konto").Value)))
                Finally
                    f.Close()
                    f.Dispose()
                End Try
            End Sub)
    End Sub

    ''' <summary>
    ''' Def sheme knjiž: the grid's horizontal scroll bar dragged to its end shows the last columns,
    ''' Bez kupca whole among them, so it can be unticked with the mouse.
    ''' </summary>
    <Fact>
    Public Sub BookingSchemeGridScrollsToBezKupca()
        NaPunojBazi(
            Sub()
                Dim f As frmVKDefinicija = NoviTipSheme("Klizanje VK")
                Try
                    Dim g As DataGridView = f.gridShema
                    Dim klizac = DirectCast(GetType(DataGridView).GetProperty("HorizontalScrollBar", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(g, Nothing), ScrollBar)
                    Dim kraj As Integer = klizac.Maximum - klizac.LargeChange + 1
                    klizac.Value = kraj
                    GetType(ScrollBar).GetMethod("OnScroll", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(klizac, {New ScrollEventArgs(ScrollEventType.ThumbPosition, 0, kraj, ScrollOrientation.HorizontalScroll)})
                    Dim mjesto As Rectangle = g.GetColumnDisplayRectangle(g.Columns("bez_kupca").Index, False)
                    Assert.Equal(g.Columns("bez_kupca").Width, mjesto.Width)
                    Assert.InRange(mjesto.Right, 0, g.ClientSize.Width)
                Finally
                    f.Close()
                    f.Dispose()
                End Try
            End Sub)
    End Sub

    ''' <summary>
    ''' Def sheme knjiž: Delete on a row picked by its row selector asks first. A row typed and not yet
    ''' saved leaves the grid on Yes; of a saved row No keeps it in the grid and the table, Yes deletes
    ''' it from the table. The screen then takes the focus back and closes.
    ''' </summary>
    <Fact>
    Public Sub BookingSchemeRowDeletedInTheGridAsksFirst()
        NaPunojBazi(
            Sub()
                Dim f As frmVKDefinicija = NoviTipSheme("Brisanje VK")
                Try
                    Dim g As DataGridView = f.gridShema
                    For Each konto In {"1200", "2400", "3600"}
                        g.CurrentCell = g.Rows(g.NewRowIndex).Cells("konto")
                        g.CurrentCell.Value = konto
                        If konto <> "3600" Then g.CurrentCell = g.Rows(g.CurrentRow.Index + 1).Cells("konto")
                    Next
                    Dim pozovi = Sub(metoda As String, e As EventArgs) GetType(DataGridView).GetMethod(metoda, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(g, {e})
                    ' 3600 stays unsaved: Tab moves on in its row (and the form shows its focus cues).
                    pozovi("OnKeyDown", New KeyEventArgs(Keys.Tab))
                    ' A click on a row's selector, then the Delete key, answered as asked.
                    Dim obrisi = Function(redak As Integer, odgovor As DialogResult) Ishod.Prati(
                        Sub()
                            Dim selektor As Rectangle = g.GetCellDisplayRectangle(-1, redak, False)
                            Dim klik As New MouseEventArgs(MouseButtons.Left, 1, selektor.X + 5, selektor.Y + 5, 0)
                            pozovi("OnMouseDown", klik)
                            pozovi("OnMouseUp", klik)
                            pozovi("OnKeyDown", New KeyEventArgs(Keys.Delete))
                        End Sub, 300, odgovor)
                    Dim konta = Function() modSmartOffice.SelectResult("SELECT konto FROM VanjskaKnjizenja WHERE tip_vanjskog_knjizenja = 'Brisanje VK' ORDER BY konto", Nothing, True).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("konto"))).ToArray()
                    Dim mreza = Function() f.gridShema.Rows.Select(Function(r) CStr(r.Cells("konto").Value)).ToArray()
                    Assert.Equal({"poruka:Usluge"}, obrisi(2, DialogResult.Yes).Otvoreno)
                    Assert.Equal({"1200", "2400"}, mreza())
                    Assert.Empty(obrisi(0, DialogResult.No).Greske)
                    Assert.Equal({"1200", "2400"}, mreza())
                    Assert.Equal({"1200", "2400"}, konta())
                    Assert.Empty(obrisi(0, DialogResult.Yes).Greske)
                    Assert.Equal({"2400"}, konta())
                    Assert.Equal({"2400"}, mreza())
                    ' The window gets the focus back as the question closes.
                    g.Focus()
                    Dim zatvori As Ishod = Ishod.Prati(Sub() f.btnOdustani.PerformClick())
                    Assert.Empty(zatvori.Greske)
                    Assert.True(f.IsDisposed)
                Finally
                    f.Dispose()
                End Try
            End Sub)
    End Sub

    ''' <summary>
    ''' A closed receipt of goods is listed on Pregled dokumenata VK with its purchase value and the
    ''' supplier's invoice, and the Synesis export books it by the scheme of PRM: the purchase value
    ''' on one account, the invoice total on the other. The eIRA file of Ritam lists the receipt to a
    ''' customer with its PDV at 25 %.
    ''' </summary>
    <Fact>
    Public Sub BookkeepingExportsListTheDocumentsByTheirScheme()
        NaPunojBazi(
            Sub()
                Izvrsi("INSERT INTO MT (MT, NazivMT, Aktivan) VALUES (22, 'MT 22', 1)")
                Izvrsi("INSERT INTO Adresar (NazivTvrtke, PB, Dobavljac, Kupac) VALUES ('Dobavljač VK', '11111111111', 1, 1)")
                Dim partner As Long = CLng(modSmartOffice.SelectResult("SELECT ID FROM Adresar WHERE PB = '11111111111'", Nothing, True).Rows(0)("ID"))
                Dim sok As Long = Artikl("VK-SOK", 0, 0)
                Izvrsi("INSERT INTO PrimkeG (MT, Godina, BrojPrimke, Datum, PartnerID, Racun, Zakljuceno, Storno, VrstaSkladista, DatumZaklj) VALUES (22, 2026, 4, '2026-04-02 10:00:00', " & partner & ", 'UR-7', 1, 0, 'U', '2026-04-02 10:00:00')")
                Izvrsi("INSERT INTO PrimkeS (IDGlave, BrStavke, IDArtikla, Kolicina, NC, FakturnaCijena, PDVStopa, MPC) SELECT MAX(ID), 1, " & sok & ", 10, 5, 5, 25, 10 FROM PrimkeG")
                Racun(22, "2026-04-03 12:00:00", sok, 4, 10, 5, kupac:=partner)
                Izvrsi("INSERT INTO VanjskaKnjizenja (tip_vanjskog_knjizenja, vrsta_dok, konto, duguje, potrazuje, MT) VALUES ('SYNESIS', 'PRM', '6600', 'NBVVR', '', 0)")
                Izvrsi("INSERT INTO VanjskaKnjizenja (tip_vanjskog_knjizenja, vrsta_dok, konto, duguje, potrazuje, MT) VALUES ('SYNESIS', 'PRM', '2200', '', 'DOBAVLJ', 0)")

                Dim vk As New frmPregldVK()
                Try
                    vk.Show()
                    vk.cboVRD.SelectedValue = "PRM"
                    Dim mjesta As DataTable = CType(vk.cboMT.DataSource, DataTable)
                    vk.cboMT.SelectedIndex = mjesta.Rows.IndexOf(mjesta.Select("mt = 22")(0))
                    vk.dtpOd.Value = New Date(2026, 4, 1)
                    vk.dtpDo.Value = New Date(2026, 4, 30)
                    vk.btnPrijenosPodatakaNew.PerformClick()
                    Dim dok As DataTable = CType(vk.grdPodatci.DataSource, DataTable)
                    Assert.Equal(1, dok.Rows.Count)
                    Assert.Equal(50D, CDec(dok.Rows(0)("nbvvr")))
                    Assert.Equal(62.5D, CDec(dok.Rows(0)("dobavlj")))
                    Assert.Equal(50D, CDec(dok.Rows(0)("osnovica25")))
                    Assert.Equal("11111111111", CStr(dok.Rows(0)("OIB_PAR")))
                    Assert.Equal("UR-7", CStr(dok.Rows(0)("BROJ_DOK")))
                Finally
                    vk.Close()
                    vk.Dispose()
                End Try

                Dim mapa As String = IO.Path.Combine(IO.Path.GetTempPath(), "vk-" & Guid.NewGuid().ToString("N"))
                IO.Directory.CreateDirectory(mapa)
                Dim stara As String = GetSetting("Bratenex", "OM", "ExportRitamLokacija", "")
                Dim syn As New frmPrijenosPodatakaRitam("SYNESIS")
                Try
                    syn.Show()
                    syn.txtLokacija.Text = mapa
                    syn.dtpOd.Value = New Date(2026, 4, 1)
                    syn.dtpDo.Value = New Date(2026, 4, 30)
                    Dim ishod As Ishod = Ishod.Prati(Sub() syn.btnPrijenosPodatakaNew.PerformClick(), 300, DialogResult.Yes)
                    Dim redovi() As String = IO.File.ReadAllLines(IO.Path.Combine(mapa, "eFIN.txt"))
                    Assert.True(redovi.Length = 2, ishod.ToString())
                    Assert.StartsWith("6600", redovi(0))
                    Assert.Contains("11111111111", redovi(0))
                    Assert.Contains("50.00", redovi(0))
                    Assert.StartsWith("2200", redovi(1))
                    Assert.Contains("62.50", redovi(1))
                    Assert.Contains("02042026", redovi(1))

                    Ishod.Prati(Sub() syn.btn_prijenos_ufaifa.PerformClick(), 300, DialogResult.Yes)
                    Dim eira() As String = IO.File.ReadAllLines(IO.Path.Combine(mapa, "eIRA.txt"))
                    Assert.Single(eira)
                    Assert.StartsWith("11111111111", eira(0))
                    Assert.Contains("03042026", eira(0))
                    Assert.EndsWith("32.00          8.00          0.00", eira(0))
                Finally
                    syn.Close()
                    syn.Dispose()
                    SaveSetting("Bratenex", "OM", "ExportRitamLokacija", stara)
                    IO.Directory.Delete(mapa, True)
                End Try
            End Sub)
    End Sub

    ''' <summary>
    ''' Pregled dokumenata VK, Gotovinski promet of two days: each summed column shows the sum of its
    ''' rows under it, in the summary's format, also once the grid is scrolled to its last columns,
    ''' and the sums of the new rows for another period; the line of sums is no row of the grid.
    ''' </summary>
    <Fact>
    Public Sub DocumentOverviewShowsTheColumnSumsUnderTheirColumns()
        NaPunojBazi(
            Sub()
                Izvrsi("INSERT INTO MT (MT, NazivMT, Aktivan) VALUES (28, 'MT 28', 1)")
                Dim jelo As Long = Artikl("VK-ZBROJ", 0, 1)
                Racun(28, "2026-12-03 12:00:00", jelo, 1, 48.8D, 20)
                Racun(28, "2026-12-10 12:00:00", jelo, 1, 75, 29)
                Dim vk As New frmPregldVK()
                Try
                    vk.Show()
                    vk.cboVRD.SelectedValue = CType(vk.cboVRD.DataSource, DataTable).Select("vk_opis_vd LIKE 'Gotovinski promet*'")(0)("vk_vrste_dok")
                    Dim mjesta As DataTable = CType(vk.cboMT.DataSource, DataTable)
                    vk.cboMT.SelectedIndex = mjesta.Rows.IndexOf(mjesta.Select("mt = 28")(0))
                    Dim g As UltraGrid = vk.grdPodatci
                    ' The label that shows the sum of a column; it lies within the column on screen.
                    Dim zbroj = Function(kolona As String) As Label
                        Dim redom As New Queue(Of Control)({vk})
                        While redom.Count > 0
                            Dim c As Control = redom.Dequeue()
                            Dim s As SummarySettings = TryCast(c.Tag, SummarySettings)
                            If TypeOf c Is Label AndAlso s IsNot Nothing AndAlso s.SourceColumn.Key.Equals(kolona, StringComparison.OrdinalIgnoreCase) Then
                                Dim stupac As Rectangle = g.RectangleToScreen(g.GetColumnDisplayRectangle(g.Columns.Cast(Of DataGridViewColumn).First(Function(k) k.DataPropertyName.Equals(s.SummaryPositionColumn.Key, StringComparison.OrdinalIgnoreCase)).Index, False))
                                Dim mjesto As Rectangle = c.Parent.RectangleToScreen(c.Bounds)
                                Assert.True(c.Visible AndAlso stupac.Left <= mjesto.Left AndAlso mjesto.Right <= stupac.Right, kolona & ": " & mjesto.ToString() & " outside " & stupac.ToString())
                                Return CType(c, Label)
                            End If
                            For Each d As Control In c.Controls
                                redom.Enqueue(d)
                            Next
                        End While
                        Throw New Xunit.Sdk.XunitException("No label shows the sum of " & kolona)
                    End Function
                    For Each r In {New With {.Od = New Date(2026, 12, 1), .Do = New Date(2026, 12, 31), .Redova = 2, .Prd = 123.8D}, New With {.Od = New Date(2026, 12, 10), .Do = New Date(2026, 12, 10), .Redova = 1, .Prd = 75D}}
                        vk.dtpOd.Value = r.Od
                        vk.dtpDo.Value = r.Do
                        vk.btnPrijenosPodatakaNew.PerformClick()
                        Dim dok As DataTable = CType(g.DataSource, DataTable)
                        Assert.Equal(r.Redova, dok.Rows.Count)
                        Assert.Equal(r.Redova, g.Rows.Count)
                        Assert.Equal(String.Format("{0:n2}", r.Prd), zbroj("prdvr").Text)
                        For Each kolona In {"nbvvr", "porezosn", "porizn"}
                            Assert.Equal(String.Format("{0:n2}", dok.Rows.Cast(Of DataRow).Sum(Function(d) CDec(d(kolona)))), zbroj(kolona).Text)
                        Next
                    Next
                    ' The last shown column made current scrolls the grid sideways to it (Mono scrolls on a move of
                    ' the current cell or the scroll bar, not on FirstDisplayedScrollingColumnIndex); the sum of the
                    ' last summed column stays under it.
                    g.CurrentCell = g.Item(g.Columns.Cast(Of DataGridViewColumn).Where(Function(k) k.Visible).OrderBy(Function(k) k.DisplayIndex).Last().Index, 0)
                    Application.DoEvents()
                    zbroj("NEPRIZN_TROSAK")
                Finally
                    vk.Close()
                    vk.Dispose()
                End Try
            End Sub)
    End Sub

    ''' <summary>
    ''' Arrived documents (VI): a document with a mapped line is listed as complete with its purchase
    ''' value; taking it over makes a catering receipt of ours in the supplier's units converted to
    ''' ours, its discount the line's as Primka ugo writes it, and marks it taken over; another one
    ''' rejected is marked so.
    ''' </summary>
    <Fact>
    Public Sub ArrivedDocumentsAreListedTakenOverAndRejected()
        Dim stari As Dictionary(Of String, clsVanjskiInterface) = modSmartOffice.mVIIMPORT
        NaPunojBazi(
            Sub()
                Izvrsi("INSERT INTO MT (MT, NazivMT, Aktivan) VALUES (23, 'MT 23', 1)")
                Izvrsi("INSERT INTO Adresar (NazivTvrtke, PB, Dobavljac) VALUES ('Dobavljač VI', '22222222222', 1)")
                Dim partner As Long = CLng(modSmartOffice.SelectResult("SELECT ID FROM Adresar WHERE PB = '22222222222'", Nothing, True).Rows(0)("ID"))
                Dim voda As Long = Artikl("VI-VODA", 0, 0)
                Izvrsi("INSERT INTO Artikli_DobavljaciMAP (idartikla, iddobavljac, id_artikladob, naziv_artikladob, udio_jmj, jmj_artikla_dob) VALUES (" & voda & ", " & partner & ", 'R-1', 'Voda pak', 6, 'pak')")
                Izvrsi("INSERT INTO DokumentiGla (VrstaDok, BrojDok, DatumDok, OIB, TargetMT, Skladiste, Preuzeto) VALUES ('02', 'VI-1', '2026-05-04', '22222222222', 23, 'U', 0)")
                Izvrsi("INSERT INTO DokumentiGla (VrstaDok, BrojDok, DatumDok, OIB, TargetMT, Skladiste, Preuzeto) VALUES ('02', 'VI-2', '2026-05-05', '22222222222', 23, 'U', 0)")
                Dim prvi As Integer = CInt(modSmartOffice.SelectResult("SELECT DokumentiGlaId FROM DokumentiGla WHERE BrojDok = 'VI-1'", Nothing, True).Rows(0)(0))
                Dim drugi As Integer = CInt(modSmartOffice.SelectResult("SELECT DokumentiGlaId FROM DokumentiGla WHERE BrojDok = 'VI-2'", Nothing, True).Rows(0)(0))
                Izvrsi("INSERT INTO DokumentiDet (DokumentiGlaId, Robaid, NazArtikla, JMJArtikla, Kolicina, FakCijena, NabCijena, Rabat) VALUES (" & prvi & ", 'R-1', 'Voda pak', 'pak', 2, 12, 12, 10)")
                Izvrsi("INSERT INTO DokumentiDet (DokumentiGlaId, Robaid, NazArtikla, JMJArtikla, Kolicina, FakCijena, NabCijena) VALUES (" & drugi & ", 'R-9', 'Nepoznato', 'kom', 1, 3, 3)")
                modSmartOffice.mVIIMPORT = New Dictionary(Of String, clsVanjskiInterface) From {{"JUPITER - UVOZ", New clsVanjskiInterface() With {.Baza = "proxy"}}}

                Dim f As New frmPristigliPodaciVI()
                Try
                    f.Show()
                    Dim glave As DataTable = CType(CType(GetType(frmPristigliPodaciVI).GetField("_grdPristigliVI", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), Infragistics.Win.UltraWinGrid.UltraGrid).DataSource, DataTable)
                    Dim r1 As DataRow = glave.Select("DokumentiGlaID = " & prvi)(0)
                    Assert.Equal(1, CInt(r1("potpun_dok")))
                    Assert.Equal(24D, CDec(r1("NBV_dok")))
                    Assert.Equal("Dobavljač VI", CStr(r1("partner")))
                    Assert.Equal(0, CInt(glave.Select("DokumentiGlaID = " & drugi)(0)("potpun_dok")))
                    Dim stavke As DataTable = modVI_Postavke.NapuniPristigleVI_stavke(prvi, 23)
                    Assert.Equal(12D, CDec(stavke.Rows(0)("kolicina")))
                    Assert.Equal(voda, CLng(stavke.Rows(0)("id_artikla")))

                    Dim tip As Type = GetType(frmPristigliPodaciVI)
                    Dim poruka As String = Nothing
                    Ishod.Prati(Sub() poruka = CStr(tip.GetMethod("KreirajVIDok", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, New Object() {prvi, "02", 23L, "U"})), 100)
                    Assert.Contains("KREIRAN", poruka)
                    Dim primka As DataTable = modSmartOffice.SelectResult("SELECT g.PartnerID, g.Racun, s.Kolicina, s.NC, s.IDArtikla, s.RabatIznos FROM PrimkeG g INNER JOIN PrimkeS s ON g.ID = s.IDGlave WHERE g.MT = 23", Nothing, True)
                    Assert.Equal(1, primka.Rows.Count)
                    Assert.Equal(partner, CLng(primka.Rows(0)("PartnerID")))
                    Assert.Equal("VI-1", CStr(primka.Rows(0)("Racun")))
                    Assert.Equal(12D, CDec(primka.Rows(0)("Kolicina")))
                    Assert.Equal(2D, CDec(primka.Rows(0)("NC")))
                    Assert.Equal(2.4D, CDec(primka.Rows(0)("RabatIznos")))

                    tip.GetMethod("OdbaciVIDok", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, New Object() {CLng(drugi), 23L})
                    Dim stanje As DataTable = modSmartOffice.SelectResult("SELECT BrojDok, Preuzeto FROM DokumentiGla ORDER BY BrojDok", Nothing, True)
                    Assert.Equal(1, CInt(stanje.Rows(0)("Preuzeto")))
                    Assert.Equal(-1, CInt(stanje.Rows(1)("Preuzeto")))
                    Assert.Equal(0, modVI_Postavke.NapuniPristigleVI_glave(0).Rows.Count)
                Finally
                    f.Close()
                    f.Dispose()
                    modSmartOffice.mVIIMPORT = stari
                End Try
            End Sub)
    End Sub

    ''' <summary>A document of an MT with no proxy entry of its own is not rejected through another MT's proxy.</summary>
    <Fact>
    Public Sub ArrivedDocumentIsNotRejectedThroughAnotherMTsProxy()
        Dim stari As Dictionary(Of String, clsVanjskiInterface) = modSmartOffice.mVIIMPORT
        NaPunojBazi(
            Sub()
                Izvrsi("INSERT INTO DokumentiGla (VrstaDok, BrojDok, DatumDok, OIB, TargetMT, Skladiste, Preuzeto) VALUES ('02', 'VI-3', '2026-05-06', '1', 23, 'U', 0)")
                Dim id As Long = CLng(modSmartOffice.SelectResult("SELECT DokumentiGlaId FROM DokumentiGla WHERE BrojDok = 'VI-3'", Nothing, True).Rows(0)(0))
                modSmartOffice.mVIIMPORT = New Dictionary(Of String, clsVanjskiInterface) From {{"SmartProxy;MT24", New clsVanjskiInterface() With {.Baza = "proxy24"}}}
                Try
                    Using f As New frmPristigliPodaciVI()
                        GetType(frmPristigliPodaciVI).GetMethod("OdbaciVIDok", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, New Object() {id, 23L})
                    End Using
                    Assert.Equal(0, CInt(modSmartOffice.SelectResult("SELECT Preuzeto FROM DokumentiGla WHERE BrojDok = 'VI-3'", Nothing, True).Rows(0)(0)))
                Finally
                    modSmartOffice.mVIIMPORT = stari
                    Izvrsi("DELETE FROM DokumentiGla WHERE BrojDok = 'VI-3'")
                End Try
            End Sub)
    End Sub

    ''' <summary>Arrived documents: when their stored procedure fails the screen says so instead of failing to open.</summary>
    <Fact>
    Public Sub ArrivedDocumentsScreenSaysSoWhenTheListFails()
        NaPunojBazi(
            Sub()
                modSmartOffice.myConnection = New SqlConnection()
                Dim f As New frmPristigliPodaciVI()
                Dim ishod As Ishod = Ishod.Prati(Sub() f.Show(), 100)
                f.Dispose()
                ishod.Zatvori()
                Assert.True(ishod.Greske.Count = 0 AndAlso Application.OpenForms.OfType(Of frmPoruka)().Any(Function(p) p.lblPoruka.Text.Contains("UČITAVANJU")), ishod.ToString())
            End Sub)
    End Sub

    ''' <summary>With no MT to ask for, the outside system's heads are none and the check says so instead of failing.</summary>
    <Fact>
    Public Sub VIProxyHeadsOfNoMTAreNone()
        NaPunojBazi(
            Sub()
                modSmartOffice.OvaBaza.MTOveBaze = Nothing
                SaveSetting("Bratenex", "OM", "DefMT", "")
                Assert.False(modVI_Postavke.VI_Dohvati_proxy_H(Nothing))
            End Sub)
    End Sub

    ''' <summary>
    ''' The loyalty card goes to the loyalty server as XML of its row, and the invoicing of VI sales
    ''' reads per day what the partner sold of the supplier's articles, mapped to the supplier's
    ''' article or -1 where the mapping is missing.
    ''' </summary>
    <Fact>
    Public Sub LoyaltyCardXmlAndSalesOfTheSuppliersArticles()
        NaPunojBazi(
            Sub()
                Izvrsi("INSERT INTO LoyalityCard (Kartica, NazivKorisnika, OIBKorisnika, Aktivan, VrijediDo) VALUES ('K-77', 'Ana & Co', '33333333333', 1, '2027-01-31')")
                Dim pars(1) As SqlParameter
                pars(0) = New SqlParameter("@LoyKartica", SqlDbType.NVarChar, 100) With {.Value = "K-77"}
                pars(1) = New SqlParameter("@LoyCardXML", SqlDbType.NVarChar, -1) With {.Direction = ParameterDirection.Output}
                modSmartOffice.SelectFromSP("SmartSRV_LoyCard", pars, Nothing)
                Dim xml As XElement = XElement.Parse(CStr(pars(1).Value))
                Assert.Equal("Ana & Co", xml.Element("NazivKorisnika").Value)
                Assert.Equal("2027-01-31", xml.Element("VrijediDo").Value)

                Izvrsi("INSERT INTO Adresar (NazivTvrtke, PB, Dobavljac) VALUES ('Mi d.o.o.', '44444444444', 1)")
                Dim mi As Long = CLng(modSmartOffice.SelectResult("SELECT ID FROM Adresar WHERE PB = '44444444444'", Nothing, True).Rows(0)("ID"))
                Dim mapiran As Long = Artikl("FV-1", 0, 0)
                Dim nemapiran As Long = Artikl("FV-2", 0, 0)
                Dim tudji As Long = Artikl("FV-3", 0, 0)
                Izvrsi("INSERT INTO Artikli_DobavljaciMAP (idartikla, iddobavljac, id_artikladob, naziv_artikladob, udio_jmj, jmj_artikla_dob) VALUES (" & mapiran & ", " & mi & ", '501', 'x', 1, 'kom')")
                Izvrsi("INSERT INTO Artikli_Dobavljaci (IDArtikla, IDDobavljaca) VALUES (" & nemapiran & ", " & mi & ")")
                Racun(24, "2026-06-01 09:00:00", mapiran, 2, 5, 1)
                Racun(24, "2026-06-01 19:00:00", mapiran, 3, 5, 1)
                Racun(24, "2026-06-01 19:30:00", nemapiran, 1, 5, 1)
                Racun(24, "2026-06-01 20:00:00", tudji, 7, 5, 1)
                Dim p(2) As SqlParameter
                p(0) = New SqlParameter("@oib", SqlDbType.NVarChar) With {.Value = "44444444444"}
                p(1) = New SqlParameter("@datum_od", SqlDbType.DateTime) With {.Value = "2026-06-01 00:00:00"}
                p(2) = New SqlParameter("@datum_do", SqlDbType.DateTime) With {.Value = "2026-06-01 23:59:59"}
                Dim prodaja As DataTable = modSmartOffice.SelectFromSP("DajProdajuMojih", p, modSmartOffice.myConnection)
                Assert.Equal(2, prodaja.Rows.Count)
                Dim r As DataRow = prodaja.Select("IDArtikla = 501")(0)
                Assert.Equal(5D, CDec(r("Kolicina")))
                Assert.Equal("2026-06-01", Format(r("Datum"), "yyyy-MM-dd"))
                Assert.Equal("FV-2", CStr(prodaja.Select("IDArtikla = -1")(0)("naziv")))
            End Sub)
    End Sub

    ''' <summary>
    ''' Uvoz studentske prehrane: with nothing to import it says so; two meals of one day at a
    ''' register make one receipt with both items and the student's and the subsidy's payments, and
    ''' the records are marked imported.
    ''' </summary>
    <Fact>
    Public Sub StudentMealsAreImportedAsOneReceiptPerRegisterAndDay()
        NaPunojBazi(
            Sub()
                Dim glavni As New frmGlavniForm()
                Dim uvoz As MethodInfo = GetType(frmGlavniForm).GetMethod("bb_uvoz_studentske_prehrane_ItemClick", BindingFlags.NonPublic Or BindingFlags.Instance)
                Try
                    Dim prazno As Ishod = Ishod.Prati(Sub() uvoz.Invoke(glavni, New Object() {Nothing, Nothing}), 100, DialogResult.Yes)
                    Assert.True(prazno.Poruke.Any(Function(m) m.Contains("Nema podataka")), prazno.ToString())

                    Izvrsi("INSERT INTO MT (MT, NazivMT, Aktivan, IDMTVanjski) VALUES (25, 'Menza', 1, 9001)")
                    Dim juha As Long = Artikl("SC-JUHA", 0, 1)
                    Dim kruh As Long = Artikl("SC-KRUH", 0, 1)
                    Izvrsi("UPDATE Artikli SET IDArtiklaVanjski = 11 WHERE ID = " & juha)
                    Izvrsi("UPDATE Artikli SET IDArtiklaVanjski = 12 WHERE ID = " & kruh)
                    Izvrsi("INSERT INTO SC_Racuni (matBrUstanove, brRacunala, datumDnevnika, vrijeme, brArtikla, nazivArtikla, kolicina, cijena, iznos, iznosSubvencije) VALUES (9001, 3, '2026-07-01', '2026-07-01 12:10:00', 11, 'Juha', 2, 1.5, 3, 2)")
                    Izvrsi("INSERT INTO SC_Racuni (matBrUstanove, brRacunala, datumDnevnika, vrijeme, brArtikla, nazivArtikla, kolicina, cijena, iznos, iznosSubvencije) VALUES (9001, 3, '2026-07-01', '2026-07-01 12:20:00', 12, 'Kruh', 1, 0.5, 0.5, 0.25)")
                    Dim uvezeno As Ishod = Ishod.Prati(Sub() uvoz.Invoke(glavni, New Object() {Nothing, Nothing}), 100, DialogResult.Yes)
                    Assert.True(uvezeno.Poruke.Any(Function(m) m.Contains("učitani")), uvezeno.ToString())

                    Dim racuni As DataTable = modSmartOffice.SelectResult("SELECT ID, Kasa FROM MPRGlava WHERE MT = 25", Nothing, True)
                    Assert.Equal(1, racuni.Rows.Count)
                    Assert.Equal(3, CInt(racuni.Rows(0)("Kasa")))
                    Dim id As Long = CLng(racuni.Rows(0)("ID"))
                    Assert.Equal(3.5D, CDec(modSmartOffice.SelectResult("SELECT SUM(Iznos) AS s FROM MPRStavke WHERE ID = " & id, Nothing, True).Rows(0)("s")))
                    Dim placanja As DataTable = modSmartOffice.SelectResult("SELECT IDPlacanja, Iznos FROM MPRPlacanja WHERE ID = " & id & " ORDER BY IDPlacanja", Nothing, True)
                    Assert.Equal(1.25D, CDec(placanja.Rows(0)("Iznos")))
                    Assert.Equal(2.25D, CDec(placanja.Rows(1)("Iznos")))
                    Assert.Equal(0, CInt(modSmartOffice.SelectResult("SELECT COUNT(*) AS n FROM SC_Racuni WHERE imported = 0", Nothing, True).Rows(0)("n")))
                Finally
                    glavni.Dispose()
                End Try
            End Sub)
    End Sub

    ''' <summary>
    ''' The SmartComm status update marks the closed documents of the MT and period to be sent
    ''' again; an open one, or one of another day, keeps its status.
    ''' </summary>
    <Fact>
    Public Sub SmartCommStatusMarksTheClosedDocumentsOfThePeriod()
        NaPunojBazi(
            Sub()
                Izvrsi("INSERT INTO PrimkeG (MT, Godina, BrojPrimke, Datum, Zakljuceno, SmartCommStatus) VALUES (26, 2026, 1, '2026-08-03 10:00:00', 1, 2)")
                Izvrsi("INSERT INTO PrimkeG (MT, Godina, BrojPrimke, Datum, Zakljuceno, SmartCommStatus) VALUES (26, 2026, 2, '2026-08-03 11:00:00', 0, 2)")
                Izvrsi("INSERT INTO PrimkeG (MT, Godina, BrojPrimke, Datum, Zakljuceno, SmartCommStatus) VALUES (26, 2026, 3, '2026-08-04 10:00:00', 1, 2)")
                modSmartOffice.AzurirajSmartCommStatus(26, New Date(2026, 8, 3), New Date(2026, 8, 3))
                Dim dt As DataTable = modSmartOffice.SelectResult("SELECT BrojPrimke, SmartCommStatus FROM PrimkeG WHERE MT = 26 ORDER BY BrojPrimke", Nothing, True)
                Assert.Equal(1, CInt(dt.Rows(0)("SmartCommStatus")))
                Assert.Equal(2, CInt(dt.Rows(1)("SmartCommStatus")))
                Assert.Equal(2, CInt(dt.Rows(2)("SmartCommStatus")))
            End Sub)
    End Sub

    ''' <summary>
    ''' The cost of a product from its normative (NCPLU_Sas, DajNCArtikla), which Sastavnica writes as
    ''' one line per ingredient: each row carries the ingredient's own name, VAT and packaging.
    ''' </summary>
    <Fact>
    Public Sub CostFromTheNormativeCarriesEachIngredientsNameAndVat()
        NaPunojBazi(Sub()
                        Dim koktel As Long = Artikl("KOKTEL7", 3, 0)
                        Dim sok As Long = Artikl("SOK7", 2, 0)
                        Izvrsi("UPDATE Artikli SET Porez = 2, Ambalaza = 0.5 WHERE ID = " & sok)
                        Izvrsi("INSERT INTO NormG (idartikla, MT, vrsta, aktivan) VALUES (" & koktel & ", 7, 'U', 1)")
                        Izvrsi("INSERT INTO NormS (idNorm, idsastojka, NormativNeto, NormativBruto) SELECT MAX(idNorm), " & sok & ", 0.2, 0.25 FROM NormG")
                        Dim dt As DataTable = modSmartOffice.NCPLU_Sas(7, New Date(2026, 3, 31), koktel)
                        Assert.Equal(1, dt.Rows.Count)
                        Assert.Equal(sok, CLng(dt.Rows(0)("idsastojka")))
                        Assert.Equal("SOK7", dt.Rows(0)("NazivSas"))
                        Assert.Equal(2, CInt(dt.Rows(0)("PDVID")))
                        Assert.Equal(0.5D, CDec(dt.Rows(0)("Ambalaza")))
                        Assert.Equal(0.25D, CDec(dt.Rows(0)("normativ_bto")))
                    End Sub)
    End Sub

    ''' <summary>Spajanje artikala with the same product in both boxes keeps that product and its price.</summary>
    <Fact>
    Public Sub MergingAProductWithItselfKeepsIt()
        NaPunojBazi(
            Sub()
                Dim id As Long = Artikl("SPOJ-ISTI", 0, 0)
                Izvrsi("INSERT INTO Cjenik (MT, IDArtikla, Kasa, MPC1) VALUES (31, " & id & ", 1, 10)")
                Dim f As New frm_spajanje_artikala()
                Try
                    f.Show()
                    f.txt_idOK.Text = CStr(id)
                    f.txt_idNOK.Text = CStr(id)
                    f.btnNormativ.Tag = "31"
                    Ishod.Prati(Sub() f.Button1.PerformClick(), 0, DialogResult.Yes)
                    Assert.Equal(1, modSmartOffice.SelectResult("SELECT ID FROM Artikli WHERE ID = " & id, Nothing, True).Rows.Count)
                    Assert.Equal(1, modSmartOffice.SelectResult("SELECT MPC1 FROM Cjenik WHERE MT = 31 AND IDArtikla = " & id, Nothing, True).Rows.Count)
                Finally
                    f.Close()
                    f.Dispose()
                End Try
            End Sub)
    End Sub

    ''' <summary>
    ''' Merging a product that has no template recipe and no price at the MT keeps the kept product's
    ''' recipe and price there; the merged product is gone.
    ''' </summary>
    <Fact>
    Public Sub MergingAProductWithoutRecipeOrPriceKeepsThoseOfTheKeptOne()
        NaPunojBazi(
            Sub()
                Dim ok As Long = Artikl("SPOJ-OK", 3, 0)
                Dim nok As Long = Artikl("SPOJ-NOK", 3, 0)
                Dim sok As Long = Artikl("SPOJ-SOK", 2, 0)
                Izvrsi("INSERT INTO NormG (idartikla, MT, vrsta, aktivan) VALUES (" & ok & ", 32, 'U', 1)")
                Izvrsi("INSERT INTO NormS (idNorm, idsastojka, NormativNeto, NormativBruto) SELECT MAX(idNorm), " & sok & ", 0.2, 0.25 FROM NormG")
                Izvrsi("INSERT INTO Cjenik (MT, IDArtikla, Kasa, MPC1) VALUES (32, " & ok & ", 1, 10)")
                Dim f As New frm_spajanje_artikala()
                Try
                    f.Show()
                    f.txt_idOK.Text = CStr(ok)
                    f.txt_idNOK.Text = CStr(nok)
                    f.btnNormativ.Tag = "32"
                    Ishod.Prati(Sub() f.Button1.PerformClick(), 0, DialogResult.Yes)
                    Assert.Equal(0, modSmartOffice.SelectResult("SELECT ID FROM Artikli WHERE ID = " & nok, Nothing, True).Rows.Count)
                    Assert.Equal(1, modSmartOffice.SelectResult("SELECT s.idsastojka FROM NormG g INNER JOIN NormS s ON g.idNorm = s.idNorm WHERE g.MT = 32 AND g.idartikla = " & ok, Nothing, True).Rows.Count)
                    Assert.Equal(10D, CDec(modSmartOffice.SelectResult("SELECT MPC1 FROM Cjenik WHERE MT = 32 AND IDArtikla = " & ok, Nothing, True).Rows(0)("MPC1")))
                Finally
                    f.Close()
                    f.Dispose()
                End Try
            End Sub)
    End Sub

    ''' <summary>Pregled prometa po šankovima of an MT without registers shows nothing and raises no error.</summary>
    <Fact>
    Public Sub PrometPoSankovimaOfAnMTWithoutRegistersRaisesNoError()
        NaPunojBazi(
            Sub()
                Izvrsi("INSERT INTO MT (MT, NazivMT, Aktivan) VALUES (33, 'MT 33', 1)")
                Dim f As New frm_pregled_po_sankovima()
                Try
                    f.Show()
                    f.cboMT.SelectedValue = 33L
                    f.rbZakljuceni.Checked = True
                    Assert.Null(f.cboKasa.SelectedValue)
                    f.btnPrikazi.PerformClick()
                Finally
                    f.Close()
                    f.Dispose()
                End Try
            End Sub)
    End Sub

    ''' <summary>The packaging picker closed with its close box returns Nothing, as its cancel button does.</summary>
    <Fact>
    Public Sub PackagingPickerClosedByItsCloseBoxIsACancel()
        NaPunojBazi(
            Sub()
                Dim f As New frm_odabir_ambalaze()
                Dim odabir As DataTable = New DataTable()
                Try
                    Ishod.Prati(Sub() odabir = f.odabir_ambalaze(1, 1, 34), 0, DialogResult.Cancel)
                    Assert.Null(odabir)
                Finally
                    f.Dispose()
                End Try
            End Sub)
    End Sub

End Class
