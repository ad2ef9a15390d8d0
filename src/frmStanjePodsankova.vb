' Builds a per-article stock sheet for the values picked in cboMT and cboSank. It either computes
' a new count from stored movements since the latest saved closing, or reloads a saved count
' chosen in cboStareInventure. In the grid, Stanje is Donos+Ulaz-Izlaz-Prodano, Popis is the
' counted quantity the user types or loads from Brivovik uploads or an Excel sheet, and Razlika is
' Popis minus Stanje. btnPrikazi must run first, since it fills the grid and enables saving and
' list printing; btnSpremi then writes one header row and one row per grid line in a single
' transaction. The grid is shared state, read by position in CellEndEdit and by column name
' elsewhere, and the -1 entry of cboStareInventure marks new-count mode throughout.
Imports System.Drawing.Printing
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors

Public Class frmStanjePodsankova

    ''' <summary>
    ''' Text of the cell as it was when editing began, set in CellBeginEdit; CellEndEdit writes it
    ''' back to undo any edit it rejects.
    ''' </summary>
    Dim mCellPodaci As String

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loads the grid for the current selection: a new count when cboStareInventure holds -1,
    ''' otherwise the saved count with that ID. Nothing is loaded unless ZBO_Z returns a value for
    ''' the selected cboMT value.
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        If ZBO_Z(cboMT.SelectedValue) = Nothing Then
            Poruka(MLString.ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
        Else
            ' -1 is the "NOVA INVENTURA" entry that PostaviStareInventure adds to every list it
            ' builds, so any other value is an InventuraSankG ID.
            If cboStareInventure.SelectedValue = -1 Then
                NovaInventura()
                ' The Brivovik load button is offered only in new-count mode, and only while
                ' InventuraSankSBrivovikG holds status 1 headers for this cboMT and cboSank pair;
                ' loading into a saved count is never offered.
                If PostaviInventureSankSBrivovik() = True Then
                    btnUcitajInventureSankSBrivovik.Visible = True
                Else
                    btnUcitajInventureSankSBrivovik.Visible = False
                End If
            Else
                StaraInventura()
                btnUcitajInventureSankSBrivovik.Visible = False
            End If
            ' These stay enabled after a later selection change, so btnSpremi checks the mode
            ' again itself before writing anything.
            btnSpremi.Enabled = True
            btnIspisListe.Enabled = True
            btnUcitajExcel.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Refills the grid from the stored InventuraSankS rows of the count selected in
    ''' cboStareInventure, exactly as they were saved, and shows whether its InventuraSankG header
    ''' is marked Uskladjeno.
    ''' </summary>
    Private Sub StaraInventura()
        Dim Query As String
        Dim Grupa As String
        Dim Tablica As String
        Dim MT As String
        Dim TStavke As DataTable = Nothing
        Dim Add As String = ""
        Dim Order As String = ""
        Dim Uskladjeno As Boolean = False

        Dim data(13)
        DataGridView1.Rows.Clear()
        Dim strSQL As String = ""

        Dim command As New SqlClient.SqlCommand("", myConnection)
        command.CommandTimeout = 0

        poruka_radim(False, "", "")
        Application.DoEvents()
        Try
            ' A missing header row leaves Uskladjeno False, so the label then shows the 2732 text.
            Dim dtt As DataTable = SelectResult("Select Uskladjeno from InventuraSankG where ID=" & cboStareInventure.SelectedValue, Nothing, True)
            If dtt.Rows.Count > 0 Then
                Uskladjeno = CBool(dtt.Rows(0)("Uskladjeno"))
            End If
            Order = " ORDER BY Artikli.Odjel, Artikli.Naziv"
            ' DonosNaInv is read back as Donos so the columns match those NovaInventura produces;
            ' btnSpremi writes Donos into DonosNaInv, closing the round trip. Add is empty here,
            ' so rows are filtered by ID alone and ordered by Odjel, then by article name.
            TStavke = SelectResult("Select InventuraSankS.IDArtikla,Artikli.Odjel,Odjeli.Naziv as OdjelNaziv,Artikli.Hrana," & _
                                " Artikli.Naziv as NazivArtikla,InventuraSankS.DonosNaInv as Donos,InventuraSankS.Ulaz," & _
                                " InventuraSankS.Izlaz, InventuraSankS.Prodano,InventuraSankS.Stanje, InventuraSankS.Popis, InventuraSankS.Razlika," & _
                                " InventuraSankS.KnjigStanje, InventuraSankS.KnjigRazlika" & vbLf & _
                                " from InventuraSankS inner join Artikli on InventuraSankS.IDArtikla = Artikli.ID" & _
                                " inner join Odjeli on Odjeli.ID = Artikli.Odjel where InventuraSankS.ID=" & _
                                cboStareInventure.SelectedValue & Add & Order, Nothing, True)

            ' data is filled in the grid's column order, because Rows.Add with an array assigns
            ' values to cells by position; CellEndEdit depends on these positions (10 Popis, 11
            ' Razlika, 12 KnjigStanje, 13 KnjigRazlika).
            For row = 0 To TStavke.Rows.Count - 1
                data(0) = TStavke.Rows(row)("IDArtikla")
                data(1) = TStavke.Rows(row)("Odjel")
                data(2) = TStavke.Rows(row)("OdjelNaziv")
                data(3) = TStavke.Rows(row)("Hrana")
                data(4) = TStavke.Rows(row)("NazivArtikla")
                data(5) = TStavke.Rows(row)("Donos")
                data(6) = TStavke.Rows(row)("Ulaz")
                data(7) = TStavke.Rows(row)("Izlaz")
                data(8) = TStavke.Rows(row)("Prodano")
                data(9) = TStavke.Rows(row)("Stanje")
                data(10) = TStavke.Rows(row)("Popis")
                data(11) = TStavke.Rows(row)("Razlika")
                data(12) = TStavke.Rows(row)("KnjigStanje")
                data(13) = TStavke.Rows(row)("KnjigRazlika")
                DataGridView1.Rows.Add(data)
                ' DoEvents after each row keeps the form repainting during long loads, but it also
                ' lets other clicks run while the grid is only partly filled.
                Application.DoEvents()
            Next row

            ' KnjigStanje and KnjigRazlika are shown only for Sank 0, the 'GLAVNO SKLADIŠTE' entry
            ' added by the Load query; for any other Sank, NovaInventura fills them with zeros.
            If cboSank.SelectedValue = 0 Then
                DataGridView1.Columns("KnjigStanje").Visible = True
                DataGridView1.Columns("KnjigRazlika").Visible = True
            Else
                DataGridView1.Columns("KnjigStanje").Visible = False
                DataGridView1.Columns("KnjigRazlika").Visible = False
            End If

            ' Scrolls to the last row when there are at least two rows; with a single row no
            ' scrolling is needed, and with none the index would be -1.
            If DataGridView1.RowCount > 1 Then
                DataGridView1.FirstDisplayedScrollingRowIndex = DataGridView1.RowCount - 1
            End If
            ' Clearing CurrentCell leaves no cell selected, so no edit starts until the user picks
            ' a cell.
            DataGridView1.CurrentCell = Nothing
            lblStatusDok.Visible = True
            If Uskladjeno = True Then
                lblStatusDok.Text = MLString.ml_string(5683, "DOKUMENT JE USKLAĐEN !")
            Else
                lblStatusDok.Text = MLString.ml_string(2732, "DOKUMENT NIJE USKLAĐEN !")
            End If

            poruka_radim(True, "", "")

            Exit Sub
        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(MLString.ml_string(5684, "GREŠKA PRI PRIKAZU STANJA ŠANKOVA") + vbCrLf + vbCrLf + _
                                ex.Message, MLString.ml_string(5685, "STANJE ŠANKOVA - STARA INVENTURA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a new count as at dtpDatum for the selected cboMT and cboSank values. It finds the
    ''' latest saved count for this pair, uses its Kolicina per article as Donos, adds the movements
    ''' since its DatumZaklj as Ulaz, Izlaz and Prodano, and sets Popis equal to Stanje so that
    ''' Razlika starts at zero. The SQL work goes through session temp tables created with command
    ''' on myConnection, which are dropped once the result has been read.
    ''' </summary>
    Private Sub NovaInventura()
        Dim Query As String
        Dim Grupa As String
        Dim Tablica As String
        Dim rsInfo As DataTable = Nothing
        Dim rsStavke As DataTable = Nothing
        Dim Add As String = ""
        Dim Order As String = ""
        Dim DatumZaklj As DateTime
        Dim IDInventureZaklj As Long = 0
        Dim data(13)
        Dim strSql As String = ""
        Dim count As Integer

        Dim command As New SqlClient.SqlCommand("", myConnection)
        command.CommandTimeout = 0

        DataGridView1.Rows.Clear()
        lblStatusDok.Visible = False
        poruka_radim(False, "", "")
        Application.DoEvents()
        Try
            Order = " ORDER BY x.Odjel, x.NazivArtikla"

            Dim rs As DataTable = Nothing
            ' Ordering by DatumZaklj descending makes row 0 the latest saved count for this pair,
            ' whatever its Godina.
            rs = SelectResult("Select ID, DatumZaklj from InventuraSankG where MT=" & cboMT.SelectedValue & " and Sank=" & cboSank.SelectedValue & " order by DatumZaklj desc", Nothing, True)
            If rs.Rows.Count > 0 Then
                DatumZaklj = CDate(rs.Rows(0)("DatumZaklj"))
                IDInventureZaklj = CLng(rs.Rows(0)("ID"))
            Else
                ' With no saved count, the movement window starts at 1900-01-01 and 0 is used as
                ' the InventuraSankS ID; Donos then falls back to 0 through ISNULL for articles
                ' with no row there.
                DatumZaklj = DateSerial(1900, 1, 1)
                IDInventureZaklj = 0
            End If

            ' #TempArt holds UlazIzlazProdano's per-article results from 1900-01-01 to dtpDatum.
            ' The main query inner-joins it, so only articles it returns reach the grid, while its
            ' own quantities are never read.
            strSql = "CREATE TABLE #TempArt ( IDArtikla bigint,  Ulaz decimal(18,3), Izlaz decimal(18,3), Prodano decimal(18,3) ) " & _
                     "INSERT INTO #TempArt EXEC dbo.UlazIzlazProdano " + cboMT.SelectedValue.ToString + ",'" + "1900-01-01 00:00:00" + "','" + Format(dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") + "',1"
            command.CommandText = strSql
            command.ExecuteNonQuery()

            ' #TempUIProd holds this Sank's movements between the latest saved DatumZaklj and
            ' dtpDatum; these become the grid's Ulaz, Izlaz and Prodano, with ISNULL turning
            ' articles missing from it into 0.
            strSql = "CREATE TABLE #TempUIProd ( IDArtikla bigint,  Ulaz decimal(18,3), Izlaz decimal(18,3), Prodano decimal(18,3) ) " & _
                     "INSERT INTO #TempUIProd EXEC dbo.UlazIzlazProdanoSank " + cboMT.SelectedValue.ToString + "," + cboSank.SelectedValue.ToString + ",'" + _
                     Format(DatumZaklj, "yyyy-MM-dd HH:mm:ss") + "','" + Format(dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") + "'"
            command.CommandText = strSql
            command.ExecuteNonQuery()

            ' The Kolicina of the latest saved count, which btnSpremi fills from Popis, becomes
            ' this count's Donos, so each count carries forward what the previous one counted.
            strSql = "CREATE TABLE #TempInvSank ( IDArtikla bigint,  Kolicina decimal(18,3) ) " & _
                     "INSERT INTO #TempInvSank Select IDArtikla, Kolicina from InventuraSankS where ID=" & IDInventureZaklj & " order by IDArtikla"
            command.CommandText = strSql
            command.ExecuteNonQuery()

            ' For Sank 0 the query below also reads #TempStanjeSVIArtikli; nothing in this method
            ' creates that table, so it relies on ZalihaNCSviArtikli leaving it on the session for
            ' the dtpDatum moment.
            If cboSank.SelectedValue = 0 Then
                ZalihaNCSviArtikli(cboMT.SelectedValue, Format(dtpDatum.Value, "yyyy-MM-dd HH:mm:ss"))
            End If

            If cboSank.SelectedValue = 0 Then
                ' Sank 0 query. The inner SELECT groups each article's joined values, and the
                ' outer SUMs work over those groups. Example: Donos 5, Ulaz 10, Izlaz 2 and
                ' Prodano 3 give Stanje 10 and Popis 10, so Razlika is 0; with Saldo 12,
                ' KnjigStanje is 12 and KnjigRazlika is 10 - 12 = -2.
                strSql = " Select x.IDArtikla,x.Odjel,x.OdjelNaziv,x.Hrana,x.NazivArtikla,x.Donos,x.Ulaz,x.Izlaz,x.Prodano," & vbLf & _
                         " SUM(x.Donos+x.Ulaz-x.Izlaz-x.Prodano) as Stanje, SUM(x.Donos+x.Ulaz-x.Izlaz-x.Prodano) as Popis," & vbLf & _
                         " SUM(x.Donos+x.Ulaz-x.Izlaz-x.Prodano) - SUM(x.Donos+x.Ulaz-x.Izlaz-x.Prodano) as Razlika," & vbLf & _
                         " x.Saldo as KnjigStanje, SUM(x.Donos+x.Ulaz-x.Izlaz-x.Prodano)-x.Saldo as KnjigRazlika" & vbLf & _
                         " from" & vbLf & _
                         " (Select Artikli.ID as IDArtikla, Artikli.Odjel, Odjeli.Naziv as OdjelNaziv, Artikli.Hrana, Artikli.Naziv as NazivArtikla, " & vbLf & _
                         " ISNULL(#TempInvSank.Kolicina,0) as Donos, isnull(#TempUIProd.Ulaz,0) as Ulaz, isnull(#TempUIProd.Izlaz,0) as Izlaz, isnull(#TempUIProd.Prodano,0) as Prodano, isnull(#TempStanjeSVIArtikli.Saldo,0) as Saldo" & vbLf & _
                         " from Artikli inner join #TempArt on Artikli.ID = #TempArt.IDArtikla" & vbLf & _
                         " left join #TempInvSank on #TempInvSank.IDArtikla = Artikli.ID " & vbLf & _
                         " left join #TempUIProd on Artikli.ID = #TempUIProd.IDArtikla inner join Odjeli on Artikli.Odjel = Odjeli.ID " & vbLf & _
                         " left join #TempStanjeSVIArtikli on #TempStanjeSVIArtikli.IDArtikla = #TempArt.IDArtikla" & vbLf & _
                         " where (Artikli.Vrsta=2 or Artikli.Vrsta=3 or Artikli.Vrsta=9 or Artikli.Vrsta=96) and Artikli.Aktivan=1 " + Add & vbLf & _
                         " group by Artikli.ID, Artikli.Odjel, Odjeli.Naziv, Artikli.Hrana, Artikli.Naziv, #TempInvSank.Kolicina, " & vbLf & _
                         " #TempUIProd.Ulaz, #TempUIProd.Izlaz, #TempUIProd.Prodano,#TempStanjeSVIArtikli.Saldo)x " & vbLf & _
                         " group by x.IDArtikla,x.Odjel,x.OdjelNaziv,x.Hrana,x.NazivArtikla,x.Donos,x.Ulaz,x.Izlaz,x.Prodano,x.Saldo" + Order
            Else
                ' Same shape for any other Sank value, but without #TempStanjeSVIArtikli;
                ' KnjigStanje and KnjigRazlika are fixed at 0 and their columns are hidden further
                ' down.
                strSql = " Select x.IDArtikla,x.Odjel,x.OdjelNaziv,x.Hrana,x.NazivArtikla,x.Donos,x.Ulaz,x.Izlaz,x.Prodano," & vbLf & _
                         " SUM(x.Donos+x.Ulaz-x.Izlaz-x.Prodano) as Stanje, SUM(x.Donos+x.Ulaz-x.Izlaz-x.Prodano) as Popis," & vbLf & _
                         " SUM(x.Donos+x.Ulaz-x.Izlaz-x.Prodano) - SUM(x.Donos+x.Ulaz-x.Izlaz-x.Prodano) as Razlika, 0 as KnjigStanje, 0 as KnjigRazlika" & vbLf & _
                         " from" & vbLf & _
                         " (Select Artikli.ID as IDArtikla, Artikli.Odjel, Odjeli.Naziv as OdjelNaziv, Artikli.Hrana, Artikli.Naziv as NazivArtikla, " & vbLf & _
                         " ISNULL(#TempInvSank.Kolicina,0) as Donos, isnull(#TempUIProd.Ulaz,0) as Ulaz, isnull(#TempUIProd.Izlaz,0) as Izlaz, isnull(#TempUIProd.Prodano,0) as Prodano" & vbLf & _
                         " from Artikli inner join #TempArt on Artikli.ID = #TempArt.IDArtikla" & vbLf & _
                         " left join #TempInvSank on #TempInvSank.IDArtikla = Artikli.ID " & vbLf & _
                         " left join #TempUIProd on Artikli.ID = #TempUIProd.IDArtikla inner join Odjeli on Artikli.Odjel = Odjeli.ID " & vbLf & _
                         " where (Artikli.Vrsta=2 or Artikli.Vrsta=3 or Artikli.Vrsta=9 or Artikli.Vrsta=96) and Artikli.Aktivan=1 " + Add & vbLf & _
                         " group by Artikli.ID, Artikli.Odjel, Odjeli.Naziv, Artikli.Hrana, Artikli.Naziv, #TempInvSank.Kolicina, " & vbLf & _
                         " #TempUIProd.Ulaz, #TempUIProd.Izlaz, #TempUIProd.Prodano)x " & vbLf & _
                         " group by x.IDArtikla,x.Odjel,x.OdjelNaziv,x.Hrana,x.NazivArtikla,x.Donos,x.Ulaz,x.Izlaz,x.Prodano" + Order
            End If
            ' The temp tables are session-scoped, so this read only sees them while it runs in the
            ' same session that created them through command.
            rsInfo = SelectResult(strSql, Nothing, True)

            Try
                ' Drop errors are ignored. For any Sank other than 0, #TempStanjeSVIArtikli was
                ' never created and its DROP throws; putting it last lets the other three drops
                ' run first.
                command.CommandText = "DROP TABLE #TempUIProd"
                command.ExecuteNonQuery()

                command.CommandText = "DROP TABLE #TempInvSank"
                command.ExecuteNonQuery()

                command.CommandText = "DROP TABLE #TempArt"
                command.ExecuteNonQuery()

                command.CommandText = "DROP Table #TempStanjeSVIArtikli"
                command.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            'ušli smo prvi puta u inventuru, puni ne puni rezultate
            For row = 0 To rsInfo.Rows.Count - 1
                ' Same column positions as StaraInventura, so CellEndEdit and btnSpremi treat new
                ' and saved counts alike.
                data(0) = rsInfo.Rows(row)("IDArtikla")
                data(1) = rsInfo.Rows(row)("Odjel")
                data(2) = rsInfo.Rows(row)("OdjelNaziv")
                data(3) = rsInfo.Rows(row)("Hrana")
                data(4) = rsInfo.Rows(row)("NazivArtikla")
                data(5) = rsInfo.Rows(row)("Donos")
                data(6) = rsInfo.Rows(row)("Ulaz")
                data(7) = rsInfo.Rows(row)("Izlaz")
                data(8) = rsInfo.Rows(row)("Prodano")
                data(9) = rsInfo.Rows(row)("Stanje")
                data(10) = rsInfo.Rows(row)("Popis")
                data(11) = rsInfo.Rows(row)("Razlika")
                data(12) = rsInfo.Rows(row)("KnjigStanje")
                data(13) = rsInfo.Rows(row)("KnjigRazlika")

                DataGridView1.Rows.Add(data)
                Application.DoEvents()
            Next row

            If cboSank.SelectedValue = 0 Then
                DataGridView1.Columns("KnjigStanje").Visible = True
                DataGridView1.Columns("KnjigRazlika").Visible = True
            Else
                DataGridView1.Columns("KnjigStanje").Visible = False
                DataGridView1.Columns("KnjigRazlika").Visible = False
            End If

            DataGridView1.Refresh()

            If DataGridView1.RowCount > 1 Then
                DataGridView1.FirstDisplayedScrollingRowIndex = DataGridView1.RowCount - 1
            End If
            DataGridView1.CurrentCell = Nothing
            poruka_radim(True, "", "")
        Catch ex As Exception
            Try
                ' Each IF OBJECT_ID guard drops only a table that exists, since the failure may
                ' have come before some tables were created; sending them as one batch needs no
                ' Try per table.
                command.CommandText = "IF OBJECT_ID('tempdb..#TempUIProd') IS NOT NULL DROP TABLE #TempUIProd " & _
                                      "IF OBJECT_ID('tempdb..#TempInvSank') IS NOT NULL DROP TABLE #TempInvSank " & _
                                      "IF OBJECT_ID('tempdb..#TempArt') IS NOT NULL DROP TABLE #TempArt " & _
                                      "IF OBJECT_ID('tempdb..#TempStanjeSVIArtikli') IS NOT NULL DROP TABLE #TempStanjeSVIArtikli"
                command.ExecuteNonQuery()
            Catch
            End Try
            poruka_radim(True, "", "")
            XtraMessageBox.Show(MLString.ml_string(5684, "GREŠKA PRI PRIKAZU STANJA ŠANKOVA") + vbCrLf + vbCrLf + ex.Message, MLString.ml_string(5686, "STANJE ŠANKOVA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Fills cboMT, picks its default, then fills cboSank for that value and builds the count list.
    ''' The order matters because each query reads the SelectedValue set just before it.
    ''' </summary>
    Private Sub frmStanjePodsankova_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT where Aktivan=1 order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        ' Val of the stored registry setting, read through GetSetting with "0" as the fallback
        ' when nothing is stored.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        ' The UNION adds one row with ID 0 named 'GLAVNO SKLADIŠTE' to the Podsankovi rows of this
        ' cboMT value; UNION drops duplicate rows, so that row appears once however many rows
        ' Config has.
        cboSank.DataSource = SelectResult("SELECT ID,Naziv from Podsankovi where MT=" & cboMT.SelectedValue & " UNION SELECT 0 as ID, 'GLAVNO SKLADIŠTE' as Naziv from Config order by ID", Nothing, True)
        cboSank.DisplayMember = "Naziv"
        cboSank.ValueMember = "ID"
        PostaviStareInventure()
    End Sub

    ''' <summary>
    ''' Remembers the cell's text before an edit so that CellEndEdit can restore it.
    ''' </summary>
    Private Sub DataGridView1_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DataGridView1.CellBeginEdit
        Try
            ' An empty cell has a Nothing Value, so ToString throws and mCellPodaci keeps the text
            ' from the previous edit.
            mCellPodaci = DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
    End Sub

    ''' <summary>
    ''' Accepts only Popis edits, and only in new-count mode; every other edit is undone from
    ''' mCellPodaci. An accepted Popis is reformatted as #,##0.000, and Razlika and KnjigRazlika are
    ''' recomputed from it.
    ''' </summary>
    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit

        If cboStareInventure.SelectedValue = -1 Then

            ' Column 10 is Popis, by the order the grid is filled in. "0 +" makes VB convert the
            ' typed text to a number before Format.
            If e.ColumnIndex = 10 Then
                Try
                    DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(0 + DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, "#,##0.000")
                Catch ex As Exception
                    ' Text that does not convert throws in the line above, and the old value is
                    ' written back instead.
                    DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(0 + mCellPodaci, "#,##0.000")
                End Try
            ElseIf e.ColumnIndex = 4 Then
                ' Column 4, the article name, is restored; execution then falls through and
                ' recomputes the differences from the unchanged Popis.
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = mCellPodaci
            Else
                ' Any other column is restored and the differences are left as they were.
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = mCellPodaci
                Exit Sub
            End If

            ' Razlika = Popis - Stanje and KnjigRazlika = Popis - KnjigStanje. Example: Popis
            ' typed as 8, with Stanje 10 and KnjigStanje 9, gives -2 and -1, both stored as text
            ' formatted #,##0.000.
            DataGridView1.Rows(e.RowIndex).Cells(11).Value = Format((0 + DataGridView1.Rows(e.RowIndex).Cells(10).Value) - DataGridView1.Rows(e.RowIndex).Cells(9).Value, "#,##0.000")
            DataGridView1.Rows(e.RowIndex).Cells(13).Value = Format((0 + DataGridView1.Rows(e.RowIndex).Cells(10).Value) - DataGridView1.Rows(e.RowIndex).Cells(12).Value, "#,##0.000")
        Else

            ' A saved count is read-only: even Popis is reset to its value from before the edit.
            If e.ColumnIndex = 10 Then
                Try
                    DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(0 + mCellPodaci, "#,##0.000")

                Catch ex As Exception
                    DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(0 + mCellPodaci, "#,##0.000")
                End Try
            ElseIf e.ColumnIndex = 4 Then
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = mCellPodaci
            Else
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = mCellPodaci
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves the new count shown in the grid as one InventuraSankG header plus one InventuraSankS
    ''' row per grid row. It refuses saved counts, a count that already exists with the same cboMT,
    ''' cboSank and DatumZaklj, and an empty grid, then asks for confirmation.
    ''' </summary>
    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        If cboStareInventure.SelectedValue <> -1 Then
            XtraMessageBox.Show(MLString.ml_string(5687, "INVENTURA JE VEĆ ZAKLJUČENA !"), MLString.ml_string(5688, "STANJE ŠANKA"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If

        Dim dtt As DataTable = Nothing
        ' DatumZaklj is compared as text to the second, so two counts one second apart are both
        ' allowed.
        dtt = SelectResult("Select DatumZaklj from InventuraSankG where MT=" & cboMT.SelectedValue & " and Sank=" & cboSank.SelectedValue & " and DatumZaklj='" + Format(dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") + "'", Nothing, True)
        If dtt.Rows.Count > 0 Then
            XtraMessageBox.Show(MLString.ml_string(5689, "INVENTURA S TIM DATUMOM VEĆ POSTOJI !"), MLString.ml_string(5688, "STANJE ŠANKA"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If

        If DataGridView1.Rows.Count = 0 Then
            XtraMessageBox.Show(MLString.ml_string(5690, "NEMA STAVKI ZA ZAKLJUČENJE"), MLString.ml_string(5691, "INVENTURA ŠANKA"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        ' Answering No returns with the grid untouched.
        If XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?") & vbCrLf & MLString.ml_string(5692, "POPISANO STANJE POSTAT ĆE DONOS ZA SLIJEDEĆU INVENTURU !"), MLString.ml_string(4909, "SPREMANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        ' Godina comes from ZBO_Datum, not from dtpDatum, so it matches the year filter
        ' PostaviStareInventure uses when it lists counts.
        Dim GodinaInvZaklj As Integer = Year(ZBO_Datum(cboMT.SelectedValue))

        poruka_radim(False, "", "")
        Application.DoEvents()

        Dim BrojDok As Long
        Dim rs As DataTable = Nothing
        BrojDok = 0
        ' MAX always returns one row. It holds NULL when there is no count yet for this cboMT,
        ' cboSank and year, and numbering then starts at 1; otherwise the next number is the
        ' highest plus one.
        rs = SelectResult("Select Max(Broj) as Broj from InventuraSankG where MT=" & cboMT.SelectedValue & " and Sank=" & cboSank.SelectedValue & " and Godina=" & GodinaInvZaklj, Nothing, True)
        'ovdje ne provjeravam datume !!!
        If rs.Rows.Count > 0 Then
            If IsDBNull(rs.Rows(0)("Broj")) Then
                BrojDok = 1
            Else
                BrojDok = rs.Rows(0)("Broj") + 1
            End If
        End If

        ' Joins cboMT padded to 3 digits, the third and fourth digits of the year, cboSank padded
        ' to 3 and BrojDok padded to 10, then converts the text to Int64. Example: cboMT 7,
        ' cboSank 2 and BrojDok 15 give "007", the two year digits, "002" and "0000000015", an
        ' 18-digit number. PadLeft never truncates, so longer parts make the ID longer, and a
        ' value beyond Int64's range throws here.
        Dim ID As Int64 = cboMT.SelectedValue.ToString.PadLeft(3, "0") & Mid(GodinaInvZaklj, 3, 2).PadLeft(2, "0") & cboSank.SelectedValue.ToString.PadLeft(3, "0") & BrojDok.ToString.PadLeft(10, "0")
        Dim transaction As SqlClient.SqlTransaction = Nothing
        Dim BrStavke As Int32 = 1
        Dim Query As String = ""

        Try
            Dim command As New SqlClient.SqlCommand("", myConnection)
            ' The header and every row go through one transaction on myConnection, so a failed row
            ' leaves no partial count behind.
            transaction = myConnection.BeginTransaction
            command.Transaction = transaction

            For i As Integer = 0 To DataGridView1.RowCount - 1
                If i = 0 Then
                    ' The header is inserted only on the first pass; an empty grid never gets this
                    ' far because of the check above.
                    command.CommandText = "INSERT INTO InventuraSankG (ID,MT,Sank,Broj,Godina,DatumZaklj,UserZaklj,Napomena,Uskladjeno) Values (@ID,@MT,@Sank,@Broj,@Godina,@DatumZaklj,@UserZaklj,'',0)"
                    command.Parameters.AddWithValue("@ID", ID)
                    command.Parameters.AddWithValue("@MT", cboMT.SelectedValue)
                    command.Parameters.AddWithValue("@Sank", cboSank.SelectedValue)
                    command.Parameters.AddWithValue("@Broj", BrojDok)
                    command.Parameters.AddWithValue("@Godina", GodinaInvZaklj)
                    command.Parameters.AddWithValue("@DatumZaklj", Format(dtpDatum.Value, "yyyy-MM-dd HH:mm:ss"))
                    command.Parameters.AddWithValue("@UserZaklj", gUserName & "")
                    command.ExecuteNonQuery()
                End If

                ' BrStavke and Query hold the current row's number and values so that the error
                ' message can show which row failed.
                BrStavke = i + 1
                Query = "Popis: " & DataGridView1.Rows(i).Cells("Popis").Value & vbCrLf & "KnjigStanje: " & DataGridView1.Rows(i).Cells("KnjigStanje").Value & vbCrLf & "KnjigRazlika: " & DataGridView1.Rows(i).Cells("KnjigRazlika").Value
                ' Clearing removes the header's parameters, or the previous row's, before this
                ' row's parameters are added.
                command.Parameters.Clear()
                command.CommandText = "INSERT INTO InventuraSankS (ID,BrStavke,IDArtikla,Kolicina,Ulaz,Izlaz,Prodano,Stanje,Popis,Razlika,KnjigStanje,KnjigRazlika,DonosNaInv) Values (" & _
                                "@ID,@BrStavke,@IDArtikla,@Kolicina,@Ulaz,@Izlaz,@Prodano,@Stanje,@Popis,@Razlika,@KnjigStanje,@KnjigRazlika,@DonosNaInv)"
                command.Parameters.AddWithValue("@ID", ID)
                command.Parameters.AddWithValue("@BrStavke", i + 1)
                command.Parameters.AddWithValue("@IDArtikla", DataGridView1.Rows(i).Cells("IDArtikla").Value)
                ' Popis is stored both as Kolicina and as Popis; Kolicina is what the next
                ' NovaInventura reads as Donos.
                command.Parameters.AddWithValue("@Kolicina", DecimalIzCelije(DataGridView1.Rows(i).Cells("Popis").Value))
                command.Parameters.AddWithValue("@Ulaz", DecimalIzCelije(DataGridView1.Rows(i).Cells("Ulaz").Value))
                command.Parameters.AddWithValue("@Izlaz", DecimalIzCelije(DataGridView1.Rows(i).Cells("Izlaz").Value))
                command.Parameters.AddWithValue("@Prodano", DecimalIzCelije(DataGridView1.Rows(i).Cells("Prodano").Value))
                command.Parameters.AddWithValue("@Stanje", DecimalIzCelije(DataGridView1.Rows(i).Cells("Stanje").Value))
                command.Parameters.AddWithValue("@Popis", DecimalIzCelije(DataGridView1.Rows(i).Cells("Popis").Value))
                command.Parameters.AddWithValue("@Razlika", DecimalIzCelije(DataGridView1.Rows(i).Cells("Razlika").Value))
                command.Parameters.AddWithValue("@KnjigStanje", DecimalIzCelije(DataGridView1.Rows(i).Cells("KnjigStanje").Value))
                command.Parameters.AddWithValue("@KnjigRazlika", DecimalIzCelije(DataGridView1.Rows(i).Cells("KnjigRazlika").Value))
                ' The Donos shown in the grid is stored as DonosNaInv, which StaraInventura reads
                ' back as Donos.
                command.Parameters.AddWithValue("@DonosNaInv", DecimalIzCelije(DataGridView1.Rows(i).Cells("Donos").Value))
                command.ExecuteNonQuery()
            Next
            transaction.Commit()
            poruka_radim(True, "", "")
            XtraMessageBox.Show(MLString.ml_string(5693, "INVENTURA ŠANKA USPJEŠNO ZAKLJUČENA !"), MLString.ml_string(5691, "INVENTURA ŠANKA"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

            ' Reloads the list so the new count appears in it, and reselects -1.
            PostaviStareInventure()

        Catch ex As Exception
            poruka_radim(True, "", "")
            ' Rollback undoes the header and any rows already written; the message shows the
            ' failing row's number and its Popis and Knjig values.
            transaction.Rollback()
            XtraMessageBox.Show(MLString.ml_string(538, "Greška") & vbCrLf & vbCrLf & MLString.ml_string(5694, "Stavka: ") & BrStavke & vbCrLf & Query & vbCrLf & vbCrLf & ex.Message, MLString.ml_string(2731, "Stanje šankova"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Turns a grid cell into a Decimal, with DBNull read as 0. It treats '.' as the thousands
    ''' separator and ',' as the decimal separator, which is what #,##0.000 produces under a culture
    ''' that uses those separators.
    ''' </summary>
    Private Function DecimalIzCelije(ByVal vrijednost As Object) As Decimal
        If IsDBNull(vrijednost) Then Return 0
        ' Example: "1.234,500" becomes "1234,500", then "1234.500", which is parsed invariantly as
        ' 1234.5.
        Return Decimal.Parse(Replace(Replace(vrijednost, ".", ""), ",", "."), Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Ispis()
    End Sub

    ''' <summary>
    ''' Copies every grid row into a DataTable shaped for rptStanjePodsankova and shows the report
    ''' in frmCR. The parameters carry the header labels, the mNazivKorisnika-related values, and
    ''' the count's date and status.
    ''' </summary>
    Private Sub Ispis()
        Dim dtStanje As New DataTable

        Dim dcHrana As DataColumn = New DataColumn("Hrana", GetType(Integer))
        Dim dcOdjel As DataColumn = New DataColumn("Odjel", GetType(Integer))
        Dim dcOdjelNaziv As DataColumn = New DataColumn("OdjelNaziv", GetType(String))
        Dim dcNazivArtikla As DataColumn = New DataColumn("NazivArtikla", GetType(String))
        Dim dcDonos As DataColumn = New DataColumn("Donos", GetType(Double))
        Dim dcUlaz As DataColumn = New DataColumn("Ulaz", GetType(Double))
        Dim dcIzlaz As DataColumn = New DataColumn("Izlaz", GetType(Double))
        Dim dcProdano As DataColumn = New DataColumn("Prodano", GetType(Double))
        Dim dcStanje As DataColumn = New DataColumn("Stanje", GetType(Double))
        Dim dcPopis As DataColumn = New DataColumn("Popis", GetType(Double))
        Dim dcRazlika As DataColumn = New DataColumn("Razlika", GetType(Double))
        Dim dcKnjigStanje As DataColumn = New DataColumn("KnjigStanje", GetType(Double))
        Dim dcKnjigRazlika As DataColumn = New DataColumn("KnjigRazlika", GetType(Double))

        dtStanje.Columns.Add(dcHrana)
        dtStanje.Columns.Add(dcOdjel)
        dtStanje.Columns.Add(dcOdjelNaziv)
        dtStanje.Columns.Add(dcNazivArtikla)
        dtStanje.Columns.Add(dcDonos)
        dtStanje.Columns.Add(dcUlaz)
        dtStanje.Columns.Add(dcIzlaz)
        dtStanje.Columns.Add(dcProdano)
        dtStanje.Columns.Add(dcStanje)
        dtStanje.Columns.Add(dcPopis)
        dtStanje.Columns.Add(dcRazlika)
        dtStanje.Columns.Add(dcKnjigStanje)
        dtStanje.Columns.Add(dcKnjigRazlika)

        poruka_radim(False, "", "")
        Application.DoEvents()

        Try
            For row = 0 To DataGridView1.Rows.Count - 1
                Dim myrow As DataRow = dtStanje.NewRow
                ' Hrana is stored as 1 or 0 because the report column is Integer; IIf evaluates
                ' the cell as a Boolean.
                myrow("Hrana") = IIf(DataGridView1.Rows(row).Cells("Hrana").Value, 1, 0)
                myrow("Odjel") = DataGridView1.Rows(row).Cells("Odjel").Value
                myrow("OdjelNaziv") = DataGridView1.Rows(row).Cells("OdjelNaziv").Value
                myrow("NazivArtikla") = DataGridView1.Rows(row).Cells("NazivArtikla").Value
                myrow("Donos") = DataGridView1.Rows(row).Cells("Donos").Value
                myrow("Ulaz") = DataGridView1.Rows(row).Cells("Ulaz").Value
                myrow("Izlaz") = DataGridView1.Rows(row).Cells("Izlaz").Value
                myrow("Prodano") = DataGridView1.Rows(row).Cells("Prodano").Value
                myrow("Stanje") = DataGridView1.Rows(row).Cells("Stanje").Value
                myrow("Popis") = DataGridView1.Rows(row).Cells("Popis").Value
                myrow("Razlika") = DataGridView1.Rows(row).Cells("Razlika").Value
                myrow("KnjigStanje") = DataGridView1.Rows(row).Cells("KnjigStanje").Value
                myrow("KnjigRazlika") = DataGridView1.Rows(row).Cells("KnjigRazlika").Value
                dtStanje.Rows.Add(myrow)
            Next row

            Dim rpt As New rptStanjePodsankova()
            rpt.SetDataSource(dtStanje)
            frmCR.CrystalReportViewer1.ReportSource = rpt
            rpt.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
            rpt.SetParameterValue("mDatum", MLString.ml_string(96, "Datum:"))
            rpt.SetParameterValue("mSank", MLString.ml_string(6806, "Šank:"))
            rpt.SetParameterValue("mRB", MLString.ml_string(57, "RB"))
            rpt.SetParameterValue("mNazivArtikla", MLString.ml_string(120, "Naziv artikla"))
            rpt.SetParameterValue("mDonos", MLString.ml_string(1146, "Donos"))
            rpt.SetParameterValue("mUlaz", MLString.ml_string(2707, "Ulaz"))
            rpt.SetParameterValue("mIzlaz", MLString.ml_string(2708, "Izlaz"))
            rpt.SetParameterValue("mProdano", MLString.ml_string(1149, "Prodano"))
            rpt.SetParameterValue("mStanje", MLString.ml_string(2048, "Stanje"))
            rpt.SetParameterValue("mPopis", MLString.ml_string(2738, "Popis"))
            rpt.SetParameterValue("mRazlika", MLString.ml_string(1512, "Razlika"))
            rpt.SetParameterValue("mKnjigStanje", MLString.ml_string(2739, "Knjig. stanje"))
            rpt.SetParameterValue("mKnjigRazlika", MLString.ml_string(2740, "Knjig. razlika"))
            rpt.SetParameterValue("NaslovDokumenta", MLString.ml_string(5691, "INVENTURA ŠANKA"))
            rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rpt.SetParameterValue("Tel", mTelefon)
            rpt.SetParameterValue("Fax", mFax)
            rpt.SetParameterValue("Ziro", mZiro)
            rpt.SetParameterValue("MB", mOIB)
            rpt.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
            rpt.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
            rpt.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
            rpt.SetParameterValue("mMB", MLString.ml_string(15, "OIB:"))
            rpt.SetParameterValue("MT", cboMT.Text)
            rpt.SetParameterValue("Podsank", cboSank.Text)
            ' rptInfo stamps the report with the major.minor.build version, the machine name, the
            ' user name and the current time.
            rpt.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") + My.Application.Info.Version.Major.ToString + "." + My.Application.Info.Version.Minor.ToString + "." + My.Application.Info.Version.Build.ToString() + ", " + My.Computer.Name + ", " + My.User.Name + ", " + Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            ' A new count prints dtpDatum with the not-closed status; a saved count prints the
            ' date taken from its list text.
            If cboStareInventure.SelectedValue = -1 Then
                rpt.SetParameterValue("Datum", Format(dtpDatum.Value, "dd.MM.yyyy HH:mm:ss"))
                rpt.SetParameterValue("Status", MLString.ml_string(4195, "DOKUMENT NIJE ZAKLJUČEN"))
            Else
                ' The list text is built with CONVERT styles 104 and 108 in PostaviStareInventure,
                ' day.month.year followed by hours:minutes:seconds, and Convert.ToDateTime parses
                ' it under the current culture before it is reformatted.
                rpt.SetParameterValue("Datum", Format(Convert.ToDateTime(cboStareInventure.Text), "dd.MM.yyyy HH:mm:ss"))
                rpt.SetParameterValue("Status", MLString.ml_string(5695, "INVENTURA ZAKLJUČENA"))
            End If
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(MLString.ml_string(5696, "GREŠKA PRI ISPISU STANJA PODŠANKA") & vbCrLf & ex.Message, MLString.ml_string(5697, "STANJE PODŠANKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Shorter list variant for rptStanjePodsankovaLista: the same grid rows without KnjigStanje
    ''' and KnjigRazlika, and fewer label parameters.
    ''' </summary>
    Private Sub IspisListe()
        Dim dtStanje As New DataTable

        Dim dcHrana As DataColumn = New DataColumn("Hrana", GetType(Integer))
        Dim dcOdjel As DataColumn = New DataColumn("Odjel", GetType(Integer))
        Dim dcOdjelNaziv As DataColumn = New DataColumn("OdjelNaziv", GetType(String))
        Dim dcNazivArtikla As DataColumn = New DataColumn("NazivArtikla", GetType(String))
        Dim dcDonos As DataColumn = New DataColumn("Donos", GetType(Double))
        Dim dcUlaz As DataColumn = New DataColumn("Ulaz", GetType(Double))
        Dim dcIzlaz As DataColumn = New DataColumn("Izlaz", GetType(Double))
        Dim dcProdano As DataColumn = New DataColumn("Prodano", GetType(Double))
        Dim dcStanje As DataColumn = New DataColumn("Stanje", GetType(Double))
        Dim dcPopis As DataColumn = New DataColumn("Popis", GetType(Double))
        Dim dcRazlika As DataColumn = New DataColumn("Razlika", GetType(Double))

        dtStanje.Columns.Add(dcHrana)
        dtStanje.Columns.Add(dcOdjel)
        dtStanje.Columns.Add(dcOdjelNaziv)
        dtStanje.Columns.Add(dcNazivArtikla)
        dtStanje.Columns.Add(dcDonos)
        dtStanje.Columns.Add(dcUlaz)
        dtStanje.Columns.Add(dcIzlaz)
        dtStanje.Columns.Add(dcProdano)
        dtStanje.Columns.Add(dcStanje)
        dtStanje.Columns.Add(dcPopis)
        dtStanje.Columns.Add(dcRazlika)

        poruka_radim(False, "", "")
        Application.DoEvents()

        Try
            For row = 0 To DataGridView1.Rows.Count - 1
                Dim myrow As DataRow = dtStanje.NewRow
                myrow("Hrana") = IIf(DataGridView1.Rows(row).Cells("Hrana").Value, 1, 0)
                myrow("Odjel") = DataGridView1.Rows(row).Cells("Odjel").Value
                myrow("OdjelNaziv") = DataGridView1.Rows(row).Cells("OdjelNaziv").Value
                myrow("NazivArtikla") = DataGridView1.Rows(row).Cells("NazivArtikla").Value
                myrow("Donos") = DataGridView1.Rows(row).Cells("Donos").Value
                myrow("Ulaz") = DataGridView1.Rows(row).Cells("Ulaz").Value
                myrow("Izlaz") = DataGridView1.Rows(row).Cells("Izlaz").Value
                myrow("Prodano") = DataGridView1.Rows(row).Cells("Prodano").Value
                myrow("Stanje") = DataGridView1.Rows(row).Cells("Stanje").Value
                myrow("Popis") = DataGridView1.Rows(row).Cells("Popis").Value
                myrow("Razlika") = DataGridView1.Rows(row).Cells("Razlika").Value
                dtStanje.Rows.Add(myrow)
            Next row

            Dim rpt As New rptStanjePodsankovaLista()
            rpt.SetDataSource(dtStanje)
            frmCR.CrystalReportViewer1.ReportSource = rpt
            rpt.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
            rpt.SetParameterValue("mDatum", MLString.ml_string(96, "Datum:"))
            rpt.SetParameterValue("mSank", MLString.ml_string(6806, "Šank:"))
            rpt.SetParameterValue("mRB", MLString.ml_string(57, "RB"))
            rpt.SetParameterValue("mNazivArtikla", MLString.ml_string(120, "Naziv artikla"))
            rpt.SetParameterValue("mStanje", MLString.ml_string(2048, "Stanje"))
            rpt.SetParameterValue("mPopis", MLString.ml_string(2738, "Popis"))
            rpt.SetParameterValue("NaslovDokumenta", MLString.ml_string(5691, "INVENTURA ŠANKA"))
            rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rpt.SetParameterValue("Tel", mTelefon)
            rpt.SetParameterValue("Fax", mFax)
            rpt.SetParameterValue("Ziro", mZiro)
            rpt.SetParameterValue("MB", mOIB)
            rpt.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
            rpt.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
            rpt.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
            rpt.SetParameterValue("mMB", MLString.ml_string(15, "OIB:"))
            rpt.SetParameterValue("MT", cboMT.Text)
            rpt.SetParameterValue("Podsank", cboSank.Text)
            rpt.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") + My.Application.Info.Version.Major.ToString + "." + My.Application.Info.Version.Minor.ToString + "." + My.Application.Info.Version.Build.ToString() + ", " + My.Computer.Name + ", " + My.User.Name + ", " + Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            If cboStareInventure.SelectedValue = -1 Then
                rpt.SetParameterValue("Datum", Format(dtpDatum.Value, "dd.MM.yyyy HH:mm:ss"))
                rpt.SetParameterValue("Status", MLString.ml_string(4195, "DOKUMENT NIJE ZAKLJUČEN"))
            Else
                rpt.SetParameterValue("Datum", Format(Convert.ToDateTime(cboStareInventure.Text), "dd.MM.yyyy HH:mm:ss"))
                rpt.SetParameterValue("Status", MLString.ml_string(5695, "INVENTURA ZAKLJUČENA"))
            End If
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(MLString.ml_string(5696, "GREŠKA PRI ISPISU STANJA PODŠANKA") & vbCrLf & ex.Message, MLString.ml_string(5697, "STANJE PODŠANKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Clicking cboMT rebuilds the count list for the current values and hides the Brivovik button
    ''' until btnPrikazi checks again; cboSank is reloaded only on LostFocus.
    ''' </summary>
    Private Sub cboMT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.Click
        PostaviStareInventure()
        btnUcitajInventureSankSBrivovik.Visible = False
    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus

    End Sub

    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        ' Enter is turned into Tab so the keyboard moves focus to the next control.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' Leaving cboMT reloads cboSank for the new value before rebuilding the count list, since that
    ''' list depends on both values.
    ''' </summary>
    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
        cboSank.DataSource = SelectResult("SELECT ID,Naziv from Podsankovi where MT=" & cboMT.SelectedValue & " UNION SELECT 0 as ID, 'GLAVNO SKLADIŠTE' as Naziv from Config order by ID", Nothing, True)
        cboSank.DisplayMember = "Naziv"
        cboSank.ValueMember = "ID"
        PostaviStareInventure()
    End Sub

    ''' <summary>
    ''' Lists only counts of the current year from ZBO_Datum, plus the -1 row for a new count. The
    ''' "NOVA INVENTURA" row comes first, then stored counts from newest to oldest by DatumZaklj.
    ''' </summary>
    Private Sub PostaviStareInventure()
        ' Styles 104 and 108 render DatumZaklj as day.month.year plus hours:minutes:seconds, the
        ' text that Ispis and IspisListe parse back. Redoslijed 0 puts the -1 row first, and
        ' DatumSort keeps the real datetime for ordering, because the text form would not sort by
        ' date.
        cboStareInventure.DataSource = SelectResult("SELECT ID, CONVERT(VARCHAR(10), DatumZaklj, 104) + ' ' + CONVERT(VARCHAR(8), DatumZaklj, 108) as DatumZaklj, 1 as Redoslijed, DatumZaklj as DatumSort from InventuraSankG where MT=" & _
                                                    cboMT.SelectedValue & " and Sank= " & cboSank.SelectedValue & " and Godina=" & Year(ZBO_Datum(cboMT.SelectedValue)) & " UNION SELECT -1 as ID, 'NOVA INVENTURA' as DatumZaklj, 0 as Redoslijed, NULL as DatumSort from Config order by Redoslijed, DatumSort desc", Nothing, True)
        cboStareInventure.DisplayMember = "DatumZaklj"
        cboStareInventure.ValueMember = "ID"
        ' Every rebuild returns the form to new-count mode.
        cboStareInventure.SelectedValue = -1L
    End Sub

    ''' <summary>
    ''' Hides the Uskladjeno label, which belongs to the count shown before.
    ''' </summary>
    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
        lblStatusDok.Visible = False
    End Sub

    Private Sub cboSank_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSank.Click
        PostaviStareInventure()
        btnUcitajInventureSankSBrivovik.Visible = False
    End Sub

    ''' <summary>
    ''' True when at least one InventuraSankSBrivovikG header for this cboMT and cboSank still has
    ''' SmartCommStatus 1; any query error counts as False, which hides the load button.
    ''' </summary>
    Private Function PostaviInventureSankSBrivovik() As Boolean
        Dim rs As DataTable = Nothing
        Try
            rs = SelectResult("Select ID from InventuraSankSBrivovikG where MT=" & cboMT.SelectedValue & " and Sank=" & cboSank.SelectedValue & " and SmartCommStatus=1", Nothing, True)
            If rs.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub cboSank_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSank.GotFocus

    End Sub

    Private Sub cboSank_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSank.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the count list each time cboSank loses focus, so the list follows the Sank shown.
    ''' </summary>
    Private Sub cboSank_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSank.LostFocus
        PostaviStareInventure()
    End Sub

    Private Sub cboSank_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSank.SelectedIndexChanged
        lblStatusDok.Visible = False
    End Sub

    Private Sub rbA_Z_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub rbA_Z_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub rbOdjel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub rbOdjel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboStareInventure_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboStareInventure.GotFocus

    End Sub

    Private Sub cboStareInventure_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboStareInventure.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboStareInventure_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboStareInventure.KeyPress

    End Sub

    Private Sub cboStareInventure_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboStareInventure.LostFocus

    End Sub

    ''' <summary>
    ''' Switching counts empties the grid, so saving then reports no rows and printing prints an
    ''' empty sheet until btnPrikazi reloads it.
    ''' </summary>
    Private Sub cboStareInventure_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboStareInventure.SelectedIndexChanged
        lblStatusDok.Visible = False
        DataGridView1.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Sets the count moment to now; dtpDatum is both the end of NovaInventura's movement window
    ''' and the DatumZaklj that btnSpremi stores.
    ''' </summary>
    Private Sub btnTrenutnoVrijeme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTrenutnoVrijeme.Click
        dtpDatum.Value = Date.Now
    End Sub

    Private Sub btnIspisListe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspisListe.Click
        IspisListe()
    End Sub

    ''' <summary>
    ''' Copies Popis from the chosen Brivovik uploads into grid rows with the same IDArtikla and
    ''' recomputes both differences. FindInventureSank returns the chosen upload IDs as
    ''' comma-separated text.
    ''' </summary>
    Private Sub btnUcitajInventureSankSBrivovik_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUcitajInventureSankSBrivovik.Click
        Dim InventureSank As String = frmUcitajInventuruSankSBrivovik.FindInventureSank(cboMT.SelectedValue, cboSank.SelectedValue)
        ' Empty text means nothing was chosen, and the grid is left as it is.
        If InventureSank = "" Then
            Exit Sub
        End If

        Dim ListaInventura As String() = Split(InventureSank, ",")

        Dim dtStavkeU As DataTable = Nothing

        Dim Query As String = ""
        Dim command As New SqlClient.SqlCommand("", myConnection)

        For i As Integer = 0 To ListaInventura.Length - 1
            ' PRVO POPISUJEMO SVE ONO STO JE VEĆ DONEO U POPIS
            dtStavkeU = SelectResult("Select IDArtikla,Popis from InventuraSankSBrivovikS where ID=" & ListaInventura(i), Nothing, True)

            'Napunjavanje tablice
            For j As Integer = 0 To dtStavkeU.Rows.Count - 1
                For k As Integer = 0 To DataGridView1.Rows.Count - 1
                    ' Each upload row is compared with every grid row, so the work grows with
                    ' upload rows times grid rows; articles not in the grid are skipped.
                    If dtStavkeU.Rows(j)("IDArtikla") = DataGridView1.Rows(k).Cells("IDArtikla").Value Then
                        ' The uploaded value replaces Popis instead of adding to it, so when two
                        ' chosen uploads list the same article, the later one in the list wins.
                        DataGridView1.Rows(k).Cells("Popis").Value = Format(dtStavkeU.Rows(j)("Popis"), "#,##0.000")

                        DataGridView1.Rows(k).Cells("Razlika").Value = Format((0 + DataGridView1.Rows(k).Cells("Popis").Value) - DataGridView1.Rows(k).Cells("Stanje").Value, "#,##0.000")
                        DataGridView1.Rows(k).Cells("KnjigRazlika").Value = Format((0 + DataGridView1.Rows(k).Cells("Popis").Value) - DataGridView1.Rows(k).Cells("KnjigStanje").Value, "#,##0.000")
                    End If
                Next
            Next
            ' The upload is marked 2 at once, before the grid is saved. PostaviInventureSankSBrivovik
            ' only offers status 1, so the upload is not offered again even if the form closes
            ' without saving.
            Query = "UPDATE InventuraSankSBrivovikG SET SmartCommStatus=2 where ID=" & ListaInventura(i)
            command.CommandText = Query
            command.ExecuteNonQuery()
        Next

        'ponovo provjeri da li ima još neobrađenih uploadiranih inventura, da makne gumb da se ne uploadiraju dvaput
        If PostaviInventureSankSBrivovik() = True Then
            btnUcitajInventureSankSBrivovik.Visible = True
        Else
            btnUcitajInventureSankSBrivovik.Visible = False
        End If

        Poruka(MLString.ml_string(5698, "INVENTURA ŠANKA S BRIVOVIK USPJEŠNO UČITANE"))
        Application.DoEvents()
    End Sub

    Private Sub dtpDatum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatum.ValueChanged

    End Sub

    ''' <summary>
    ''' Loads counted quantities from an Excel sheet with 'ean' and 'izmjereno' columns into Popis,
    ''' for the grid row whose IDArtikla DajIDizEAN returns for each EAN; sheet rows whose EAN gives
    ''' 0 are skipped.
    ''' </summary>
    Private Sub btnUcitajExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUcitajExcel.Click
        Dim ExcelTable As DataTable = Nothing
        Dim idArtikla As Int64 = 0
        Dim Pregazi As Boolean = False

        ExcelTable = ImportFromExcel("")
        If ExcelTable Is Nothing Then Exit Sub
        ' Yes adds to the Popis already in the grid; No sets Pregazi, which first zeroes Popis for
        ' every article named in the sheet.
        If XtraMessageBox.Show(MLString.ml_string(4153, "ŽELITE LI NADODATI KOLIČINE NA VEĆ UPISANE ?"), MLString.ml_string(4154, "UČITAVANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Pregazi = False
        Else
            Pregazi = True
        End If

        If ExcelTable.Columns.Contains("ean") And ExcelTable.Columns.Contains("izmjereno") Then
            If Pregazi Then
                ' Zeroing is a separate pass that runs before any adding, so in overwrite mode
                ' duplicate EAN rows in the sheet still add up.
                For i As Integer = 0 To ExcelTable.Rows.Count - 1
                    idArtikla = DajIDizEAN(ExcelTable.Rows(i)("ean"))
                    If idArtikla <> 0 Then
                        For j As Integer = 0 To DataGridView1.Rows.Count - 1
                            If idArtikla = DataGridView1.Rows(j).Cells("IDArtikla").Value Then
                                DataGridView1.Rows(j).Cells("Popis").Value = Format(0, "#,##0.000")
                                DataGridView1.Rows(j).Cells("Razlika").Value = Format((0 + DataGridView1.Rows(j).Cells("Popis").Value) - DataGridView1.Rows(j).Cells("Stanje").Value, "#,##0.000")
                                DataGridView1.Rows(j).Cells("KnjigRazlika").Value = Format((0 + DataGridView1.Rows(j).Cells("Popis").Value) - DataGridView1.Rows(j).Cells("KnjigStanje").Value, "#,##0.000")
                            End If
                        Next
                    End If
                Next
            End If
            For i As Integer = 0 To ExcelTable.Rows.Count - 1
                idArtikla = DajIDizEAN(ExcelTable.Rows(i)("ean"))
                If idArtikla <> 0 Then
                    For j As Integer = 0 To DataGridView1.Rows.Count - 1
                        If idArtikla = DataGridView1.Rows(j).Cells("IDArtikla").Value Then
                            ' The measured text has '.' swapped for ',' and is converted by VB
                            ' under the current culture. Example: under a culture using ',' as the
                            ' decimal separator, Popis 3 and izmjereno "2.5" give 5.5 in add mode,
                            ' and 2.5 in overwrite mode.
                            DataGridView1.Rows(j).Cells("Popis").Value = Format((0 + DataGridView1.Rows(j).Cells("Popis").Value) + Decimal.Add(0, ExcelTable.Rows(i)("izmjereno").ToString.Replace(".", ",")), "#,##0.000")
                            DataGridView1.Rows(j).Cells("Razlika").Value = Format((0 + DataGridView1.Rows(j).Cells("Popis").Value) - DataGridView1.Rows(j).Cells("Stanje").Value, "#,##0.000")
                            DataGridView1.Rows(j).Cells("KnjigRazlika").Value = Format((0 + DataGridView1.Rows(j).Cells("Popis").Value) - DataGridView1.Rows(j).Cells("KnjigStanje").Value, "#,##0.000")
                        End If
                    Next
                End If
            Next
            Poruka(MLString.ml_string(4155, "INVENTURA ŠANKA IZ EXCEL-a USPJEŠNO UČITANA"))
        Else
            Poruka(MLString.ml_string(4156, "ODABRANI EXCEL NIJE ISPRAVNOG FORMATA !"))
        End If
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Applies the colour from postavi_boje after InitializeComponent has created the controls, and
    ''' sets a MsgBoxLocalizer as the DevExpress editors' active localizer.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is static, so this applies to every DevExpress editor in the
        ' application, not only to this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer

    End Sub

End Class
