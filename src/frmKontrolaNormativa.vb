' Compares how much of one component article the stored norms say was used with how much the stock
' figures say was used, for one location chosen in cboMT over a date range, and can rewrite those
' norms retroactively. Entering a code calls PostaviArtikl, which fixes the effective start date,
' lists the products that used the component, adds up norm-based consumption and fills the stock
' labels. btnPrikazi_Click then turns those label values into one correction row per product and
' norm in DataGridView2. DataGridView2_Click spreads the difference over the rows the user ticks,
' and btnSpremi_Click writes the ticked corrected norms back. The handlers pass values to each
' other through the label texts and nudIDSastojka, so PostaviArtikl has to run before either
' button gives meaningful results.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Public Class frmKontrolaNormativa

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub frmKontrolaNormativa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The list comes from the MT table sorted by name. It shows NazivMT and returns MT as
        ' SelectedValue, which every query below puts straight into its SQL text.
        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The default location comes from the stored "DefMT" setting. A missing or non-numeric
        ' setting becomes 0 through Val.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        ' The start date defaults to the first day of the current month. For example, on day 17 of
        ' a month it becomes day 1 of that month.
        dtpOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        dtpDo.Value = Date.Now.Date
    End Sub

    Private Sub txtSastojak_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSastojak.KeyDown
        ' The lookup runs only on Enter, so typing alone does not query anything.
        If e.KeyCode = Keys.Enter Then
            ' The label is cleared first, so a failed lookup does not leave the previous article's
            ' name showing.
            lblSastojak.Text = ""
            If txtSastojak.Text <> "" Then
                Try
                    Dim dt As DataTable
                    ' The text is matched exactly against the EAN table. Each single quote is
                    ' doubled so that it stays inside the SQL string literal.
                    dt = SelectResult("Select * from EAN where EAN='" & Replace(txtSastojak.Text, "'", "''") & "'", Nothing, True)
                    ' When no code matches, only a message is shown. nudIDSastojka and the rest of
                    ' the form keep the previous article.
                    If dt.Rows.Count = 0 Then
                        dt = Nothing
                        Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                        Exit Sub
                    Else
                        ' When several EAN rows match, only the first one's IDArtikla is used.
                        nudIDSastojka.Value = CDec(dt.Rows(0).Item("IDArtikla"))
                        PostaviArtikl(CLng(nudIDSastojka.Value))
                    End If
                Catch ex As Exception
                    Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
                End Try
            Else
                ' An empty text opens the search dialog instead. Its filter controls are preset to
                ' the same values that are passed to FindPLU just below.
                frmFindPLU.nud0.Value = 2
                frmFindPLU.nud1.Value = 3
                frmFindPLU.nud2.Value = 999
                frmFindPLU.nud3.Value = 999
                frmFindPLU.nud4.Value = 999
                frmFindPLU.nud5.Value = 999

                nudIDSastojka.Value = frmFindPLU.FindPLU(2, 3, 999, 0, 999, 999, 999, 0, False, 999, Nothing)
                ' A result of 0 means nothing was picked, so the form is left unchanged.
                If nudIDSastojka.Value = 0 Then
                    Exit Sub
                End If
                PostaviArtikl(CLng(nudIDSastojka.Value))

            End If
        End If
    End Sub

    ''' <summary>
    ''' Every query in this method reads nudIDSastojka.Value rather than the parameter. All callers
    ''' in this form set the control first or pass its own value back, so the two always carry the
    ''' same id.
    ''' </summary>
    Sub PostaviArtikl(ByVal IDSastojka As Long)
        Dim dtTemp As DataTable
        Dim dt As DataTable
        Dim dt1 As DataTable
        Dim Od As DateTime
        Dim ZadnjaInventura As DateTime
        Dim DatumLock As DateTime
        Dim Do1 As DateTime
        Dim Ms As Decimal

        ' Fills the header labels with the article's name, creation and last-change dates and
        ' users. When no row is found, only the name label is cleared.
        dtTemp = SelectResult("Select * from Artikli where id=" & nudIDSastojka.Value, Nothing, True)

        ' Despite its name, Do1 holds the start picker's date at midnight. It is the earliest
        ' candidate for the lower bound of every query below.
        Do1 = CDate(Format(dtpOd.Value, "yyyy-MM-dd 00:00:00"))

        If dtTemp.Rows.Count = 0 Then
            lblSastojak.Text = ""
        Else
            lblSastojak.Text = CStr(dtTemp.Rows(0).Item("Naziv"))
            lblDatumOrg.Text = Format(dtTemp.Rows(0).Item("DatumOrg"), "dd.MM.yyyy")
            lblDatumLast.Text = Format(dtTemp.Rows(0).Item("DatumLast"), "dd.MM.yyyy")
            lblUserOrg.Text = CStr(dtTemp.Rows(0).Item("UserOrg"))
            lblUserLast.Text = CStr(dtTemp.Rows(0).Item("UserLast"))
        End If

        Try
            ' The busy indicator is switched off again on both the success path and the Catch
            ' path.
            poruka_radim(False, "", "")
            Application.DoEvents()
            ' Only row 0 is used below, which is the lock row with the highest RB, not necessarily
            ' the latest LockDatum.
            dt = SelectResult("Select * from Lock where MT=" & cboMT.SelectedValue & " order by RB desc", Nothing, True)
            ' Finds the newest closed, non-cancelled inventory of type 'U' for this location.
            dtTemp = SelectResult("Select Datum from InventuraG " _
                                  & "Where Zakljuceno=1 and Storno=0 and MT=" _
                                  & cboMT.SelectedValue & " and VrstaSkladista='U' order by Datum DESC", Nothing, True)
            ' These branches pick the latest of three dates: Do1, the lock date if a lock row
            ' exists, and the inventory date if an inventory exists. For example, with a start on
            ' day 1, a lock on day 10 and an inventory on day 5, Od becomes day 10, so nothing
            ' counted before a lock or an inventory enters the totals.
            If dtTemp.Rows.Count = 0 Then
                If dt.Rows.Count > 0 Then ' Prije uvođenja podsustava inventura.
                    DatumLock = CDate(dt.Rows(0).Item("LockDatum"))
                    If DatumLock > Do1 Then
                        Od = DatumLock
                    Else
                        Od = Do1
                    End If
                Else
                    Od = Do1
                End If
            Else
                ZadnjaInventura = CDate(dtTemp.Rows(0).Item("Datum"))
                If dt.Rows.Count > 0 Then ' Prije uvođenja podsustava inventura.
                    DatumLock = CDate(dt.Rows(0).Item("LockDatum"))
                    If DatumLock > ZadnjaInventura Then
                        If Do1 > DatumLock Then
                            Od = Do1
                        Else
                            Od = DatumLock
                        End If
                    Else
                        If Do1 > ZadnjaInventura Then
                            Od = Do1
                        Else
                            Od = ZadnjaInventura
                        End If
                    End If
                Else
                    If Do1 > ZadnjaInventura Then
                        Od = Do1
                    Else
                        Od = ZadnjaInventura
                    End If
                End If
            End If

            ' One row per distinct product and norm pair from MprNorm and ProizvodnjaN in the
            ' range. A product whose norm changed within the range appears once per norm value.
            ' btnPrikazi_Click takes each product of these rows once.
            dt = SelectResult("select IDArtikla as ID, Naziv, " & _
                              "Normativ from (select IDArtikla, Normativ from MprGlava inner join MPRNorm " & _
                              "On MprGlava.ID=MprNorm.ID where MprGlava.MT=" & cboMT.SelectedValue & " and MprGlava.Datum between '" & _
                              Format(Od, "yyyy-MM-dd HH:mm:ss") & "' and '" & _
                              Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                              " and MprNorm.IDSastojka=" & nudIDSastojka.Value & " group by IDArtikla, Normativ)x " & _
                              "left join Artikli on X.IDArtikla=Artikli.ID " & _
                              "UNION ALL " & _
                              "select IDArtikla as ID, Naziv, " & _
                              "NormativNetto as Normativ from " & _
                              "(select IDArtikla, NormativNetto from ProizvodnjaG inner join ProizvodnjaN " & _
                              "On ProizvodnjaG.ID=ProizvodnjaN.ID where ProizvodnjaG.MT=" & cboMT.SelectedValue & " and ProizvodnjaG.Datum between '" & _
                              Format(Od, "yyyy-MM-dd HH:mm:ss") & "' and '" & _
                              Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                              " and ProizvodnjaN.IDSastojka=" & nudIDSastojka.Value & " group by IDArtikla, NormativNetto)x " & _
                              "left join Artikli on X.IDArtikla=Artikli.Id", Nothing, True)

            ' DataGridView1 lists the products that use the component. btnPrikazi_Click reads its
            ' rows later.
            DataGridView1.DataSource = dt

            ' The old correction rows are dropped because they were built for the previous article
            ' or date range.
            DataGridView2.DataSource = Nothing
            DataGridView2.Rows.Clear()
            Ms = 0

            ' Produces three sums of quantity times norm, one per source. MprNorm lines are
            ' filtered on MprGlava.Datum only. ProizvodnjaN and OtpremnicaN lines count only from
            ' closed headers, filtered on DatumZaklj. UNION ALL keeps three rows, and a source
            ' with no lines gives NULL.
            dt = SelectResult("Select sum(kolicina*Normativ) as Uk " & _
                              "from MprGlava INNER JOIN MprNorm " & _
                              "On MprGlava.ID=MprNorm.ID " & _
                              "where MprGlava.MT=" & _
                                cboMT.SelectedValue & " and MprGlava.Datum between '" & _
                                Format(Od, "yyyy-MM-dd HH:mm:ss") & "' and '" & _
                                Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                              "and MprNorm.IDSastojka=" & nudIDSastojka.Value & " UNION ALL " & _
                              "Select sum(kolicina*NormativNetto) as Uk " & _
                              "from ProizvodnjaG INNER JOIN ProizvodnjaN " & _
                              "On ProizvodnjaG.ID=ProizvodnjaN.ID " & _
                              "where ProizvodnjaG.MT=" & _
                                cboMT.SelectedValue & " and ProizvodnjaG.zakljuceno=1 and ProizvodnjaG.DatumZaklj between '" & _
                                Format(Od, "yyyy-MM-dd HH:mm:ss") & "' and '" & _
                                Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                              "and ProizvodnjaN.IDSastojka=" & nudIDSastojka.Value & " UNION ALL " & _
                              "Select sum(kolicina*NormativNetto) as Uk " & _
                              "from OtpremnicaG INNER JOIN OtpremnicaN " & _
                              "On OtpremnicaG.ID=OtpremnicaN.ID " & _
                              "where OtpremnicaG.zakljuceno=1 and OtpremnicaG.MT=" & _
                                cboMT.SelectedValue & " and OtpremnicaG.DatumZaklj between '" & _
                                Format(Od, "yyyy-MM-dd HH:mm:ss") & "' and '" & _
                                Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                              "and OtpremnicaN.IDSastojka=" & nudIDSastojka.Value, Nothing, True)
            ' NULL sums are skipped. For example, rows of 12.5, NULL and 3 give Ms = 15.5.
            For n As Integer = 0 To dt.Rows.Count - 1
                If IsDBNull(dt.Rows(n).Item("Uk")) Then
                    Ms = Ms
                Else
                    Ms = Ms + dt.Rows(n).Item("Uk")
                End If
            Next

            ' The entered actual stock is reset to 0 every time an article loads, so the user has
            ' to enter it after choosing the article.
            nudStvarnoStanje.Value = 0
            dt = Nothing
            Dim dL1 As Decimal = 0
            ' This is the stock at the end of today, shown only for information. When no table or
            ' no row comes back, the label shows 0.
            dt1 = StanjeArtikla(CInt(cboMT.SelectedValue), CDate(Format(Date.Now, "yyyy-MM-dd 23:59:59")), CLng(nudIDSastojka.Value), False)
            Dim dL2 As Decimal = 0
            Dim dL2u As Decimal = 0
            If Not dt1 Is Nothing Then
                If dt1.Rows.Count > 0 Then
                    dL2 = CDec(dt1.Rows(0).Item("Saldo"))
                End If
            End If
            lblStanjeNaDanasnjiDatumtxt.Text = ml_string(4403, "Trenutno stanje na dan ") & Format(Date.Now, "dd.MM.yyyy") & ":"
            lblTrenutnoStanje.Text = Format(dL2, "#,##0.000")

            ' This is the stock at the end of the range. Its Saldo becomes lblStanje, and its
            ' ukUlaz becomes lblUkUlaz, the total input that both buttons compare against the
            ' entered actual stock.
            dt1 = StanjeArtikla(CInt(cboMT.SelectedValue), CDate(Format(dtpDo.Value, "yyyy-MM-dd 23:59:59")), CLng(nudIDSastojka.Value), True)
            If Not dt1 Is Nothing Then
                If dt1.Rows.Count > 0 Then
                    dL2 = CDec(dt1.Rows(0).Item("Saldo"))
                    dL2u = CDec(dt1.Rows(0).Item("ukUlaz"))
                End If
            End If
            lblStanjeDatumDotxt.Text = ml_string(4404, "Stanje u sustavu na dan ") & Format(dtpDo.Value, "dd.MM.yyyy") & ":"
            lblStanje.Text = Format(dL2, "#,##0.000")
            lblUkUlaz.Text = Format(dL2u, "#,##0.000")
            lblPotrosnjaNormativi.Text = Format(Ms, "#,##0.000")
            ' Actual consumption is norm consumption plus system stock minus entered actual stock.
            ' Adding 0.0 first makes VB convert the label strings to numbers instead of joining
            ' them as text. For example, norm 100, stock 20 and actual 5 give 115. Right after
            ' loading, actual stock is 0, so the result is just norm plus stock.
            lblPotrosnjaStvarna.Text = Format(0.0 + lblPotrosnjaNormativi.Text + lblStanje.Text - CDbl(nudStvarnoStanje.Value), "#,##0.000")
            ' The correction ratio is actual over norm, minus 1: 115 / 100 - 1 = 0.15, shown as
            ' 15.000. With zero norm consumption the ratio stays 0, which avoids dividing by zero.
            If lblPotrosnjaNormativi.Text <> 0 Then
                dL1 = CDbl(lblPotrosnjaStvarna.Text) / CDbl(lblPotrosnjaNormativi.Text) - 1.0
            End If
            ' These labels are later read back as numbers by btnPrikazi_Click, DataGridView2_Click
            ' and btnSpremi_Click, so they must stay parseable in the "#,##0.000" form.
            lblKorekcija.Text = Format(dL1 * 100, "#,##0.000")

            poruka_radim(True, "", "")

        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ex.Message, ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        dt = Nothing
    End Sub

    Private Sub txtSastojak_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSastojak.TextChanged
    End Sub

    ''' <summary>
    ''' Builds one correction row per product and norm value, each scaled by the same ratio, using
    ''' the labels that PostaviArtikl filled and the actual stock the user entered afterwards.
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        ' Entered actual stock may not exceed the total input for the period.
        If CDec(lblUkUlaz.Text) < nudStvarnoStanje.Value Then
            XtraMessageBox.Show(ml_string(4405, "UKUPNI ULAZ ARTIKLA U PERIODU JE MANJI OD UPISANOG STVARNOG STANJA "), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Else
            ' When actual stock exceeds system stock by more than the norm consumption, actual
            ' consumption would come out negative. For example, stock 20, norm 100 and actual 130
            ' give a gap of 110, which is more than 100, so 100 + 20 - 130 = -10 and the button
            ' stops here.
            If nudStvarnoStanje.Value - CDec(lblStanje.Text) > 0 Then
                If nudStvarnoStanje.Value - CDec(lblStanje.Text) > CDec(lblPotrosnjaNormativi.Text) Then
                    XtraMessageBox.Show(ml_string(4406, "Korekcija normativa nije moguća jer bi odabirom upisane vrijednosti normativ imao negativnu vrijednost "), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Exit Sub
                End If
            Else

            End If
            poruka_radim(False, "", "")
            Try
                ' Rows are removed from the last to the first, so the indexes still to be visited
                ' stay valid.
                For n As Integer = DataGridView2.RowCount - 1 To 0 Step -1
                    DataGridView2.Rows.Remove(DataGridView2.Rows(n))
                Next
                ' With no article loaded there is nothing to list, and the busy indicator is
                ' switched off before leaving.
                If nudIDSastojka.Value = 0 Then
                    poruka_radim(True, "", "")
                    Exit Sub
                End If

                Dim Razlika As Decimal
                Razlika = 0

                Dim dt As DataTable
                Dim dt1 As DataTable
                Dim dODatum As Date
                Dim dODatumu As Date
                Dim ZadnjaInventura As Date
                Dim DatumLock As Date

                dODatum = CDate(Format(dtpOd.Value, "yyyy-MM-dd 00:00:00"))
                dt = SelectResult("Select * from Lock " _
                                  & "where MT=" _
                                  & cboMT.SelectedValue & " order by RB desc", Nothing, True)

                ' Unlike the matching queries in PostaviArtikl and btnSpremi_Click, this one also
                ' requires VrstaInventure=1, so only those inventories can move dODatumu forward
                ' here.
                dt1 = SelectResult("Select Datum from InventuraG " _
                                  & "Where Zakljuceno=1 and Storno=0 and MT=" _
                                  & cboMT.SelectedValue & " and VrstaSkladista='U' and VrstaInventure=1 order by Datum DESC", Nothing, True)
                ' Same latest-of-three-dates rule as in PostaviArtikl, giving dODatumu.
                If dt1.Rows.Count = 0 Then
                    If dt.Rows.Count > 0 Then ' Prije uvođenja podsustava inventura.
                        DatumLock = CDate(dt.Rows(0).Item("LockDatum"))
                        If DatumLock > dODatum Then
                            dODatumu = DatumLock
                        Else
                            dODatumu = dODatum
                        End If
                    Else
                        dODatumu = dODatum
                    End If
                Else
                    ZadnjaInventura = CDate(dt1.Rows(0).Item("Datum"))
                    If dt.Rows.Count > 0 Then ' Prije uvođenja podsustava inventura.
                        DatumLock = CDate(dt.Rows(0).Item("LockDatum"))
                        If DatumLock > ZadnjaInventura Then
                            If dODatum > DatumLock Then
                                dODatumu = dODatum
                            Else
                                dODatumu = DatumLock
                            End If
                        Else
                            If dODatum > ZadnjaInventura Then
                                dODatumu = dODatum
                            Else
                                dODatumu = ZadnjaInventura
                            End If
                        End If
                    Else
                        If dODatum > ZadnjaInventura Then
                            dODatumu = dODatum
                        Else
                            dODatumu = ZadnjaInventura
                        End If
                    End If
                End If

                ' Recomputed here because the user may have changed nudStvarnoStanje after
                ' PostaviArtikl ran.
                lblPotrosnjaStvarna.Text = Format(0.0 + lblPotrosnjaNormativi.Text + lblStanje.Text - CDbl(nudStvarnoStanje.Value), "#,##0.000")

                If CDec(lblPotrosnjaNormativi.Text) <> 0 Then
                    Razlika = CDec(lblPotrosnjaStvarna.Text) / CDec(lblPotrosnjaNormativi.Text) - 1
                Else
                    Razlika = 0
                End If

                lblKorekcija.Text = Format(Razlika * 100, "#,##0.000")

                ' Holds eight values per grid row: a tick flag, product id, product name, norm,
                ' consumption, share of total norm consumption in percent, corrected norm and
                ' corrected consumption.
                Dim nRow(7)
                Dim obradeni As New HashSet(Of String)

                For n As Integer = 0 To DataGridView1.RowCount - 1
                    ' HashSet.Add returns False for an id it has already seen, so a product that
                    ' is listed under several norms is queried only once.
                    If Not obradeni.Add(CStr(DataGridView1.Rows(n).Cells("IDArtikla").Value)) Then Continue For
                    ' Sums quantity times norm for one product, grouped by norm value, across the
                    ' same three sources and filters as the total in PostaviArtikl. A norm value
                    ' that appears in two sources gives two rows.
                    dt = SelectResult("Select Normativ, " _
                                      & "sum(kolicina*Normativ) as Uk " _
                                      & "from MprGlava INNER JOIN MprNorm  " _
                                      & "On MprGlava.ID=MprNorm.ID  " _
                                      & "where MprGlava.MT=" & cboMT.SelectedValue & " and MprGlava.Datum between '" _
                                      & Format(dODatumu, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " _
                                      & " and MprNorm.IDArtikla=" & DataGridView1.Rows(n).Cells("IDArtikla").Value _
                                      & " and MprNorm.IDSastojka=" & nudIDSastojka.Value _
                                      & " group by Normativ " _
                                      & " UNION ALL " _
                                      & " Select NormativNetto as Normativ, " _
                                      & "sum(kolicina*NormativNetto) as Uk " _
                                      & "from ProizvodnjaG INNER JOIN ProizvodnjaN " _
                                      & " On ProizvodnjaG.ID=ProizvodnjaN.ID " _
                                      & " where ProizvodnjaG.Zakljuceno=1 and ProizvodnjaG.MT=" _
                                      & cboMT.SelectedValue _
                                      & " and ProizvodnjaG.DatumZaklj between '" _
                                      & Format(dODatumu, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " _
                                      & " and ProizvodnjaN.IDArtikla=" & DataGridView1.Rows(n).Cells("IDArtikla").Value _
                                      & " and ProizvodnjaN.IDSastojka=" & nudIDSastojka.Value _
                                      & " group by NormativNetto " _
                                      & " UNION ALL " _
                                      & " Select NormativNetto as Normativ, " _
                                      & "sum(kolicina*NormativNetto) as Uk " _
                                      & "from OtpremnicaG INNER JOIN OtpremnicaN " _
                                      & " On OtpremnicaG.ID=OtpremnicaN.ID " _
                                      & " where OtpremnicaG.Zakljuceno=1 and OtpremnicaG.MT=" _
                                      & cboMT.SelectedValue _
                                      & " and OtpremnicaG.DatumZaklj between '" _
                                      & Format(dODatumu, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " _
                                      & " and OtpremnicaN.IDArtikla=" & DataGridView1.Rows(n).Cells("IDArtikla").Value _
                                      & " and OtpremnicaN.IDSastojka=" & nudIDSastojka.Value _
                                      & " group by NormativNetto ", Nothing, True)

                    For n1 As Integer = 0 To dt.Rows.Count - 1
                        ' New rows start ticked.
                        nRow(0) = 1
                        nRow(1) = DataGridView1.Rows(n).Cells("IDArtikla").Value
                        nRow(2) = DataGridView1.Rows(n).Cells("NazivArtikla").Value

                        ' A NULL sum adds no row at all, because the Add call is only in the other
                        ' branch.
                        If IsDBNull(dt.Rows(n1).Item("Uk")) Then
                            nRow(3) = 0
                            nRow(4) = 0
                        Else
                            nRow(3) = dt.Rows(n1).Item("Normativ")
                            ' Rows with zero consumption are left out. DataGridView2_Click divides
                            ' by each row's consumption, so a zero here would make that division
                            ' fail.
                            If dt.Rows(n1).Item("Uk") = 0 Then
                                Continue For
                            End If
                            nRow(4) = dt.Rows(n1).Item("Uk")
                            ' The share is this row's consumption over the total norm consumption.
                            ' For example, 30 out of 100 gives 30.
                            nRow(5) = nRow(4) / lblPotrosnjaNormativi.Text * 100
                            ' With a ratio of 0.15, a norm of 0.2 becomes 0.23 and a consumption
                            ' of 30 becomes 34.5.
                            nRow(6) = nRow(3) + nRow(3) * Razlika
                            nRow(7) = nRow(4) + nRow(4) * Razlika

                            DataGridView2.Rows.Add(nRow)
                            ' Clearing the current cell and scrolling to the last row lets the
                            ' user watch rows arrive while DoEvents repaints the grid.
                            DataGridView2.CurrentCell = Nothing
                            If DataGridView2.RowCount > 1 Then
                                DataGridView2.FirstDisplayedScrollingRowIndex = DataGridView2.RowCount - 1
                            End If

                            Application.DoEvents()
                        End If
                    Next
                Next
                If DataGridView2.RowCount > 0 Then DataGridView2.CurrentCell = DataGridView2.Rows(0).Cells(0)

                poruka_radim(True, "", "")
            Catch ex As Exception
                poruka_radim(True, "", "")
                XtraMessageBox.Show(ex.Message, ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub Label6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblUserLast.Click

    End Sub

    Private Sub DataGridView2_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick

    End Sub

    ''' <summary>
    ''' Toggles the tick on the selected row, then spreads the absolute difference between actual
    ''' and norm consumption over the ticked rows, in proportion to each row's consumption.
    ''' </summary>
    Private Sub DataGridView2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView2.Click
        If DataGridView2.SelectedRows.Count = 0 Then Exit Sub

        Dim Razlika As Decimal
        Dim Postotak As Decimal
        Dim BrojCisto As Decimal
        Dim BrojKosu As Decimal
        Dim NoviNormativ As Decimal
        Razlika = 0
        BrojCisto = 0

        poruka_radim(False, "", "")
        Application.DoEvents()
        ' The new tick state is set before the check below. If the result is rejected, it is
        ' toggled back.
        If DataGridView2.SelectedRows(0).Cells("Ispravi").Value = 1 Then
            DataGridView2.SelectedRows(0).Cells("Ispravi").Value = 0
        Else
            DataGridView2.SelectedRows(0).Cells("Ispravi").Value = 1
        End If

        ' Here Razlika is an absolute quantity, not the ratio used in btnPrikazi_Click.
        Razlika = CDbl(lblPotrosnjaStvarna.Text) - CDbl(lblPotrosnjaNormativi.Text)

        ' BrojCisto is the total consumption of the ticked rows. When nothing is ticked it stays
        ' 0, and since no ticked row is divided in either loop, every row simply returns to its
        ' original values.
        For n As Integer = 0 To DataGridView2.RowCount - 1
            If DataGridView2.Rows(n).Cells("Ispravi").Value = 1 Then
                BrojCisto = BrojCisto + DataGridView2.Rows(n).Cells("ProdanaKol").Value
            End If
        Next
        Try
            ' This first pass only checks the new norm, (consumption + Razlika × share) /
            ' consumption × norm. For example, with ticked rows of 30 and 70 and Razlika 15, the
            ' first row gets 30 + 4.5 = 34.5, so a norm of 0.2 becomes 0.23.
            For n As Integer = 0 To DataGridView2.RowCount - 1
                If DataGridView2.Rows(n).Cells("Ispravi").Value = 1 Then
                    Postotak = DataGridView2.Rows(n).Cells("ProdanaKol").Value / BrojCisto * 100
                    BrojKosu = DataGridView2.Rows(n).Cells("ProdanaKol").Value + Razlika * Postotak / 100
                    NoviNormativ = BrojKosu / DataGridView2.Rows(n).Cells("ProdanaKol").Value * DataGridView2.Rows(n).Cells("ProdNormativ").Value
                    ' A zero or negative norm rejects the tick before any cell is written, so the
                    ' grid keeps its previous values.
                    If NoviNormativ <= 0 Then
                        poruka_radim(True, "", "")
                        If DataGridView2.SelectedRows(0).Cells("Ispravi").Value = 1 Then
                            DataGridView2.SelectedRows(0).Cells("Ispravi").Value = 0
                        Else
                            DataGridView2.SelectedRows(0).Cells("Ispravi").Value = 1
                        End If

                        XtraMessageBox.Show(ml_string(4407, "Nije dozvoljeno - rezultira negativnim normativom !"), ml_string(4408, "Oprez"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                End If
            Next

            ' The second pass writes the results. Unticked rows get a share of 0 and their
            ' original consumption and norm.
            For n As Integer = 0 To DataGridView2.RowCount - 1
                If DataGridView2.Rows(n).Cells("Ispravi").Value = 1 Then
                    DataGridView2.Rows(n).Cells("PostoProdaje").Value = DataGridView2.Rows(n).Cells("ProdanaKol").Value / BrojCisto * 100
                    DataGridView2.Rows(n).Cells("StvarnaKolicina").Value = DataGridView2.Rows(n).Cells("ProdanaKol").Value + (Razlika * DataGridView2.Rows(n).Cells("PostoProdaje").Value / 100)
                    DataGridView2.Rows(n).Cells("NormativOK").Value = DataGridView2.Rows(n).Cells("StvarnaKolicina").Value / DataGridView2.Rows(n).Cells("ProdanaKol").Value * DataGridView2.Rows(n).Cells("ProdNormativ").Value
                Else
                    DataGridView2.Rows(n).Cells("PostoProdaje").Value = 0
                    DataGridView2.Rows(n).Cells("StvarnaKolicina").Value = DataGridView2.Rows(n).Cells("ProdanaKol").Value
                    DataGridView2.Rows(n).Cells("NormativOK").Value = DataGridView2.Rows(n).Cells("ProdNormativ").Value
                End If

            Next

            poruka_radim(True, "", "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ex.Message, ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the corrected norms of the ticked DataGridView2 rows into the stored documents and,
    ''' optionally, into the norm definition.
    ''' </summary>
    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click

        ' When remote connections exist: on a database that is the location's own and not the main
        ' one, saving requires MT_ULDOK; on the main database when it is not the location's own,
        ' saving requires MT_ULDOK to be off.
        If OvaBaza.ImaUdaljeneKonekcije Then
            If OvaBaza.IDDB = DictPostavkeRadaMT(cboMT.SelectedValue).IDDB_MTDB And _
                    Not OvaBaza.IsGlavna Then
                If Not (DictPostavkeRadaMT(cboMT.SelectedValue).MT_ULDOK) Then
                    XtraMessageBox.Show(ml_string(3553, "NA OVOJ BAZI PODATAKA SE NE RADE ULAZI.") + vbNewLine + _
                                                   ml_string(4409, "NE MOŽETE RADITI KONTROLU NORMATIVA"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Exit Sub
                End If
            ElseIf Not (OvaBaza.IDDB = DictPostavkeRadaMT(cboMT.SelectedValue).IDDB_MTDB) And _
                    OvaBaza.IsGlavna Then
                If DictPostavkeRadaMT(cboMT.SelectedValue).MT_ULDOK Then
                    XtraMessageBox.Show(ml_string(3553, "NA OVOJ BAZI PODATAKA SE NE RADE ULAZI.") + vbNewLine + _
                                                   ml_string(4409, "NE MOŽETE RADITI KONTROLU NORMATIVA"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Exit Sub
                End If
            End If
        End If

        Dim zaLock As Boolean = PostojiLock(dtpOd.Value, CLng(cboMT.SelectedValue))
        If zaLock Then
            Dim dTmp As DataTable
            ' isnull(...,0) turns a missing lock into the datetime value for 1900-01-01, which is
            ' what the check below compares against.
            dTmp = SelectResult("Select isnull(MAX(LockDatum),0) as LockDatum from Lock where MT=" & cboMT.SelectedValue, Nothing, True)
            If dTmp.Rows(0).Item("LockDatum") <> DateSerial(1900, 1, 1) Then
                ' Moving the start to the day after the lock fires dtpDo_ValueChanged, which
                ' reloads the article for the new range before the message appears.
                dtpOd.Value = CDate(Format(DateAdd(DateInterval.Day, 1, CDate(dTmp.Rows(0).Item("LockDatum"))), "yyyy-MM-dd 00:00:00"))
                XtraMessageBox.Show(ml_string(3608, "POSLOVNI PERIOD JE ZAKLJUČAN S DATUMOM ") & Format(dTmp.Rows(0).Item("LockDatum"), "dd.MM.yyyy"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Exit Sub
            End If
        End If

        If CDec(lblUkUlaz.Text) < nudStvarnoStanje.Value Then
            XtraMessageBox.Show(ml_string(4405, "UKUPNI ULAZ ARTIKLA U PERIODU JE MANJI OD UPISANOG STVARNOG STANJA "), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If

        ' Only negative norms block saving here, while DataGridView2_Click already refuses zero as
        ' well.
        For n As Integer = 0 To DataGridView2.Rows.Count - 1
            If DataGridView2.Rows(n).Cells("NormativOK").Value < 0 Then
                XtraMessageBox.Show(ml_string(4406, "Korekcija normativa nije moguća jer bi odabirom upisane vrijednosti normativ imao negativnu vrijednost "), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        Next


        ' Answering No leaves every table untouched.
        If XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?") & vbNewLine & ml_string(4410, "Ova procedura retroaktivno će promijeniti normative !"), ml_string(4411, "Ispravak"), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' One command on myConnection is reused for every update, and a timeout of 0 removes the
        ' time limit. The updates run one by one, and the Catch only reports the error, so updates
        ' that already ran are not undone here.
        Dim cmd As New SqlCommand("", myConnection)
        cmd.CommandTimeout = 0
        Dim strSQL As String
        Dim dt As DataTable
        Dim dtMT As DataTable
        Dim DtDatum As DateTime
        Dim ZadnjaInventura As DateTime
        Dim DatumLock As DateTime
        Dim dODatum As DateTime

        ' The start date is recomputed with the same latest-of-three-dates rule as PostaviArtikl,
        ' giving DtDatum.
        dODatum = CDate(Format(dtpOd.Value, "yyyy-MM-dd 00:00:00"))
        poruka_radim(False, "", "")
        Try
            dtMT = SelectResult("Select * from Lock " _
                                  & "where MT=" _
                                  & cboMT.SelectedValue & " order by RB desc", Nothing, True)

            dt = SelectResult("Select Datum from InventuraG " _
                                  & "Where Zakljuceno=1 and Storno=0 and MT=" _
                                  & cboMT.SelectedValue & " and VrstaSkladista='U' order by Datum DESC", Nothing, True)
            If dt.Rows.Count = 0 Then
                If dtMT.Rows.Count > 0 Then ' Prije uvođenja podsustava inventura.
                    DatumLock = CDate(dtMT.Rows(0).Item("LockDatum"))
                    If DatumLock > dODatum Then
                        DtDatum = DatumLock
                    Else
                        DtDatum = dODatum
                    End If
                Else
                    DtDatum = dODatum
                End If
            Else
                ZadnjaInventura = CDate(dt.Rows(0).Item("Datum"))
                If dtMT.Rows.Count > 0 Then ' Prije uvođenja podsustava inventura.
                    DatumLock = CDate(dtMT.Rows(0).Item("LockDatum"))
                    If DatumLock > ZadnjaInventura Then
                        If dODatum > DatumLock Then
                            DtDatum = dODatum
                        Else
                            DtDatum = DatumLock
                        End If
                    Else
                        If dODatum > ZadnjaInventura Then
                            DtDatum = dODatum
                        Else
                            DtDatum = ZadnjaInventura
                        End If
                    End If
                Else
                    If dODatum > ZadnjaInventura Then
                        DtDatum = dODatum
                    Else
                        DtDatum = ZadnjaInventura
                    End If
                End If
            End If

            ' Only ticked rows are written.
            For n As Integer = 0 To DataGridView2.RowCount - 1
                If DataGridView2.Rows(n).Cells("Ispravi").Value = 1 Then

                    ' The comma is replaced with a dot so the number forms a valid SQL literal
                    ' under a culture that uses the decimal comma. Only the lines with this row's
                    ' old norm change. MprGlava is filtered on Datum, as in the consumption total.
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@StariNormativ", DataGridView2.Rows(n).Cells("ProdNormativ").Value)
                    strSQL = "Update MprNorm SET Normativ = " & Replace(DataGridView2.Rows(n).Cells("NormativOK").Value, ",", ".") _
                            & " where IDArtikla=" & DataGridView2.Rows(n).Cells("IDArtiklaOK").Value _
                            & " and Normativ=@StariNormativ" _
                            & " and  IDSastojka=" & nudIDSastojka.Value _
                            & " and ID IN (Select ID from MprGlava where MT=" & cboMT.SelectedValue & " and Datum between '" _
                                & Format(DtDatum, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "')"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    ' Both the net and gross norms of production lines receive the same corrected
                    ' value.
                    strSQL = "Update ProizvodnjaN SET NormativNetto = " & Replace(DataGridView2.Rows(n).Cells("NormativOK").Value, ",", ".") & _
                             ", NormativBrutto = " & Replace(DataGridView2.Rows(n).Cells("NormativOK").Value, ",", ".") & _
                            " where IDArtikla=" & DataGridView2.Rows(n).Cells("IDArtiklaOK").Value _
                            & " and NormativNetto=@StariNormativ" _
                            & " and  IDSastojka=" & nudIDSastojka.Value _
                            & " and ID IN (Select ID from ProizvodnjaG where MT=" & cboMT.SelectedValue & " and Datum between '" _
                                & Format(DtDatum, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "')"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    ' When the box is ticked, the stored norm definition is changed too, so future
                    ' documents use the corrected value.
                    If chkIspravakNormativa.Checked Then
                        ' When NormG has no definition for this location and product, the update
                        ' targets NormG rows whose MT is -1.
                        dt = SelectResult("Select * from NormG where MT=" & cboMT.SelectedValue & " and IdArtikla=" & DataGridView2.Rows(n).Cells("IDArtiklaOK").Value, Nothing, True)
                        Dim intMT As Long = 0
                        If dt.Rows.Count > 0 Then
                            intMT = CLng(cboMT.SelectedValue)
                        Else
                            intMT = -1
                        End If

                        cmd.CommandText = "Update NormS " & _
                                          "set NormativNeto=" & Replace(DataGridView2.Rows(n).Cells("NormativOK").Value, ",", ".") & ", " & _
                                          " NormativBruto=" & Replace(DataGridView2.Rows(n).Cells("NormativOK").Value, ",", ".") & _
                                          " where IdNorm in (Select IdNorm from NormG where MT=" & intMT & " and " & _
                                          " IdArtikla=" & DataGridView2.Rows(n).Cells("IDArtiklaOK").Value & ") and " & _
                                          " IDSastojka=" & nudIDSastojka.Value
                        cmd.ExecuteNonQuery()
                    End If
                End If

            Next

            ' Reloading recalculates every label and DataGridView1 from the changed norms, and
            ' also clears DataGridView2.
            PostaviArtikl(CLng(nudIDSastojka.Value))

            XtraMessageBox.Show(ml_string(4412, "Podaci ispravljeni !") & vbNewLine & ml_string(4413, "Potrebno je ažurirati nabavne cijene u izdanim računima !"), ml_string(1928, "Poruka"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            poruka_radim(True, "", "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ex.Message, ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Handles both pickers, so any change to either date recalculates the loaded article. An id of
    ''' 0 means no article is loaded.
    ''' </summary>
    Private Sub dtpDo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDo.ValueChanged, dtpOd.ValueChanged
        If nudIDSastojka.Value <> 0 Then PostaviArtikl(CLng(nudIDSastojka.Value))
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a static DevExpress setting, so creating this form changes the
        ' editors' localizer for the whole application.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub


End Class
