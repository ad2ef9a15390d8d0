' Lists incoming or outgoing invoices from UreIre for a date range, optionally narrowed to one
' partner and one cost centre and to all, open or closed invoices, with their totals, and manages
' each invoice's payments in Placanja. Prikaz builds and runs the list query, colours the rows
' through boje and sums the totals; clicking an invoice stores its key in mMTSel and the
' lblGodinaSel, lblBrojSel and lblVrstaDok labels, which PrikazPlacanja and the add, save and
' delete payment handlers all read. Each payment change is followed by summing that invoice's
' payments, writing the sum to UreIre.Placeno and reloading both grids. Any filter change calls
' BrisiPrikaz, which empties the grids and those labels, so Prikaz and an invoice click must come
' before payments can be edited again. btnIspis hands the listed table to a report.
Imports System.Data.SqlClient
Public Class frmPregledUraIra

    ''' <summary>The cost centre of the invoice clicked last, which its payments are keyed to.</summary>
    Private mMTSel As Long

    ''' <summary>
    ''' Fills the cost-centre list with active cost centres sorted by name, preselects the stored
    ''' default and sets the date range; setting these controls raises their change events, which
    ''' call BrisiPrikaz, so the form opens with empty grids until btnPrikaz is pressed.
    ''' </summary>
    Private Sub frmPregledUraIra_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Popunimo mjesta trošaka ..
        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT where Aktivan = 1 order by NazivMT", Nothing, True)
        ' With MT as the value member, cboMT.SelectedValue is the cost-centre key that Prikaz
        ' filters on and that the partner search receives.
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The default is read through GetSetting with "0" when nothing is stored; Val turns a
        ' non-numeric stored text into 0 as well.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        ' The default range runs from the first of January of the current year to now.
        dtpOd.Value = DateSerial(Year(Date.Now), 1, 1)
        dtpDo.Value = Date.Now
    End Sub

    ''' <summary>
    ''' Empties the invoice and payment grids and resets every field that holds the selected invoice
    ''' or payment, so no payment action can address an invoice from an earlier listing.
    ''' </summary>
    Private Sub BrisiPrikaz()
        Dim dt As DataTable

        ' The queries ask for Partner = -1 and MT = -1, so the grids receive their columns but, as
        ' long as no row carries -1, no rows; any exception is swallowed, which leaves the
        ' controls after the failing step uncleared.
        Try
            ''''''' Ponovno punjenje FORMA
            ' Prvo URE / IRE
            dt = SelectResult(" SELECT UreIre.Godina, UreIre.Broj, Adresar.NazivTvrtke, UreIre.Datum, UreIre.Dospijece, UreIre.Iznos, UreIre.Placeno, UreIre.Iznos-UreIre.Placeno as Otvoreno, UreIre.ZiroRn, UreIre.PNB1, UreIre.PNB2, UreIre.BrRacuna, UreIre.Opis, UreIre.DatumKnjizenja, UreIre.IDVanjski, UreIre.VrstaDokumenta as VrstaDok,0 as DatumZakljRacuna " & _
                                " FROM UreIre INNER JOIN Adresar ON UreIre.Partner = Adresar.ID " & _
                                " WHERE UreIre.Ura = 0 and Partner=-1", Nothing, True)
            dgvFrmMain.DataSource = dt
            dgvFrmMain.ClearSelection()

            ' Prazni Placanja ..
            dt = SelectResult("SELECT MT, Godina, Broj, Ura, Datum, Iznos, Napomena, RB FROM Placanja WHERE MT = -1", Nothing, True)
            dgvPlacanja.DataSource = dt
            dgvPlacanja.ClearSelection()

            ' Ocisti Ostalo ..
            txtNapomenaPlacanja.Clear()
            txtNapomenaUraIra.Clear()
            btnIznos.Text = "" ' Iznos
            btnZiro.Text = "" ' Ziro
            btnPNB1.Text = "" ' PNB1
            btnPNB2.Text = "" ' PNB2
            lblGodinaSel.Text = ""
            lblBrojSel.Text = ""
            ' The document-type label is reset to "0" rather than to empty text, unlike the year
            ' and number labels above it.
            lblVrstaDok.Text = "0"
            nudRBPlacanja.Value = 0
            dtpDatumPlacanja.Value = Date.Now
            nudIznosPlacanja.Value = 0
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs one of three invoice queries chosen by the status radio buttons, binds the result, sums
    ''' the totals, labels the document type and colours the rows.
    ''' </summary>
    Sub Prikaz()
        Dim query As String, PitajPartnera As String, PitajDatume As String
        Dim dt As DataTable
        Dim NizlUlaz As Boolean
        Dim ukupIznos As Decimal = 0, ukupplaceno As Decimal = 0, ukupOtvoreno As Decimal = 0
        Dim Br As Integer
        Dim PrikazujJoina As String
        Dim PrikazujPredRacune As String

        ' An empty condition string means no filter: partner 0 lists all partners and cost centre
        ' 0 lists all cost centres.
        PitajPartnera = ""
        PrikazujJoina = ""
        PrikazujPredRacune = ""
        If nudIDPartner.Value <> 0 Then
            PitajPartnera = " AND UreIre.Partner = " & nudIDPartner.Value
        End If

        ' The cost-centre filter is added twice, once on the invoices and once on the payments
        ' inside the derived table that finds the last payment date.
        If cboMT.SelectedValue <> 0 Then
            PrikazujJoina = " AND UreIre.MT = " & cboMT.SelectedValue
            PrikazujPredRacune = " AND Placanja.MT = " & cboMT.SelectedValue
        End If

        ' The report print menu item is shown only while outgoing invoices are selected.
        If rbIzlazni.Checked = True Then
            NizlUlaz = False
            tsIspisRacuna.Visible = True

        Else
            NizlUlaz = True
            tsIspisRacuna.Visible = False

        End If

        PitajDatume = ""

        query = ""
        ' SVA PLACANJA
        If rbSviRacuni.Checked = True Then

            ' Derived table x takes, per year, document type and number, the latest payment date
            ' among payments of the same direction (and of the cost centre when one is chosen);
            ' the right join keeps invoices without payments, whose x columns are NULL.
            ' DatumZakljRacuna is 0 while Iznos minus Placeno is not zero and otherwise that last
            ' payment date. The upper date bound carries 23:59:59 so invoices timed later on the
            ' To day still fall in range.
            query = " SELECT UreIre.Godina, UreIre.Broj, Adresar.NazivTvrtke, UreIre.Datum, " & _
            "UreIre.Dospijece, UreIre.Iznos, UreIre.Placeno, UreIre.Iznos-UreIre.Placeno as Otvoreno, " & _
            "UreIre.ZiroRn, UreIre.PNB1, UreIre.PNB2, UreIre.BrRacuna, UreIre.Opis, " & _
            " UreIre.DatumKnjizenja, UreIre.IDVanjski, UreIre.VrstaDokumenta as VrstaDok, UreIre.MT, " & _
            "case when UreIre.Iznos-UreIre.Placeno <> 0 then 0 else x.DatumPlacanja end as DatumZakljRacuna " & _
                  "from (Select placanja.Broj,MAX(placanja.Datum) as DatumPlacanja,placanja.VrstaDokumenta,placanja.Godina " & _
                  "from Placanja where placanja.Ura=" & IIf(rbUlazni.Checked = True, 1, 0) & PrikazujPredRacune & " group by placanja.Broj,placanja.VrstaDokumenta,placanja.Godina)x" & _
                  " right join UreIre on UreIre.Broj=x.Broj and UreIre.VrstaDokumenta=x.VrstaDokumenta and UreIre.Godina=x.Godina" & _
                  " INNER JOIN Adresar ON UreIre.Partner = Adresar.ID" & _
            " WHERE UreIre.Ura = " & IIf(rbUlazni.Checked = True, 1, 0) & PitajPartnera & PrikazujJoina & " AND UreIre.Datum >= '" & Format(dtpOd.Value, "yyyy-MM-dd") & "' AND UreIre.Datum <= '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
            " ORDER BY UreIre.Godina,UreIre.VrstaDokumenta, UreIre.Broj"
        Else
            ' With neither all nor open checked, the closed-invoice query is used, so the third
            ' status button needs no test of its own.
            If rbOtvRacuni.Checked = True Then

                ' Open invoices are those whose stored Placeno differs from Iznos, which includes
                ' overpaid ones; the closed query below keeps those where the two are equal.
                query = " SELECT UreIre.Godina, UreIre.Broj, Adresar.NazivTvrtke, UreIre.Datum, " & _
                "UreIre.Dospijece, UreIre.Iznos, UreIre.Placeno, UreIre.Iznos-UreIre.Placeno as Otvoreno, " & _
                "UreIre.ZiroRn, UreIre.PNB1, UreIre.PNB2, UreIre.BrRacuna, UreIre.Opis, " & _
                " UreIre.DatumKnjizenja, UreIre.IDVanjski, UreIre.VrstaDokumenta as VrstaDok, UreIre.MT, " & _
                "case when UreIre.Iznos-UreIre.Placeno <> 0 then 0 else x.DatumPlacanja end as DatumZakljRacuna " & _
                  "from (Select placanja.Broj,MAX(placanja.Datum) as DatumPlacanja,placanja.VrstaDokumenta,placanja.Godina " & _
                  "from Placanja where placanja.Ura=" & IIf(rbUlazni.Checked = True, 1, 0) & PrikazujPredRacune & " group by placanja.Broj,placanja.VrstaDokumenta,placanja.Godina)x" & _
                  " right join UreIre on UreIre.Broj=x.Broj and UreIre.VrstaDokumenta=x.VrstaDokumenta and UreIre.Godina=x.Godina" & _
                  " INNER JOIN Adresar ON UreIre.Partner = Adresar.ID" & _
                " WHERE UreIre.Ura = " & IIf(rbUlazni.Checked = True, 1, 0) & PitajPartnera & PrikazujJoina & " AND UreIre.Datum >= '" & Format(dtpOd.Value, "yyyy-MM-dd") & "' AND UreIre.Datum <= '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                " AND UreIre.Placeno <> Ureire.Iznos " & _
                 " ORDER BY UreIre.Godina,UreIre.VrstaDokumenta, UreIre.Broj"
            Else
                ' ZATVORENI 
                query = " SELECT UreIre.Godina, UreIre.Broj, Adresar.NazivTvrtke, UreIre.Datum, " & _
                "UreIre.Dospijece, UreIre.Iznos, UreIre.Placeno, UreIre.Iznos-UreIre.Placeno as Otvoreno, " & _
                "UreIre.ZiroRn, UreIre.PNB1, UreIre.PNB2, UreIre.BrRacuna, UreIre.Opis, " & _
                " UreIre.DatumKnjizenja, UreIre.IDVanjski, UreIre.VrstaDokumenta as VrstaDok, UreIre.MT, " & _
                "case when UreIre.Iznos-UreIre.Placeno <> 0 then 0 else x.DatumPlacanja end as DatumZakljRacuna " & _
                  "from (Select placanja.Broj,MAX(placanja.Datum) as DatumPlacanja,placanja.VrstaDokumenta,placanja.Godina " & _
                  "from Placanja where placanja.Ura=" & IIf(rbUlazni.Checked = True, 1, 0) & PrikazujPredRacune & " group by placanja.Broj,placanja.VrstaDokumenta,placanja.Godina)x" & _
                  " right join UreIre on UreIre.Broj=x.Broj and UreIre.VrstaDokumenta=x.VrstaDokumenta and UreIre.Godina=x.Godina" & _
                  " INNER JOIN Adresar ON UreIre.Partner = Adresar.ID" & _
                " WHERE UreIre.Ura = " & IIf(rbUlazni.Checked = True, 1, 0) & PitajPartnera & PrikazujJoina & " AND UreIre.Datum >= '" & Format(dtpOd.Value, "yyyy-MM-dd") & "' AND UreIre.Datum <= '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                " AND UreIre.Placeno = Ureire.Iznos " & _
                " ORDER BY UreIre.Godina,UreIre.VrstaDokumenta, UreIre.Broj"


            End If
        End If


        ' MT stays in the result but is hidden, because dgvFrmMain_Click reads it to key the
        ' payments.
        dt = SelectResult(query, Nothing, True)
        dgvFrmMain.DataSource = dt
        dgvFrmMain.Columns("MT").Visible = False
        'Ispuni totale za req datume
        For Br = 0 To dgvFrmMain.Rows.Count - 1
            ' Totals are sums over the grid rows, e.g. rows with Iznos 100 and 50 and Placeno 100
            ' and 20 give 150 invoiced, 120 paid and 30 open. Dokument is not a column of the
            ' query; only document type 1 is labelled VP and type 4 V, and other types keep
            ' whatever the cell holds.
            ukupIznos = ukupIznos + dgvFrmMain.Rows(Br).Cells("Iznos").Value
            ukupplaceno = ukupplaceno + dgvFrmMain.Rows(Br).Cells("Placeno").Value
            ukupOtvoreno = ukupOtvoreno + dgvFrmMain.Rows(Br).Cells("Otvoreno").Value
            If dgvFrmMain.Rows(Br).Cells("VrstaDok").Value = 1 Then
                dgvFrmMain.Rows(Br).Cells("Dokument").Value = "VP"
            ElseIf dgvFrmMain.Rows(Br).Cells("VrstaDok").Value = 4 Then
                dgvFrmMain.Rows(Br).Cells("Dokument").Value = "V"
            End If
        Next
        ' A NumericUpDown rejects values outside its Minimum and Maximum with an exception, so the
        ' totals must fit the ranges set on these controls.
        nudUkRacuni.Value = ukupIznos
        nudUkPlaceno.Value = ukupplaceno
        nudUkOtvoreno.Value = ukupOtvoreno

        boje()
        ' Clearing the current cell leaves no row selected, so the user has to click an invoice
        ' before its payments appear.
        dgvFrmMain.CurrentCell = Nothing
    End Sub

    Private Sub btnPrikaz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikaz.Click
        Prikaz()
    End Sub

    Private Sub btnZatvori_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZatvori.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loads the payments of one invoice, identified by cost centre, year, number, direction and
    ''' document type, ordered by their sequence number RB. Callers after a payment change pass
    ''' label texts, which VB converts to these parameters, so the labels must hold numbers.
    ''' </summary>
    Private Sub PrikazPlacanja(ByVal MT As Integer, ByVal Godina As Integer, ByVal Broj As Long, ByVal Ura As Boolean, ByVal VrstaDokumenta As Integer)
        Dim dt As DataTable
        Dim query As String

        query = "SELECT MT, Godina, Broj, Ura, Datum, Iznos, Napomena, RB FROM Placanja" & _
        " WHERE MT = " & _
        MT & " AND Godina = " & Godina & " AND Broj = " & Broj & " AND Ura = " & IIf(Ura = True, 1, 0) & " and VrstaDokumenta=" & VrstaDokumenta & " ORDER BY RB"

        dt = SelectResult(query, Nothing, True)
        dgvPlacanja.DataSource = dt
    End Sub

    ''' <summary>
    ''' Makes the clicked invoice the selected one: it loads its payments, fills the copy buttons
    ''' and note, and resets the payment editor so that a following add starts from a clean amount.
    ''' </summary>
    Private Sub dgvFrmMain_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvFrmMain.Click
        Dim izabraoSam As Boolean
        Dim br As Integer

        If dgvFrmMain.RowCount = 0 Then Exit Sub
        izabraoSam = False
        ' Clicking empty grid space raises Click without selecting a row; the scan stops the
        ' handler in that case before SelectedRows(0) is read.
        For br = 0 To dgvFrmMain.RowCount - 1

            If dgvFrmMain.Rows(br).Selected = True Then
                izabraoSam = True
                Exit For
            End If
        Next
        If izabraoSam = False Then Exit Sub

        ' The payments shown, added, changed and deleted are those of the clicked invoice under
        ' its own cost centre, whichever cost centre cboMT shows.
        mMTSel = dgvFrmMain.SelectedRows(0).Cells("MT").Value
        ' Document type goes through ToString before CInt so the cell's object value converts to
        ' the Integer parameter.
        PrikazPlacanja(mMTSel, CInt(dgvFrmMain.SelectedRows(0).Cells("Godina").Value), dgvFrmMain.SelectedRows(0).Cells("Broj").Value, rbUlazni.Checked, CInt(dgvFrmMain.SelectedRows(0).Cells("VrstaDok").Value.ToString()))

        ' The button captions hold the values that the clipboard handlers copy.
        btnIznos.Text = dgvFrmMain.SelectedRows(0).Cells("Iznos").Value.ToString
        btnZiro.Text = dgvFrmMain.SelectedRows(0).Cells("ZiroRn").Value.ToString
        btnPNB1.Text = dgvFrmMain.SelectedRows(0).Cells("PNB1").Value.ToString
        btnPNB2.Text = dgvFrmMain.SelectedRows(0).Cells("PNB2").Value.ToString

        txtNapomenaUraIra.Text = dgvFrmMain.SelectedRows(0).Cells("Opis").Value.ToString
        lblGodinaSel.Text = dgvFrmMain.SelectedRows(0).Cells("Godina").Value.ToString
        lblBrojSel.Text = dgvFrmMain.SelectedRows(0).Cells("Broj").Value.ToString
        lblVrstaDok.Text = dgvFrmMain.SelectedRows(0).Cells("VrstaDok").Value.ToString
        ' Save and delete stay disabled until a payment row is clicked; while save is disabled,
        ' focusing the amount field proposes the unpaid rest.
        nudIznosPlacanja.Value = 0
        txtNapomenaPlacanja.Clear()
        btnSpremiPlacanje.Enabled = False
        btnBrisiPlacanje.Enabled = False

    End Sub

    ''' <summary>
    ''' Loads the clicked payment into the editor; its RB is what save and delete use to pick the
    ''' Placanja row, together with the stored invoice key.
    ''' </summary>
    Private Sub dgvPlacanja_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvPlacanja.Click
        If dgvPlacanja.RowCount = 0 OrElse dgvPlacanja.SelectedRows.Count = 0 Then Exit Sub

        nudRBPlacanja.Value = dgvPlacanja.SelectedRows(0).Cells("Placanje_RB").Value
        dtpDatumPlacanja.Value = dgvPlacanja.SelectedRows(0).Cells("Placanje_Datum").Value
        nudIznosPlacanja.Value = dgvPlacanja.SelectedRows(0).Cells("Placanje_Iznos").Value
        txtNapomenaPlacanja.Text = dgvPlacanja.SelectedRows(0).Cells("Placanje_Napomena").Value.ToString

        ' Enabling save also stops nudIznosPlacanja_GotFocus from overwriting the loaded amount
        ' with the unpaid rest.
        btnSpremiPlacanje.Enabled = True
        btnBrisiPlacanje.Enabled = True
    End Sub

    ''' <summary>
    ''' The clipboard is cleared first so an empty caption leaves an empty clipboard rather than an
    ''' older value; Clipboard.SetText throws on an empty string, hence the early exit.
    ''' </summary>
    Private Sub btnZiro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZiro.Click
        Clipboard.Clear()
        If btnZiro.Text = "" Then Exit Sub

        Clipboard.SetText(btnZiro.Text)
    End Sub

    Private Sub btnPNB2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPNB2.Click
        Clipboard.Clear()
        If btnPNB2.Text = "" Then Exit Sub
        Clipboard.SetText(btnPNB2.Text)
    End Sub

    Private Sub btnPNB1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPNB1.Click
        Clipboard.Clear()
        If btnPNB1.Text = "" Then Exit Sub
        Clipboard.SetText(btnPNB1.Text)
    End Sub

    Private Sub btnIznos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIznos.Click
        Clipboard.Clear()
        If btnIznos.Text = "" Then Exit Sub
        Clipboard.SetText(btnIznos.Text)
    End Sub

    ''' <summary>
    ''' Adds a payment to the selected invoice: it picks the next RB, inserts the row, recomputes
    ''' the invoice's paid amount and reloads both grids; errors are shown in a message box.
    ''' </summary>
    Private Sub btnNovoPlacanje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovoPlacanje.Click
        Try
            Dim query As String
            Dim dt As DataTable = Nothing
            Dim command As New SqlCommand("", myConnection)

            ' The key comes from mMTSel and the labels, so before any invoice is clicked, or after
            ' BrisiPrikaz has emptied the labels, the SQL text is incomplete and the resulting
            ' error goes to the message box.
            query = "SELECT * FROM Placanja WHERE MT = " & mMTSel & " AND Godina = " & _
            lblGodinaSel.Text & " AND " & "Broj = " & lblBrojSel.Text & " AND Ura = " & IIf(rbUlazni.Checked = True, 1, 0) & " and VrstaDokumenta = " & lblVrstaDok.Text & " ORDER BY RB DESC"
            dt = SelectResult(query, Nothing, True)

            If dt.Rows.Count = 0 Then
                nudRBPlacanja.Value = 1
            Else
                ' The next RB is one above the highest existing one, read from the first row of
                ' the descending order: payments 1, 2 and 3 give 4, and no payments give 1.
                nudRBPlacanja.Value = dt.Rows(0)("RB") + 1
            End If

            ' Prvo dodaj placanje
            query = "INSERT INTO Placanja (MT, Godina, Broj, Ura, Datum, Iznos, Napomena, RB, VrstaDokumenta) VALUES (" & _
            mMTSel & "," & lblGodinaSel.Text & "," & lblBrojSel.Text & "," & IIf(rbUlazni.Checked = True, 1, 0) & _
            ",'" & Format(dtpDatumPlacanja.Value, "yyyy-MM-dd") & "'," & Replace(nudIznosPlacanja.Value, ",", ".") & _
            ",@Napomena," & nudRBPlacanja.Value & "," & lblVrstaDok.Text & ")"
            ' Decimal values are turned to text with the current culture, so the comma is replaced
            ' by a dot for SQL, e.g. 12,50 becomes 12.50; the note is passed as a parameter
            ' instead of being joined into the text.
            command.CommandText = query
            command.Parameters.AddWithValue("@Napomena", txtNapomenaPlacanja.Text)
            command.ExecuteNonQuery()

            ' sada pitaj jos jednom koliko je vec placeno .. godina broj ura 
            query = "SELECT SUM(Iznos) AS Placeno FROM Placanja" & _
            " WHERE MT = " & mMTSel & " AND Godina = " & lblGodinaSel.Text & " AND Broj = " & lblBrojSel.Text & " AND Ura = " & IIf(rbUlazni.Checked = True, 1, 0) & " and VrstaDokumenta=" & lblVrstaDok.Text

            ' SUM over no rows returns NULL, which is taken as 0.
            dt = SelectResult(query, Nothing, True)
            Dim iznos As Decimal
            iznos = IIf(IsDBNull(dt.Rows(0).Item("Placeno")), 0, dt.Rows(0).Item("Placeno"))
            ' sada formiraj query
            query = "UPDATE UreIre SET Placeno = " & Replace(iznos, ",", ".") & " WHERE MT = " & mMTSel & " AND " & _
            "Ura = " & IIf(rbUlazni.Checked = True, 1, 0) & " AND Godina = " & lblGodinaSel.Text & " AND Broj = " & lblBrojSel.Text & " and VrstaDokumenta=" & lblVrstaDok.Text

            ' Updateaj Placeno za Uru / Iru
            command.CommandText = query
            ' Placeno is rewritten as the full sum of the invoice's payments, not incremented,
            ' which keeps it equal to Placanja and is what the open and closed filters compare
            ' with Iznos.
            command.ExecuteNonQuery()

            ' Prikaži podatke ..
            Prikaz()
            ' Prikaz clears the grid selection but leaves mMTSel and the labels, so the same
            ' invoice's payments can be reloaded here.
            PrikazPlacanja(mMTSel, lblGodinaSel.Text, lblBrojSel.Text, rbUlazni.Checked, lblVrstaDok.Text)

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' When no payment is loaded for editing, proposes the unpaid rest as the new payment's amount:
    ''' invoice amount from the btnIznos caption minus the sum of its payments, e.g. 1000 minus 400
    ''' already paid gives 600.
    ''' </summary>
    Private Sub nudIznosPlacanja_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudIznosPlacanja.GotFocus
        If btnSpremiPlacanje.Enabled Then Exit Sub
        Try
            Dim iznos As Decimal = 0
            Dim dt As System.Data.DataTable
            Dim query As String = ""
            ' daj mi sumu placanja iz ura ure plus vrstadok
            query = "SELECT SUM(Iznos) AS Placeno FROM Placanja" & _
            " WHERE MT = " & mMTSel & " AND Godina = " & lblGodinaSel.Text & " AND Broj = " & lblBrojSel.Text & " AND Ura = " & IIf(rbUlazni.Checked = True, 1, 0) & " and VrstaDokumenta=" & lblVrstaDok.Text
            dt = SelectResult(query, Nothing, True)
            iznos = CDec(IIf(IsDBNull(dt.Rows(0).Item("Placeno")), 0, dt.Rows(0).Item("Placeno")))
            ' The caption is text and is converted with the current culture; an empty caption,
            ' before any invoice is clicked, throws and the exception is swallowed, leaving the
            ' amount unchanged.
            nudIznosPlacanja.Value = btnIznos.Text - Convert.ToDouble(iznos)
            ' Selecting the whole text lets the user type over the proposed amount.
            nudIznosPlacanja.Select(0, 18)
            iznos = 0
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' After confirmation, updates the loaded payment's date, amount and note, recomputes the
    ''' invoice's paid amount and reloads both grids; errors here are swallowed without a message.
    ''' </summary>
    Private Sub btnSpremiPlacanje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremiPlacanje.Click
        If DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(5214, "PROMJENA PODATAKA PLAĆANJA"), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then Exit Sub

        Try
            Dim query As String
            Dim dt As System.Data.DataTable
            Dim command As New SqlCommand("", myConnection)
            Dim iznos As Decimal

            query = "UPDATE Placanja SET " & _
            "Datum = '" & Format(dtpDatumPlacanja.Value, "yyyy-MM-dd") & "', " & _
            "Iznos = " & Replace(nudIznosPlacanja.Value, ",", ".") & ",Napomena = @Napomena" & _
            " WHERE MT = " & mMTSel & _
            " AND Godina = " & lblGodinaSel.Text & " AND Broj = " & lblBrojSel.Text & " AND RB = " & nudRBPlacanja.Value & " AND Ura = " & IIf(rbUlazni.Checked = True, 1, 0) & " and VrstaDokumenta=" & lblVrstaDok.Text

            command.CommandText = query
            command.Parameters.AddWithValue("@Napomena", txtNapomenaPlacanja.Text)
            ' The WHERE clause includes RB, so only the payment loaded by dgvPlacanja_Click is
            ' changed.
            command.ExecuteNonQuery()

            ' sada pitaj jos jednom koliko je vec placeno .. godina broj ura 
            query = "SELECT SUM(Iznos) AS Placeno FROM Placanja" & _
            " WHERE MT = " & mMTSel & " AND Godina = " & lblGodinaSel.Text & " AND Broj = " & lblBrojSel.Text & " AND Ura = " & IIf(rbUlazni.Checked = True, 1, 0) & " and VrstaDokumenta=" & lblVrstaDok.Text

            ' As in the other payment handlers, a NULL sum becomes 0 and the full sum is written
            ' to UreIre.Placeno.
            dt = SelectResult(query, Nothing, True)
            iznos = CDec(IIf(IsDBNull(dt.Rows(0).Item("Placeno")), 0, dt.Rows(0).Item("Placeno")))
            ' sada formiraj query
            query = "UPDATE UreIre SET Placeno = " & Replace(iznos, ",", ".") & " WHERE MT = " & mMTSel & " AND " & _
            "Ura = " & IIf(rbUlazni.Checked = True, 1, 0) & " AND Godina = " & lblGodinaSel.Text & " AND Broj = " & lblBrojSel.Text & " and VrstaDokumenta=" & lblVrstaDok.Text

            ' Updateaj Placeno za Uru / Iru
            command.CommandText = query
            command.ExecuteNonQuery()

            ' Prikaži podatke ..
            Dim godinaSel As String = lblGodinaSel.Text
            Dim brojSel As String = lblBrojSel.Text
            Dim vrstaSel As String = lblVrstaDok.Text
            ' BrisiPrikaz blanks the selection labels, so their texts are kept in the locals above
            ' and restored before PrikazPlacanja reads them.
            BrisiPrikaz()
            Prikaz()
            lblGodinaSel.Text = godinaSel
            lblBrojSel.Text = brojSel
            lblVrstaDok.Text = vrstaSel
            PrikazPlacanja(mMTSel, lblGodinaSel.Text, lblBrojSel.Text, rbUlazni.Checked, lblVrstaDok.Text)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' After confirmation, deletes the loaded payment by its RB, recomputes the invoice's paid
    ''' amount and reloads the grids; remaining RB values are not renumbered.
    ''' </summary>
    Private Sub btnBrisiPlacanje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisiPlacanje.Click
        Dim query As String
        Dim dt As System.Data.DataTable
        Dim command As New SqlCommand("", myConnection)
        Dim iznos As Decimal = 0

        If DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(5215, "BRISANJE PLAĆANJA"), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then Exit Sub

        Try
            ' Obriši placanje
            query = "DELETE FROM Placanja WHERE MT = " & mMTSel & _
            " AND Godina = " & lblGodinaSel.Text & " AND Broj = " & lblBrojSel.Text & " AND Ura = " & IIf(rbUlazni.Checked = True, 1, 0) & " AND RB = " & nudRBPlacanja.Value & " and VrstaDokumenta=" & lblVrstaDok.Text
            command.CommandText = query
            ' Because the next RB is the highest plus one, deleting payment 2 of 1, 2 and 3 makes
            ' the next one 4, while deleting payment 3 lets the next one reuse 3.
            command.ExecuteNonQuery()

            ' sada pitaj jos jednom koliko je vec placeno .. godina broj ura 
            query = "SELECT SUM(Iznos) AS Placeno FROM Placanja" & _
            " WHERE MT = " & mMTSel & " AND Godina = " & lblGodinaSel.Text & " AND Broj = " & lblBrojSel.Text & " AND Ura = " & IIf(rbUlazni.Checked = True, 1, 0) & " and VrstaDokumenta=" & lblVrstaDok.Text
            dt = SelectResult(query, Nothing, True)
            ' Deleting the last payment leaves SUM as NULL, which becomes 0, so the invoice is
            ' stored as unpaid.
            iznos = CDec(IIf(IsDBNull(dt.Rows(0).Item("Placeno")), 0, dt.Rows(0).Item("Placeno")))
            ' sada formiraj query
            query = "UPDATE UreIre SET Placeno = " & Replace(iznos, ",", ".") & " WHERE MT = " & mMTSel & " AND " & _
                   "Ura = " & IIf(rbUlazni.Checked = True, 1, 0) & " AND Godina = " & lblGodinaSel.Text & " AND Broj = " & lblBrojSel.Text & " and VrstaDokumenta=" & lblVrstaDok.Text

            ' Updateaj Placeno za Uru / Iru
            command.CommandText = query
            ' Errors are swallowed, so a failure after the delete can leave Placeno out of step
            ' with the remaining payments.
            command.ExecuteNonQuery()

            ' Prikaži podatke ..
            Prikaz()
            PrikazPlacanja(mMTSel, lblGodinaSel.Text, lblBrojSel.Text, rbUlazni.Checked, lblVrstaDok.Text)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Sorting by a column header reorders the rows, so the colours are applied again afterwards.
    ''' </summary>
    Private Sub dgvFrmMain_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvFrmMain.ColumnHeaderMouseClick
        boje()
    End Sub

    Private Sub dgvFrmMain_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvFrmMain.DoubleClick

        If dgvFrmMain.RowCount = 0 Then Exit Sub

        If rbUlazni.Checked = True Then
        End If

    End Sub

    Private Sub dgvFrmMain_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvFrmMain.MouseDown
    End Sub

    Private Sub dgvFrmMain_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvFrmMain.MouseMove
    End Sub

    ''' <summary>
    ''' Colours each row by state: LightCyan when nothing is open, LightPink when open and due no
    ''' later than tomorrow, LightYellow when open and due later. DateDiff counts days from the due
    ''' date to today: due in two days gives -2 (yellow), due tomorrow -1 (pink), five days overdue
    ''' 5 (pink).
    ''' </summary>
    Private Sub boje()
        Dim red As Integer
        If dgvFrmMain.RowCount = 0 Then Exit Sub

        For red = 0 To dgvFrmMain.RowCount - 1
            If dgvFrmMain.Rows(red).Cells("Otvoreno").Value = 0 Then
                dgvFrmMain.Rows(red).DefaultCellStyle.BackColor = Color.LightCyan
            Else
                If DateDiff(DateInterval.Day, CDate(dgvFrmMain.Rows(red).Cells("Dospijece").Value), Date.Now.Date) >= -1 Then
                    dgvFrmMain.Rows(red).DefaultCellStyle.BackColor = Color.LightPink
                Else
                    dgvFrmMain.Rows(red).DefaultCellStyle.BackColor = Color.LightYellow
                End If
            End If
        Next
    End Sub


    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
    End Sub


    ''' <summary>
    ''' Enter moves focus to the next control by sending a Tab key; the date pickers and status
    ''' buttons below do the same.
    ''' </summary>
    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub


    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus

    End Sub

    ''' <summary>
    ''' Selecting the text lets a typed partner ID replace the old one.
    ''' </summary>
    Private Sub nudIDPartner_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudIDPartner.GotFocus
        nudIDPartner.Select(0, 18)
    End Sub

    ''' <summary>
    ''' Enter on partner 0 opens the partner search for the chosen cost centre and takes its result;
    ''' focus moves on when a partner is set and otherwise stays in the field.
    ''' </summary>
    Private Sub nudIDPartner_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudIDPartner.KeyDown
        If e.KeyCode = Keys.Enter Then
            If nudIDPartner.Value = 0 Then
                nudIDPartner.Value = frmFindKupac.FindPartner(CLng(cboMT.SelectedValue), True, True, True, True)
            End If
            If nudIDPartner.Value <> 0 Then
                SendKeys.Send(vbTab)
            Else
                nudIDPartner.Focus()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Shows the partner's company name; an ID with no Adresar row leaves the label as it was, and
    ''' 0 or less shows the all-partners text.
    ''' </summary>
    Private Sub nudIDPartner_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudIDPartner.LostFocus
        Dim dt As DataTable

        If nudIDPartner.Value > 0 Then
            dt = SelectResult("Select NazivTvrtke from Adresar where ID=" & nudIDPartner.Value, Nothing, True)
            If dt.Rows.Count = 0 Then Exit Sub
            lblPartner.Text = dt.Rows(0)("NazivTvrtke")
        Else
            lblPartner.Text = MLString.ml_string(4976, "SVI PARTNERI")
        End If
    End Sub

    ''' <summary>
    ''' A partner change empties the listing and selection first, then shows the partner name the
    ''' same way as the LostFocus handler.
    ''' </summary>
    Private Sub nudIDPartner_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudIDPartner.ValueChanged
        Dim dt As DataTable

        BrisiPrikaz()

        If nudIDPartner.Value > 0 Then
            dt = SelectResult("Select NazivTvrtke from Adresar where ID=" & nudIDPartner.Value, Nothing, True)
            If dt.Rows.Count = 0 Then Exit Sub
            lblPartner.Text = dt.Rows(0)("NazivTvrtke")
        Else
            lblPartner.Text = MLString.ml_string(4976, "SVI PARTNERI")
        End If
    End Sub


    ''' <summary>
    ''' Changing the cost centre empties the listing, so totals and payments are not shown for rows
    ''' fetched under another filter.
    ''' </summary>
    Private Sub cboMT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
        BrisiPrikaz()

    End Sub


    Private Sub dtpOd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpOd.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' A new start date empties the listing until Prikaz is run again.
    ''' </summary>
    Private Sub dtpOd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpOd.ValueChanged
        BrisiPrikaz()

    End Sub

    Private Sub dtpDo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDo.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' A new end date empties the listing until Prikaz is run again.
    ''' </summary>
    Private Sub dtpDo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDo.ValueChanged
        BrisiPrikaz()

    End Sub

    Private Sub rbSviRacuni_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbSviRacuni.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub rbOtvRacuni_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbOtvRacuni.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub rbZatvRacuni_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbZatvRacuni.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub


    Private Sub tsIspisRacuna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsIspisRacuna.Click

    End Sub


    Private Sub dgvFrmMain_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvFrmMain.CellContentClick

    End Sub

    Private Sub nudIznosPlacanja_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudIznosPlacanja.ValueChanged

    End Sub

    Private x1 As Single
    Private y1 As Single
    ''' <summary>
    ''' Prints the listed invoices: the grid's DataTable becomes the report's data, and the
    ''' parameters carry translated captions, the user's company details, the chosen filters and the
    ''' totals from the screen.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        If dgvFrmMain.RowCount = 0 Then Exit Sub

        Try ' Provjeri da li postoji cr prozor .. ?
            ' Errors from this preparatory call are ignored so the report is still built.
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception
            ' ne radi nista .. 
        End Try

        Try
            Dim report As New rptUreIre

            ' The report receives the query's table; the VP and V labels written into the Dokument
            ' grid cells are not columns of that table.
            report.SetDataSource(dgvFrmMain.DataSource)

            frmCR.CrystalReportViewer1.ReportSource = report

            report.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
            report.SetParameterValue("mPartner", MLString.ml_string(95, "Partner:"))
            report.SetParameterValue("mPeriod", MLString.ml_string(417, "Period:"))
            report.SetParameterValue("mGodina", MLString.ml_string(705, "Godina"))
            report.SetParameterValue("mDokument", MLString.ml_string(1484, "Dokument"))
            report.SetParameterValue("mBroj", MLString.ml_string(443, "Broj"))
            report.SetParameterValue("mNazivTvrtke", MLString.ml_string(6714, "Partner - naziv tvrtke"))
            report.SetParameterValue("mDatum", MLString.ml_string(445, "Datum"))
            report.SetParameterValue("mDospijece", MLString.ml_string(2389, "Dospijeće"))
            report.SetParameterValue("mDatumZakljucenja", MLString.ml_string(2091, "Datum zaključenja"))
            report.SetParameterValue("mIznos", MLString.ml_string(633, "Iznos"))
            report.SetParameterValue("mPlaceno", MLString.ml_string(2390, "Plaćeno"))
            report.SetParameterValue("mOtvoreno", MLString.ml_string(2391, "Otvoreno"))
            report.SetParameterValue("mUkupnoRN", MLString.ml_string(2405, "Ukupno računi:"))
            report.SetParameterValue("mUkupnoPL", MLString.ml_string(2404, "Ukupno plaćeno:"))
            report.SetParameterValue("mOtvoreno2", MLString.ml_string(2403, "OTVORENO:"))
            report.SetParameterValue("NaslovDokumenta", MLString.ml_string(6715, "PREGLED URA / IRA"))
            report.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            report.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            report.SetParameterValue("Tel", mTelefon)
            report.SetParameterValue("Fax", mFax)
            report.SetParameterValue("Ziro", mZiro)
            report.SetParameterValue("OIB", mOIB)
            report.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
            report.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
            report.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
            report.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))
            report.SetParameterValue("MT", cboMT.Text)

            ' The footer text combines the application's major, minor and build version, the
            ' computer name, the user name and the current time.
            report.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            report.SetParameterValue("DatumOd", dtpOd.Value)
            report.SetParameterValue("DatumDo", dtpDo.Value)
            report.SetParameterValue("UkRacuni", nudUkRacuni.Value)
            report.SetParameterValue("UkPlaceno", nudUkPlaceno.Value)
            report.SetParameterValue("UkOtvoreno", nudUkOtvoreno.Value)
            ' Partner 0 prints the all-partners text; otherwise the label text shown on the form
            ' is printed.
            report.SetParameterValue("Partner", IIf(nudIDPartner.Value = 0, MLString.ml_string(4976, "SVI PARTNERI"), lblPartner.Text))
            ' The status caption combines the checked status button with the invoice direction;
            ' with no status button checked, the parameter is not set.
            If rbSviRacuni.Checked = True Then
                report.SetParameterValue("StatusRacuna", IIf(rbIzlazni.Checked = True, MLString.ml_string(5216, "SVI IZLAZNI RAČUNI"), MLString.ml_string(5217, "SVI ULAZNI RAČUNI")))
            Else
                If rbOtvRacuni.Checked = True Then
                    report.SetParameterValue("StatusRacuna", IIf(rbIzlazni.Checked = True, MLString.ml_string(5218, "OTVORENI IZLAZNI RAČUNI"), MLString.ml_string(5219, "OTVORENI ULAZNI RAČUNI")))
                Else
                    If rbZatvRacuni.Checked = True Then
                        report.SetParameterValue("StatusRacuna", IIf(rbIzlazni.Checked = True, MLString.ml_string(5220, "ZATVORENI IZLAZNI RAČUNI"), MLString.ml_string(5221, "ZATVORENI ULAZNI RAČUNI")))

                    End If
                End If
            End If

            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()

        Catch ex As Exception
            poruka_radim(True, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Payment handlers read rbUlazni.Checked at the time they run, so switching direction must
    ''' drop the selected invoice, or its key would address rows of the other direction.
    ''' </summary>
    Private Sub rbUlazni_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbUlazni.CheckedChanged
        BrisiPrikaz()
    End Sub

    Private Sub rbIzlazni_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbIzlazni.CheckedChanged
        BrisiPrikaz()
    End Sub

    ''' <summary>
    ''' Changing the status filter empties the listing until Prikaz is run again.
    ''' </summary>
    Private Sub rbSviRacuni_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSviRacuni.CheckedChanged
        BrisiPrikaz()
    End Sub

    Private Sub rbOtvRacuni_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbOtvRacuni.CheckedChanged
        BrisiPrikaz()
    End Sub

    Private Sub rbZatvRacuni_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbZatvRacuni.CheckedChanged
        BrisiPrikaz()
    End Sub


    Private Sub tsZatvoriPlacanje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsZatvoriPlacanje.Click

    End Sub

    ''' <summary>
    ''' After the designer setup, applies the colour returned by postavi_boje and installs
    ''' MsgBoxLocalizer as the active localizer for DevExpress editor strings.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)

        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()

    End Sub
End Class
