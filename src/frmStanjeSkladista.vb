' Shows, for one cost centre (MT), each stock article's carried-over quantity, receipts, issues
' and sales since the last stock-take. It also lets the user enter or import physical counts,
' saves the differences and prints the result. Loading the form fills the MT list, and every MT
' change runs Postavi_Obracune, which sets lblZadnjiDatum to the last stock-take date and fills
' cboZ with the closings (Z rows) since then. btnPrikazi_Click reads both controls, builds the
' figures through two session temp tables and one joined query, and fills DataGridView2 row by
' row. Count entry, till-count import, saving and the three prints all read and write the grid's
' cells by column name, so the grid is the state they share and stays empty until Prikazi has run.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Public Class frmStanjeSkladista
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Recomputes the whole grid for the selected MT. The period runs from the last stock-take date
    ''' shown in lblZadnjiDatum to the closing chosen in cboZ.
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Dim dtZadnjiZ As System.Data.DataTable = Nothing, PosljednjeStanje As System.Data.DataTable = Nothing, dt As System.Data.DataTable = Nothing
        Dim IDArtikla As System.Data.DataColumn, SaldoImC As DataColumn

        Dim dtTmp As System.Data.DataTable
        Dim SqlCmd As New SqlCommand("", myConnection)

        ' Zero means no timeout, so the stored procedure and the large join below may run as long
        ' as they need.
        SqlCmd.CommandTimeout = 0

        poruka_radim(False)
        ' Removes rows from the last index down, so every removal leaves the lower indexes that
        ' are still to be visited unchanged. The grid is filled with Rows.Add, so it has no data
        ' source that would block Remove.
        With DataGridView2
            Dim n As Int32 = .RowCount - 1
            While n >= 0
                .Rows.Remove(.Rows(n))
                n = n - 1
            End While
        End With

        pb1.Visible = True
        pb1.Value = 0

        ' The label holds either "01.01.2000" or a "dd.MM.yyyy HH:mm:ss" text written by
        ' Postavi_Obracune, and CDate parses it with the current culture. If the label is blank or
        ' unparsable, CDate throws before any database work starts.
        Dim dat As Date = Format(CDate(lblZadnjiDatum.Text), "yyyy-MM-dd HH:mm:ss")
        ' Needs a closing strictly later than the last stock-take. Postavi_Obracune lists closings
        ' with >=, so the closing that Spremi stored as DatumZaklj still appears in cboZ, but if
        ' it is the only one, this check stops with "no newer closings".
        dtZadnjiZ = SelectResult("Select Z, DatumZatvaranja from Z where MT=" & cboMT.SelectedValue & "and DatumZatvaranja > '" & Format(dat, "yyyy-MM-dd HH:mm:ss") & "' order by DatumZatvaranja DESC", Nothing, True)
        If dtZadnjiZ.Rows.Count = 0 Then
            poruka_radim(True)
            XtraMessageBox.Show(ml_string(5701, "Nema novijih obračuna !"), ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        'zadnji Z
        Dim Zatvaranje As Date = Format(CDate(cboZ.Text), "yyyy-MM-dd HH:mm:ss")

        ' Appended to the end of the big query below. If none of the three radio buttons is
        ' checked, the rows come back in no guaranteed order.
        Dim sort As String = ""
        If rbA_Z.Checked = True Then
            sort = " order by NazivArtikla"
        ElseIf rbOdjel.Checked = True Then
            sort = " order by Odjel, NazivArtikla"
        ElseIf rbPiceHrana.Checked = True Then
            sort = " order by Hrana, NazivArtikla"
        End If

        dtTmp = New System.Data.DataTable("dtTmp")
        IDArtikla = New DataColumn("IDArtikla", GetType(System.Int64))
        SaldoImC = New DataColumn("Saldo", GetType(System.Decimal))

        dtTmp.Columns.Add(IDArtikla)
        dtTmp.Columns.Add(SaldoImC)

        ' The query built below reads #TempStanjeSVIArtikli (IDArtikla, Saldo) as the carried-over
        ' balance at dat, and this method drops that table at the end. So it must exist on
        ' myConnection's session once ZalihaNCSviArtikli has returned. #Temp2 is then created and
        ' filled by Voditelj_StanjeSkl with receipts, issues and sales per article between dat and
        ' the cboZ closing (Zatvaranje).
        Dim strSqlDat As String

        '####### STARO STANJE
        ZalihaNCSviArtikli(cboMT.SelectedValue, Format(dat, "yyyy-MM-dd HH:mm:ss"))
        '######### PLUS ULAZ
        strSqlDat = ("CREATE TABLE #Temp2 ( IDArtikla bigint,  Ulaz decimal(18,3), Izlaz decimal(18,3), Prodano decimal(18,3) ) " &
                     "INSERT INTO #Temp2 EXEC dbo.Voditelj_StanjeSkl " & cboMT.SelectedValue.ToString & ", '" & Format(dat, "yyyy-MM-dd HH:mm:ss") & "','" & Format(Zatvaranje, "yyyy-MM-dd HH:mm:ss") & "'")

        ' CREATE TABLE and INSERT…EXEC go as one batch on myConnection. Local # tables are visible
        ' only to the session that created them, so the join that reads them must run on that same
        ' session.
        SqlCmd.CommandText = strSqlDat
        SqlCmd.ExecuteNonQuery()


        '#### DONOS - Pocetno stanje 0 + nabave tijekom zadnjeg obracuna - prodaja tijekom zadnjeg obracuna = knjigovodstveno stanje

        strSqlDat = "select Art.IDArtikla, Art.NazivArtikla, Art.Odjel, Art.JMJ, Art.Hrana, Art.Donos, Art.Ulaz, Art.Izlaz, Art.Prodano, Inv.Razlika from " &
                     "(select X.IDArtikla, x.NazivArtikla, x.Odjel, x.JMJ, X.Hrana, y.Donos, Y.Ulaz, Y.Izlaz, Y.Prodano from " &
                     "(select ID as IDArtikla, Naziv as NazivArtikla, Odjel, JMJ.NazivJMJ as JMJ, Hrana " &
                     "from Artikli LEFT join JMJ on Artikli.JMJ=jmj.IDJMJ " &
                     "where (Artikli.Vrsta = 2 or Artikli.Vrsta = 3 or Artikli.Vrsta = 9 or Artikli.Vrsta = 96)) X " &
                     "Left Join  " &
                     "(SELECT z.idartikla,SUM(z.Donos) AS Donos,SUM(z.ulaz) AS ulaz,SUM(z.izlaz) AS izlaz,SUM(z.prodano) AS prodano FROM  " &
                     "(SELECT #TempStanjeSVIArtikli.IDArtikla,#TempStanjeSVIArtikli.Saldo AS Donos,0 AS Ulaz,0 AS Izlaz,0 AS Prodano FROM #TempStanjeSVIArtikli " &
                     "UNION ALL " &
                     "SELECT #Temp2.IDArtikla,0 AS Donos,#Temp2.Ulaz,#Temp2.Izlaz,#Temp2.Prodano FROM #Temp2)z " &
                     "GROUP BY z.idartikla) Y on x.idArtikla=Y.IDArtikla) Art " &
                     "Left Join " &
                     "(Select IDArtikla, Zaliha as Razlika from InventuraSkladista left join InventuraSkladistaZaliha on InventuraSkladista.MT=InventuraSkladistaZaliha.MT where InventuraSkladista.MT = @p0 ) Inv On Art.IDArtikla=Inv.IDArtikla " &
                     " group by Art.IDArtikla, Art.NazivArtikla, Art.Odjel, Art.JMJ, Art.Hrana,  Art.Donos, Art.Ulaz, Art.Izlaz, Art.Prodano, Inv.Razlika" & sort

        ' Twelve slots, indexes 0 to 11, one per grid column. DataGridView.Rows.Add(Object())
        ' fills cells by position, so the grid's column order must match these indexes.
        Dim value(11) As Object
        ' The query's only placeholder is @p0, the MT used in the InventuraSkladista filter, and
        ' the MT is the only value passed. Articles of Vrsta 2, 3, 9 or 96 are left-joined both to
        ' the summed temp-table figures and to the stored differences, so an article with no
        ' movement or no saved difference still gets a row, with NULLs. The final GROUP BY over
        ' every selected column collapses identical rows that the InventuraSkladista join can
        ' repeat.
        PosljednjeStanje = SelectResultPar(strSqlDat, cboMT.SelectedValue)


        pb1.Maximum = PosljednjeStanje.Rows.Count
        ' The figures are held as Single. The SQL columns are decimal(18,3), so each value is
        ' converted on assignment.
        Dim Donos As Single = 0, DonosInv As Single = 0, Ulaz As Single = 0, Izlaz As Single = 0, Prodano As Single = 0, Razlika As Single = 0

        For i As Int32 = 0 To PosljednjeStanje.Rows.Count - 1
            pb1.Value = i
            ' Processes pending window messages on every row so the progress bar repaints. Clicks
            ' on the form's buttons are also handled while the loop is still running.
            Application.DoEvents()
            value(0) = PosljednjeStanje.Rows(i).Item("IDArtikla")
            value(1) = PosljednjeStanje.Rows(i).Item("NazivArtikla")
            value(2) = PosljednjeStanje.Rows(i).Item("JMJ")
            ' NULL comes from the left joins when an article has no balance, movement or saved
            ' difference. Each such value becomes 0, so the sums below never see DBNull.
            Donos = IIf(IsDBNull(PosljednjeStanje.Rows(i).Item("Donos")), 0, PosljednjeStanje.Rows(i).Item("Donos"))
            Ulaz = IIf(IsDBNull(PosljednjeStanje.Rows(i).Item("Ulaz")), 0, PosljednjeStanje.Rows(i).Item("Ulaz"))
            Izlaz = IIf(IsDBNull(PosljednjeStanje.Rows(i).Item("Izlaz")), 0, PosljednjeStanje.Rows(i).Item("Izlaz"))
            Prodano = IIf(IsDBNull(PosljednjeStanje.Rows(i).Item("Prodano")), 0, PosljednjeStanje.Rows(i).Item("Prodano"))
            ' Razlika is the Zaliha value Spremi stored for this MT and article, which is the
            ' count minus the book quantity at the time of the last save.
            Razlika = IIf(IsDBNull(PosljednjeStanje.Rows(i).Item("razlika")), 0, PosljednjeStanje.Rows(i).Item("razlika"))

            DonosInv = Donos + Razlika
            value(3) = Donos
            value(4) = DonosInv
            value(5) = Ulaz
            value(6) = Izlaz
            value(7) = Prodano
            ' Book quantity: carried over + received − issued − sold. For example, Donos 10, Ulaz
            ' 5, Izlaz 1 and Prodano 4 give 10.
            value(8) = Donos + Ulaz - Izlaz - Prodano
            ' Book quantity plus the stored difference. Continuing the example, a stored Razlika
            ' of −2 gives 8, which is the count saved last time. Spremi stores Popis − Knjige, so
            ' this slot and the previous one must stay in the grid's Popis and Knjige positions
            ' for a saved count to come back unchanged.
            value(9) = Donos + Ulaz - Izlaz - Prodano + Razlika
            value(10) = Razlika

            ' The Hrana flag is kept in the grid only so the drinks print and the food print can
            ' filter rows on it.
            value(11) = PosljednjeStanje.Rows(i).Item("Hrana")
            DataGridView2.Rows.Add(value)
            Application.DoEvents()
        Next

        ' Both temp tables live until the session ends. They are dropped here so that the next
        ' click can create #Temp2 again on the same connection without a "table already exists"
        ' error.
        SqlCmd.CommandText = "DROP TABLE #TempStanjeSVIArtikli"
        SqlCmd.ExecuteNonQuery()
        SqlCmd.CommandText = "DROP TABLE #Temp2"
        SqlCmd.ExecuteNonQuery()

        poruka_radim(True)

        ' Shows the import button only while PostaviInventureSankSBrivovik finds at least one till
        ' count waiting for this MT.
        If PostaviInventureSankSBrivovik() = True Then btnUcitajInventureSankSBrivovik.Visible = True Else btnUcitajInventureSankSBrivovik.Visible = False

        '######################
        DataGridView2.Columns("Popis").DefaultCellStyle.BackColor = Color.Beige

        ' Resets the progress bar. It last stood at one below its Maximum.
        pb1.Value = 0
        pb1.Visible = False
        '#####################

    End Sub

    ''' <summary>
    ''' Fills cboMT before Postavi_Obracune runs, because that method builds its queries from
    ''' cboMT.SelectedValue.
    ''' </summary>
    Private Sub frmStanjeSkladista_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboMT.DataSource = SelectResult("Select MT, NazivMT from MT where Aktivan=1 order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' GetSetting reads the per-user default MT. Val and CLng turn a missing or non-numeric
        ' setting into 0.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        'Zadnji z u bazi podataka

        Postavi_Obracune()
    End Sub
    ''' <summary>
    ''' Sets the start of the reporting period and the list of closings it can end at. Any exception
    ''' is swallowed, so a failing query leaves lblZadnjiDatum and cboZ as they were.
    ''' </summary>
    Private Sub Postavi_Obracune()
        Try
            Dim dtInventura As DataTable = Nothing
            Dim di As Date = DateSerial(2000, 1, 1)

            ' DatumZaklj DESC puts the newest stock-take first, and only that first row is used.
            dtInventura = SelectResult("Select DatumZaklj from InventuraSkladista where mt=" & cboMT.SelectedValue & " order by DatumZaklj DESC", Nothing, True)

            ' With no stock-take for this MT, the period starts at 2000-01-01, and the label shows
            ' that date in the same dd.MM.yyyy form btnPrikazi_Click parses.
            If dtInventura.Rows.Count = 0 Then
                di = DateSerial(2000, 1, 1)
                lblZadnjiDatum.Text = "01.01.2000"
            Else
                di = dtInventura.Rows(0).Item("DatumZaklj")
                lblZadnjiDatum.Text = Format(dtInventura.Rows(0).Item("DatumZaklj"), "dd.MM.yyyy HH:mm:ss")
            End If

            ' Closings on or after the stock-take date, newest first. cboZ shows DatumZatvaranja,
            ' and both btnPrikazi_Click and Spremi read that text back with CDate.
            dtInventura = SelectResult("Select Z,DatumZatvaranja from Z where mt=" & cboMT.SelectedValue & " and DatumZatvaranja >= '" & Format(di, "yyyy-MM-dd HH:mm:ss") & "' order by DatumZatvaranja DESC", Nothing, True)
            cboZ.DataSource = dtInventura
            cboZ.DisplayMember = "DatumZatvaranja"
            cboZ.ValueMember = "Z"

            ' The newest closing is preselected. With no rows, nothing is selected, and cboZ.Text
            ' stays empty.
            If dtInventura.Rows.Count > 0 Then
                cboZ.SelectedIndex = 0

            End If

        Catch ex As Exception

        End Try
    End Sub
    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        ' Saving runs only after a Yes answer. Spremi reports its own errors, so only success is
        ' announced here.
        If XtraMessageBox.Show(ml_string(5702, "Jeste li sigurni "), ml_string(3378, "Spremanje"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        If Spremi() Then Poruka(ml_string(5677, "PODACI SPREMLJENI !"))
    End Sub
    ''' <summary>
    ''' Writes one difference per grid row, then records the selected closing as the new stock-take
    ''' date for the MT. Returns False on the first failure. Rows written before that failure stay
    ''' written, because no transaction wraps the loop.
    ''' </summary>
    Private Function Spremi() As Boolean
        poruka_radim(False)
        Dim SqlCmd As New SqlCommand("", myConnection)
        SqlCmd.CommandTimeout = 0
        Dim ds As DataTable = Nothing

        For i As Int32 = 0 To DataGridView2.Rows.Count - 1

            Try
                ' Looks up the MT and article pair to choose between INSERT and UPDATE. That keeps
                ' at most one InventuraSkladistaZaliha row per pair as long as only this method
                ' writes it.
                ds = SelectResult("Select * from InventuraSkladistaZaliha where MT=" & cboMT.SelectedValue & " and IDArtikla=" & DataGridView2.Rows(i).Cells("IDArtikla").Value, Nothing, True)

                If ds.Rows.Count = 0 Then
                    SqlCmd.CommandText = "INSERT INTO InventuraSkladistaZaliha (MT,IDArtikla,Zaliha) Values (@MT,@IDArtikla,@Zaliha)"
                Else
                    SqlCmd.CommandText = " UPDATE InventuraSkladistaZaliha set Zaliha = @Zaliha where MT=@MT and IDArtikla =@IDArtikla"

                End If

                ' One SqlCommand is reused for every row, so the previous row's parameters are
                ' cleared before new ones are added.
                SqlCmd.Parameters.Clear()
                SqlCmd.Parameters.AddWithValue("@MT", cboMT.SelectedValue)
                SqlCmd.Parameters.AddWithValue("@IDArtikla", DataGridView2.Rows(i).Cells("IDArtikla").Value)
                ' Zaliha = Popis − Knjige. For a count of 8 against a book quantity of 10, −2 is
                ' stored, and btnPrikazi_Click later reads it as Razlika.
                SqlCmd.Parameters.AddWithValue("@Zaliha", Convert.ToDecimal(DataGridView2.Rows(i).Cells("Popis").Value - DataGridView2.Rows(i).Cells("Knjige").Value))
                SqlCmd.ExecuteNonQuery()
            Catch ex As Exception
                ' Names the article whose row failed and stops the loop.
                XtraMessageBox.Show(ml_string(5703, "GREŠKA PRI SPREMANJU ARTIKLA ") & DataGridView2.Rows(i).Cells("NazivArtikla").Value, ml_string(5704, "STANJE SKLADIŠTA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try
        Next

        Try
            ds = Nothing
            SqlCmd.Parameters.Clear()
            ' Delete-then-insert leaves exactly one InventuraSkladista row per MT.
            ' Postavi_Obracune then reads its DatumZaklj as the next period start, so after a save
            ' the following Prikazi counts from the closing that was just used.
            SqlCmd.CommandText = "DELETE FROM InventuraSkladista where MT=@MT INSERT INTO InventuraSkladista ( MT, DatumZaklj ) Values ( @MT,@DatumZaklj)"
            SqlCmd.Parameters.AddWithValue("@MT", cboMT.SelectedValue)
            ' The stock-take date is the closing text selected in cboZ. If cboZ is empty, CDate
            ' throws and the error message below is shown.
            SqlCmd.Parameters.AddWithValue("@DatumZaklj", CDate(cboZ.Text))
            SqlCmd.ExecuteNonQuery()
            poruka_radim(True)
        Catch ex As Exception
            poruka_radim(True)
            XtraMessageBox.Show(ml_string(5705, "GREŠKA PRI SPREMANJU DATUMA INVENTURE U TABLICU INVENTURA SKLADIŠTA !") & vbCrLf & vbCrLf & ex.Message, ml_string(5704, "STANJE SKLADIŠTA"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End Try


        ' Reached only when every row and the stock-take date were written.
        Return True
    End Function

    ''' <summary>
    ''' Prints every grid row in rptStanjeSkladista and shows it in frmCR. The two print handlers
    ''' below differ from this one only in filtering on Hrana and in naming the carried-over column
    ''' Donos instead of ZadnjeStanje.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click

        Dim dtPrint As New System.Data.DataTable
        Dim naziv As DataColumn = New DataColumn("NazivArtikla", GetType(String))
        Dim jmj As DataColumn = New DataColumn("JMJ", GetType(String))
        Dim ZadnjeStanje As DataColumn = New DataColumn("ZadnjeStanje", GetType(Double))
        Dim Ulaz As DataColumn = New DataColumn("Ulaz", GetType(Double))
        Dim Izlaz As DataColumn = New DataColumn("Izlaz", GetType(Double))
        Dim Prodano As DataColumn = New DataColumn("Prodano", GetType(Double))
        Dim Knjige As DataColumn = New DataColumn("Knjige", GetType(Double))
        Dim Popis As DataColumn = New DataColumn("Popis", GetType(Double))
        Dim Razlika As DataColumn = New DataColumn("Razlika", GetType(Double))

        dtPrint.Columns.Add(naziv)
        dtPrint.Columns.Add(jmj)
        dtPrint.Columns.Add(ZadnjeStanje)
        dtPrint.Columns.Add(Ulaz)
        dtPrint.Columns.Add(Izlaz)
        dtPrint.Columns.Add(Prodano)
        dtPrint.Columns.Add(Knjige)
        dtPrint.Columns.Add(Popis)
        dtPrint.Columns.Add(Razlika)

        poruka_radim(False)
        Application.DoEvents()

        Try
            Dim ds As DataTable = Nothing
            Dim myReport As rptStanjeSkladista, DateZ As Date
            ' The report date is the MT's newest closing overall, not the cboZ selection used to
            ' build the grid.
            ds = SelectResult("Select Z, DatumZatvaranja from Z where MT=" & cboMT.SelectedValue & " order by DatumZatvaranja DESC", Nothing, True)
            If ds.Rows.Count = 0 Then
                ' Falls back to 2011-01-01 when the MT has no closings at all.
                DateZ = DateSerial(2011, 1, 1)
            Else
                DateZ = CDate(ds.Rows(0).Item("DatumZatvaranja"))
            End If

            ' Copies cell values as they are. After manual entry or import, Popis and Razlika hold
            ' formatted strings, and assigning them to a Double column converts them with the
            ' current culture.
            For i As Int32 = 0 To DataGridView2.Rows.Count - 1
                Dim nRow As DataRow = dtPrint.NewRow
                nRow("NazivArtikla") = DataGridView2.Rows(i).Cells("NazivArtikla").Value
                nRow("JMJ") = DataGridView2.Rows(i).Cells("JMJ").Value
                ' ZadnjeStanje is filled from the grid's Donos column.
                nRow("ZadnjeStanje") = DataGridView2.Rows(i).Cells("Donos").Value
                nRow("Ulaz") = DataGridView2.Rows(i).Cells("Ulaz").Value
                nRow("Izlaz") = DataGridView2.Rows(i).Cells("Izlaz").Value
                nRow("Prodano") = DataGridView2.Rows(i).Cells("Prodano").Value
                nRow("Knjige") = DataGridView2.Rows(i).Cells("Knjige").Value
                nRow("Popis") = DataGridView2.Rows(i).Cells("Popis").Value
                nRow("Razlika") = DataGridView2.Rows(i).Cells("Razlika").Value
                dtPrint.Rows.Add(nRow)
            Next

            ' The data source and the viewer link are set before the parameters, and the viewer
            ' form is shown only after every parameter has a value.
            myReport = New rptStanjeSkladista
            myReport.SetDataSource(dtPrint)
            frmCR.CrystalReportViewer1.ReportSource = myReport

            '#####################################################################################
            myReport.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            myReport.SetParameterValue("mDatum", ml_string(96, "Datum:"))
            myReport.SetParameterValue("mRB", ml_string(57, "RB"))
            myReport.SetParameterValue("mNazivArtikla", ml_string(120, "Naziv artikla"))
            myReport.SetParameterValue("mJMJ", ml_string(114, "JMJ"))
            myReport.SetParameterValue("mDonos", ml_string(1146, "Donos"))
            myReport.SetParameterValue("mUlaz", ml_string(2707, "Ulaz"))
            myReport.SetParameterValue("mIzlaz", ml_string(2708, "Izlaz"))
            myReport.SetParameterValue("mProdano", ml_string(1149, "Prodano"))
            myReport.SetParameterValue("mKnjigStanje", ml_string(6808, "Knjigov. stanje"))
            myReport.SetParameterValue("mInventura", ml_string(925, "Inventura"))
            myReport.SetParameterValue("mRazlika", ml_string(1512, "Razlika"))
            myReport.SetParameterValue("NaslovDokumenta", ml_string(6809, "INVENTURA SKLADIŠTA"))
            myReport.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            myReport.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)

            myReport.SetParameterValue("Tel", mTelefon)
            myReport.SetParameterValue("Fax", mFax)
            myReport.SetParameterValue("Ziro", mZiro)
            myReport.SetParameterValue("MB", mOIB)

            myReport.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            myReport.SetParameterValue("mFax", ml_string(23, "Fax:"))
            myReport.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            myReport.SetParameterValue("mMB", ml_string(15, "OIB:"))
            myReport.SetParameterValue("MT", cboMT.Text)
            '##################################################################################


            myReport.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            ' DateZ is the closing date chosen above, not the time of printing.
            myReport.SetParameterValue("Datum", DateZ)

            ' frmCR is shown without ShowDialog, so this handler returns right away.
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
        Catch ex As Exception
            poruka_radim(True)
            XtraMessageBox.Show(ml_string(5706, "GREŠKA PRI ISPISU STANJA SKLADIŠTA") & vbCrLf & ex.Message, ml_string(5704, "STANJE SKLADIŠTA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Same report as btnIspis_Click, limited to rows whose Hrana cell is False.
    ''' </summary>
    Private Sub btnIspisPice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspisPice.Click
        Dim dtPrint As New System.Data.DataTable
        Dim naziv As DataColumn = New DataColumn("NazivArtikla", GetType(String))
        Dim jmj As DataColumn = New DataColumn("JMJ", GetType(String))
        Dim ZadnjeStanje As DataColumn = New DataColumn("Donos", GetType(Double))
        Dim Ulaz As DataColumn = New DataColumn("Ulaz", GetType(Double))
        Dim Izlaz As DataColumn = New DataColumn("Izlaz", GetType(Double))
        Dim Prodano As DataColumn = New DataColumn("Prodano", GetType(Double))
        Dim Knjige As DataColumn = New DataColumn("Knjige", GetType(Double))
        Dim Zaliha As DataColumn = New DataColumn("Popis", GetType(Double))
        Dim Razlika As DataColumn = New DataColumn("Razlika", GetType(Double))

        dtPrint.Columns.Add(naziv)
        dtPrint.Columns.Add(jmj)
        dtPrint.Columns.Add(ZadnjeStanje)
        dtPrint.Columns.Add(Ulaz)
        dtPrint.Columns.Add(Izlaz)
        dtPrint.Columns.Add(Prodano)
        dtPrint.Columns.Add(Knjige)
        dtPrint.Columns.Add(Zaliha)
        dtPrint.Columns.Add(Razlika)
        poruka_radim(False)
        Application.DoEvents()

        Try
            Dim ds As DataTable = Nothing
            Dim myReport As rptStanjeSkladista, DateZ As Date
            ds = SelectResult("Select Z, DatumZatvaranja from Z where MT=" & cboMT.SelectedValue & " order by DatumZatvaranja DESC", Nothing, True)
            If ds.Rows.Count = 0 Then
                DateZ = DateSerial(2011, 1, 1)
            Else
                DateZ = CDate(ds.Rows(0).Item("DatumZatvaranja"))
            End If

            For i As Int32 = 0 To DataGridView2.Rows.Count - 1
                ' The Hrana cell holds the value copied from the query, and this comparison keeps
                ' the rows that are not flagged as food.
                If DataGridView2.Rows(i).Cells("Hrana").Value = False Then
                    Dim nRow As DataRow = dtPrint.NewRow
                    nRow("NazivArtikla") = DataGridView2.Rows(i).Cells("NazivArtikla").Value
                    nRow("JMJ") = DataGridView2.Rows(i).Cells("JMJ").Value
                    nRow("Donos") = DataGridView2.Rows(i).Cells("Donos").Value
                    nRow("Ulaz") = DataGridView2.Rows(i).Cells("Ulaz").Value
                    nRow("Izlaz") = DataGridView2.Rows(i).Cells("Izlaz").Value
                    nRow("Prodano") = DataGridView2.Rows(i).Cells("Prodano").Value
                    nRow("Knjige") = DataGridView2.Rows(i).Cells("Knjige").Value
                    nRow("Popis") = DataGridView2.Rows(i).Cells("Popis").Value
                    nRow("Razlika") = DataGridView2.Rows(i).Cells("Razlika").Value
                    dtPrint.Rows.Add(nRow)
                End If
            Next

            myReport = New rptStanjeSkladista
            myReport.SetDataSource(dtPrint)
            frmCR.CrystalReportViewer1.ReportSource = myReport

            '#####################################################################################
            myReport.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            myReport.SetParameterValue("mDatum", ml_string(96, "Datum:"))
            myReport.SetParameterValue("mRB", ml_string(57, "RB"))
            myReport.SetParameterValue("mNazivArtikla", ml_string(120, "Naziv artikla"))
            myReport.SetParameterValue("mJMJ", ml_string(114, "JMJ"))
            myReport.SetParameterValue("mDonos", ml_string(1146, "Donos"))
            myReport.SetParameterValue("mUlaz", ml_string(2707, "Ulaz"))
            myReport.SetParameterValue("mIzlaz", ml_string(2708, "Izlaz"))
            myReport.SetParameterValue("mProdano", ml_string(1149, "Prodano"))
            myReport.SetParameterValue("mKnjigStanje", ml_string(6808, "Knjigov. stanje"))
            myReport.SetParameterValue("mInventura", ml_string(925, "Inventura"))
            myReport.SetParameterValue("mRazlika", ml_string(1512, "Razlika"))
            myReport.SetParameterValue("NaslovDokumenta", ml_string(6809, "INVENTURA SKLADIŠTA"))
            myReport.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            myReport.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)

            myReport.SetParameterValue("Tel", mTelefon)
            myReport.SetParameterValue("Fax", mFax)
            myReport.SetParameterValue("Ziro", mZiro)
            myReport.SetParameterValue("MB", mOIB)

            myReport.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            myReport.SetParameterValue("mFax", ml_string(23, "Fax:"))
            myReport.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            myReport.SetParameterValue("mMB", ml_string(15, "OIB:"))
            myReport.SetParameterValue("MT", cboMT.Text)
            '##################################################################################


            myReport.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            myReport.SetParameterValue("Datum", DateZ)

            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
        Catch ex As Exception
            poruka_radim(True)
            XtraMessageBox.Show(ml_string(5706, "GREŠKA PRI ISPISU STANJA SKLADIŠTA") & vbCrLf & ex.Message, ml_string(5704, "STANJE SKLADIŠTA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Same report as btnIspis_Click, limited to rows whose Hrana cell is True.
    ''' </summary>
    Private Sub btnIspisHrana_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspisHrana.Click
        Dim dtPrint As New System.Data.DataTable
        Dim naziv As DataColumn = New DataColumn("NazivArtikla", GetType(String))
        Dim jmj As DataColumn = New DataColumn("JMJ", GetType(String))
        Dim ZadnjeStanje As DataColumn = New DataColumn("Donos", GetType(Double))
        Dim Ulaz As DataColumn = New DataColumn("Ulaz", GetType(Double))
        Dim Izlaz As DataColumn = New DataColumn("Izlaz", GetType(Double))
        Dim Prodano As DataColumn = New DataColumn("Prodano", GetType(Double))
        Dim Knjige As DataColumn = New DataColumn("Knjige", GetType(Double))
        Dim Zaliha As DataColumn = New DataColumn("Popis", GetType(Double))
        Dim Razlika As DataColumn = New DataColumn("Razlika", GetType(Double))

        dtPrint.Columns.Add(naziv)
        dtPrint.Columns.Add(jmj)
        dtPrint.Columns.Add(ZadnjeStanje)
        dtPrint.Columns.Add(Ulaz)
        dtPrint.Columns.Add(Izlaz)
        dtPrint.Columns.Add(Prodano)
        dtPrint.Columns.Add(Knjige)
        dtPrint.Columns.Add(Zaliha)
        dtPrint.Columns.Add(Razlika)
        poruka_radim(False)
        Application.DoEvents()

        Try
            Dim ds As DataTable = Nothing
            Dim myReport As rptStanjeSkladista, DateZ As Date
            ds = SelectResult("Select Z, DatumZatvaranja from Z where MT=" & cboMT.SelectedValue & " order by DatumZatvaranja DESC", Nothing, True)
            If ds.Rows.Count = 0 Then
                DateZ = DateSerial(2011, 1, 1)
            Else
                DateZ = CDate(ds.Rows(0).Item("DatumZatvaranja"))
            End If

            For i As Int32 = 0 To DataGridView2.Rows.Count - 1
                ' Keeps only rows flagged as food. Together with the drinks print, this splits the
                ' rows whose Hrana is True or False.
                If DataGridView2.Rows(i).Cells("Hrana").Value = True Then
                    Dim nRow As DataRow = dtPrint.NewRow
                    nRow("NazivArtikla") = DataGridView2.Rows(i).Cells("NazivArtikla").Value
                    nRow("JMJ") = DataGridView2.Rows(i).Cells("JMJ").Value
                    nRow("Donos") = DataGridView2.Rows(i).Cells("Donos").Value
                    nRow("Ulaz") = DataGridView2.Rows(i).Cells("Ulaz").Value
                    nRow("Izlaz") = DataGridView2.Rows(i).Cells("Izlaz").Value
                    nRow("Prodano") = DataGridView2.Rows(i).Cells("Prodano").Value
                    nRow("Knjige") = DataGridView2.Rows(i).Cells("Knjige").Value
                    nRow("Popis") = DataGridView2.Rows(i).Cells("Popis").Value
                    nRow("Razlika") = DataGridView2.Rows(i).Cells("Razlika").Value
                    dtPrint.Rows.Add(nRow)
                End If
            Next

            myReport = New rptStanjeSkladista
            myReport.SetDataSource(dtPrint)
            frmCR.CrystalReportViewer1.ReportSource = myReport

            '#####################################################################################
            myReport.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            myReport.SetParameterValue("mDatum", ml_string(96, "Datum:"))
            myReport.SetParameterValue("mRB", ml_string(57, "RB"))
            myReport.SetParameterValue("mNazivArtikla", ml_string(120, "Naziv artikla"))
            myReport.SetParameterValue("mJMJ", ml_string(114, "JMJ"))
            myReport.SetParameterValue("mDonos", ml_string(1146, "Donos"))
            myReport.SetParameterValue("mUlaz", ml_string(2707, "Ulaz"))
            myReport.SetParameterValue("mIzlaz", ml_string(2708, "Izlaz"))
            myReport.SetParameterValue("mProdano", ml_string(1149, "Prodano"))
            myReport.SetParameterValue("mKnjigStanje", ml_string(6808, "Knjigov. stanje"))
            myReport.SetParameterValue("mInventura", ml_string(925, "Inventura"))
            myReport.SetParameterValue("mRazlika", ml_string(1512, "Razlika"))
            myReport.SetParameterValue("NaslovDokumenta", ml_string(6809, "INVENTURA SKLADIŠTA"))
            myReport.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            myReport.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)

            myReport.SetParameterValue("Tel", mTelefon)
            myReport.SetParameterValue("Fax", mFax)
            myReport.SetParameterValue("Ziro", mZiro)
            myReport.SetParameterValue("MB", mOIB)

            myReport.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            myReport.SetParameterValue("mFax", ml_string(23, "Fax:"))
            myReport.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            myReport.SetParameterValue("mMB", ml_string(15, "OIB:"))
            myReport.SetParameterValue("MT", cboMT.Text)
            '##################################################################################


            myReport.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            myReport.SetParameterValue("Datum", DateZ)

            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
        Catch ex As Exception
            poruka_radim(True)
            XtraMessageBox.Show(ml_string(5706, "GREŠKA PRI ISPISU STANJA SKLADIŠTA") & vbCrLf & ex.Message, ml_string(5704, "STANJE SKLADIŠTA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub DataGridView2_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick

    End Sub

    ''' <summary>
    ''' Enter on any cell asks for the physical count of the current row's article, then rewrites
    ''' Popis and Razlika on that row only.
    ''' </summary>
    Private Sub DataGridView2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView2.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim novoStanje As Decimal = 0
            Try
                ' InputBox returns an empty string on Cancel. Convert.ToDecimal then throws, so
                ' Cancel, empty or non-numeric input leave the row's count as it was.
                novoStanje = Convert.ToDecimal(InputBox(ml_string(5707, "Popis za ") & DataGridView2.Rows(DataGridView2.CurrentCell.RowIndex).Cells("NazivArtikla").Value, ml_string(5708, "Novo stanje"), ""))
            Catch ex As Exception
                Exit Sub
            End Try
            ' novoStanje is a Decimal that Convert.ToDecimal has already produced, so IsNumeric is
            ' True whenever this point is reached.
            If IsNumeric(novoStanje) Then
                ' Stored as text with three decimals, for example 12.5 becomes 12.500 in the
                ' current culture's separators. Spremi and the prints convert it back.
                DataGridView2.Rows(DataGridView2.CurrentCell.RowIndex).Cells("Popis").Value = Format(0 + novoStanje, "#,##0.000")
                ' Razlika = count − Knjige. For example, 12.5 against a book quantity of 10 gives
                ' 2.500.
                DataGridView2.Rows(DataGridView2.CurrentCell.RowIndex).Cells("Razlika").Value = Format(0 + novoStanje - Convert.ToDecimal(DataGridView2.Rows(DataGridView2.CurrentCell.RowIndex).Cells("Knjige").Value), "#,##0.000")
            End If
        End If
    End Sub

    Private Sub cboMT_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    Private Sub cboMT_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboMT.SelectedValueChanged
        ' Any MT change, including the ones raised while Load binds cboMT, resets the period label
        ' and the list of closings for the new MT.
        Postavi_Obracune()
    End Sub
    ''' <summary>
    ''' Sets the form colour and makes MsgBoxLocalizer the active DevExpress editors localizer.
    ''' Localizer.Active is static, so this applies to every DevExpress editor in the process, not
    ''' just this form.
    ''' </summary>
    Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
    Private Sub cboZ_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboZ.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Fills Popis and Razlika from till counts picked through frmUcitajInventuruSankSBrivovik for
    ''' the current MT, then marks those counts as taken over.
    ''' </summary>
    Private Sub btnUcitajInventureSankSBrivovik_Click(sender As Object, e As EventArgs) Handles btnUcitajInventureSankSBrivovik.Click
        Dim sIDS As String = frmUcitajInventuruSankSBrivovik.FindInventureSank(Me.cboMT.SelectedValue, 0)
        ' An empty result means nothing was picked, and nothing in the grid or the database
        ' changes.
        If sIDS = "" Then Exit Sub

        ' The result is read as a comma-separated list of IDs. Each piece is put straight into the
        ' query below and into the @ID parameter.
        Dim ArrIDS() As String = Split(sIDS, ",")

        Dim dtInventura As System.Data.DataTable = Nothing, StrSql As String = ""
        Dim SqlCmd As New SqlCommand("", myConnection)

        For i As Integer = 0 To ArrIDS.Length - 1

            ' Loads the item lines of one till count. Each line pairs an article with its counted
            ' quantity.
            dtInventura = SelectResult("Select IDArtikla,Popis from InventuraSankSBrivovikS where ID=" & ArrIDS(i), Nothing, True)

            For j As Int32 = 0 To dtInventura.Rows.Count - 1
                For k As Int32 = 0 To DataGridView2.Rows.Count - 1
                    ' Matches each count line to every grid row with the same article. Articles
                    ' not in the grid are skipped. When several picked counts contain the same
                    ' article, the one processed last overwrites the others, and the quantities
                    ' are not added together.
                    If dtInventura.Rows(j).Item("IDArtikla") = DataGridView2.Rows(k).Cells("IDArtikla").Value Then

                        DataGridView2.Rows(k).Cells("Popis").Value = Format(0 + dtInventura.Rows(j).Item("Popis"), "#,##0.000")
                        ' Same rule as manual entry: Razlika = imported count − Knjige, stored as
                        ' formatted text.
                        DataGridView2.Rows(k).Cells("Razlika").Value = Format(0 + dtInventura.Rows(j).Item("Popis") - Convert.ToDecimal(DataGridView2.Rows(k).Cells("Knjige").Value), "#,##0.000")
                    End If
                Next
            Next

            ' Status 2 marks the till count as taken over, so PostaviInventureSankSBrivovik, which
            ' looks only for status 1, stops offering it. The count is marked as soon as it
            ' reaches the grid. It reaches InventuraSkladistaZaliha only if Spremi is run
            ' afterwards.
            StrSql = "UPDATE InventuraSankSBrivovikG SET SmartCommStatus=2 where ID=@ID"
            SqlCmd.CommandText = StrSql
            SqlCmd.Parameters.Clear()
            SqlCmd.Parameters.AddWithValue("@ID", ArrIDS(i))
            SqlCmd.ExecuteNonQuery()
        Next

        ' Re-checks for counts still at status 1, so the button hides once every waiting count has
        ' been taken over.
        If PostaviInventureSankSBrivovik() = True Then btnUcitajInventureSankSBrivovik.Visible = True Else btnUcitajInventureSankSBrivovik.Visible = False
        Poruka(ml_string(5698, "INVENTURA ŠANKA S BRIVOVIK USPJEŠNO UČITANE"))
        Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Returns True when the MT has at least one count with Sank=0 and SmartCommStatus=1. Any query
    ''' error returns False, which hides the import button.
    ''' </summary>
    Private Function PostaviInventureSankSBrivovik() As Boolean
        Dim ds As DataTable = Nothing

        Try
            ds = SelectResult("Select ID from InventuraSankSBrivovikG where MT=" & cboMT.SelectedValue & " and Sank=0 and SmartCommStatus=1", Nothing, True)
            If ds.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' An error counts as "nothing waiting", so a failing query never shows the import
            ' button.
            Return False
        End Try
    End Function

    Private Sub btnUcitajExcel_Click(sender As Object, e As EventArgs) Handles btnUcitajExcel.Click
    End Sub

End Class
