' Reports how much of each article was produced in a period and how much of each component went
' into it, reading production headers that have Zakljuceno=1 and Storno=0. On load, the
' cost-centre (MT) list gets a -1 entry, which the show and print handlers read as "no MT filter",
' and the period defaults to the current month. An article is picked by EAN, or through the
' frmFindPLU search when the EAN box is empty. PostaviArtikl then checks the article and leaves
' its ID in nudIDArtikla, which every single-article query reads; the all-articles checkbox drops
' that filter instead. The show handler fills two grids, and the print handler reruns it first,
' then builds one combined dataset for a Crystal report whose two subreports take the grids' data.
Imports DevExpress.XtraEditors
Imports SmartOffice.modSmartOffice
Imports SmartOffice.MLString

Public Class frmPregledProizvedenihArtikala

    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        ' Localizer.Active is a static DevExpress setting, so assigning MsgBoxLocalizer here
        ' changes editor texts for every DevExpress control in the application from now on, not
        ' only on this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    ''' <summary>
    ''' Fills the MT list and sets the default period; the -1 value it adds is the one the show and
    ''' print handlers test for.
    ''' </summary>
    Private Sub frmPregledProizvedenihArtikala_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '-----------------------------
        Dim dt As DataTable = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT -1 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT order by MT", Nothing, True)
        ' The query's second SELECT produces one -1 row per MT row, and UNION removes the
        ' duplicates so exactly one remains; an empty MT table yields no -1 entry at all. Ordering
        ' by MT places -1 ahead of any non-negative code.
        cboMT.DataSource = dt
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The default MT comes from a stored setting; Val turns missing or non-numeric text into 0
        ' and keeps a leading number, so "12abc" selects MT 12.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        dtpDatumOd.Value = DateSerial(Now.Year, Now.Month, 1)
        ' The last-day Date is concatenated with " 23:59:59" as text, and the result is implicitly
        ' converted back to a Date, so the end picker starts at the final second of the month (day
        ' 30 in a 30-day month).
        dtpDatumDo.Value = DateSerial(Now.Year, Now.Month, Date.DaysInMonth(Now.Year, Now.Month)) & " 23:59:59"

    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
        ' Selecting all text on focus lets typing replace the current MT name instead of appending
        ' to it.
        cboMT.Select(0, Len(cboMT.Text))
    End Sub

    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter is turned into Tab, so focus moves to the next control in tab order; the date
            ' pickers use the same rule.
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    Private Sub txtEAN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.GotFocus
        txtEAN.SelectAll()
    End Sub

    ''' <summary>
    ''' Enter either resolves the typed EAN or, with an empty box, opens the article search; both
    ''' paths end in PostaviArtikl with the ID already placed in nudIDArtikla.
    ''' </summary>
    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        Dim _dt As DataTable

        If e.KeyCode = Keys.Enter Then

            lblNazivArtikla.Text = ""

            If Not txtEAN.Text = "" Then
                Try
                    ' Doubling single quotes keeps the typed code inside the SQL literal, so 12'3
                    ' is sent as '12''3'.
                    _dt = SelectResult("Select * from EAN where EAN='" & txtEAN.Text.Replace("'", "''") & "'", Nothing, True)
                    ' An unknown EAN resets nudIDArtikla to 0 and stops here, so a later show or
                    ' print for one article filters by ID 0.
                    If _dt.Rows.Count = 0 Then
                        _dt = Nothing
                        nudIDArtikla.Value = 0
                        Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                        Exit Sub
                    Else
                        ' If several EAN rows match, the first returned row wins; the query has no
                        ' ORDER BY, so which one is first is left to the database. A value outside
                        ' the control's range throws and is reported by the Catch below.
                        nudIDArtikla.Value = _dt.Rows(0)("IDArtikla")
                        PostaviArtikl(CLng(nudIDArtikla.Value))
                    End If
                Catch ex As Exception
                    Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
                End Try
            Else
                ' The search form's default instance is preset through nud0 to nud5 and then
                ' called; its return value becomes the chosen ID.
                With frmFindPLU
                    .nud0.Value = 3
                    .nud1.Value = 999
                    .nud2.Value = 999
                    .nud3.Value = 999
                    .nud4.Value = 999
                    .nud5.Value = 999
                    nudIDArtikla.Value = .FindPLU(3, 999, 999, 0, 999, 999, 999, 0, False, 999, Nothing)
                End With
                ' A return of 0 is treated as "nothing picked" and leaves the name label empty.
                If nudIDArtikla.Value = 0 Then
                    Exit Sub
                Else
                    PostaviArtikl(CLng(nudIDArtikla.Value))
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Loads the article, rejects it unless it passes the Vrsta check, and otherwise rewrites
    ''' txtEAN with the article's preferred EAN.
    ''' </summary>
    Private Sub PostaviArtikl(ByVal ID As Long)
        Dim _dt As DataTable
        Dim i As Integer

        Try
            ' The query reads nudIDArtikla.Value, which both callers set to the same number they
            ' pass as ID. No matching row makes Rows(0) throw, and the Catch at the end shows the
            ' error.
            _dt = SelectResult("Select * From Artikli where ID=" & nudIDArtikla.Value, Nothing, True)
            lblNazivArtikla.Text = _dt.Rows(0)("Naziv")
            ' Only articles with Vrsta 3 pass, per the message below. On rejection the name and
            ' nudIDArtikla are cleared.
            If _dt.Rows(0)("Vrsta") <> 3 Then
                XtraMessageBox.Show(ml_string(5105, "ODABRANI ARTIKL NIJE PROIZVODNI ARTIKL !"), ml_string(5106, "PREGLED PROIZVEDENIH ARTIKALA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                lblNazivArtikla.Text = ""
                nudIDArtikla.Value = 0
                txtEAN.SelectAll()
                txtEAN.Focus()
                Exit Sub
            End If

            Dim flag As Boolean = False

            ' Picks which EAN to show: the first row flagged GlavniEAN, else the first row; with
            ' no EAN rows txtEAN keeps whatever was typed.
            Dim EanGlavni As DataTable = SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value, Nothing, True)
            If EanGlavni.Rows.Count > 0 Then
                For i = 0 To EanGlavni.Rows.Count - 1
                    ' For rows A (False), B (True), C (True) the loop stops at B; flag ends True
                    ' only when a flagged row is found, because the loop exits right after setting
                    ' it.
                    If EanGlavni.Rows(i)("GlavniEAN") = True Then
                        txtEAN.Text = EanGlavni.Rows(i)("EAN")
                        flag = True
                        Exit For
                    Else
                        flag = False
                    End If
                Next
                If Not flag Then
                    ' No row is flagged, so the first EAN row is used as a fallback.
                    txtEAN.Text = EanGlavni.Rows(0)("EAN")
                End If
            End If
            EanGlavni = Nothing


            _dt = Nothing
        Catch ex As Exception
            Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try
    End Sub


    Private Sub txtEAN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.LostFocus

    End Sub

    Private Sub txtEAN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged

    End Sub

    ''' <summary>
    ''' Checking the box disables EAN entry; either way the EAN text and name are cleared.
    ''' nudIDArtikla keeps its value, so after unchecking, the single-article queries still use the
    ''' last ID until a new article is picked.
    ''' </summary>
    Private Sub chkSviArtikli_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSviArtikli.CheckedChanged
        If chkSviArtikli.Checked Then
            txtEAN.Enabled = False
        Else
            txtEAN.Enabled = True
        End If
        txtEAN.Clear()
        lblNazivArtikla.Text = ""
    End Sub

    Private Sub dtpDatumOd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumOd.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub dtpDatumOd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatumOd.ValueChanged

    End Sub

    Private Sub dtpDatumDo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumDo.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub dtpDatumDo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatumDo.ValueChanged

    End Sub

    ''' <summary>
    ''' Builds two queries from the MT choice and the checkbox: summed produced quantities per
    ''' article name, and summed component use per component name. Both are bound to the grids.
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Dim SQL_PROIZVEDENO As [String] = ""
        Dim DT_PROIZVEDENO As DataTable = Nothing

        Dim DT_POTROSENO As DataTable = Nothing

        Try
            ' poruka_radim is called with False before the work, and with True after it and in the
            ' Catch, so the two calls bracket the queries; DoEvents lets the form repaint before
            ' the blocking calls.
            poruka_radim(False, "", "")
            Application.DoEvents()

            '*************************

            '*************************

            If cboMT.SelectedValue <> -1 And chkSviArtikli.Checked = False Then
                '*******************************************************
                SQL_PROIZVEDENO = " Select ProizvodnjaS.NazivArtikla,SUM(ProizvodnjaS.Kolicina) as Kolicina" & _
                                  " from ProizvodnjaS inner join ProizvodnjaG on ProizvodnjaS.IDGlave = ProizvodnjaG.ID" & _
                                  " where ProizvodnjaG.MT = " & cboMT.SelectedValue & " and ProizvodnjaG.DatumZaklj between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                  " and ProizvodnjaS.IDArtikla=" & nudIDArtikla.Value & " and ProizvodnjaG.Zakljuceno=1 and ProizvodnjaG.Storno=0" & _
                                  " group by ProizvodnjaS.NazivArtikla" & _
                                  " order by ProizvodnjaS.NazivArtikla"
                ' Produced rows join ProizvodnjaS to their header through IDGlave. The dates are
                ' formatted so the range runs from midnight of the start day to 23:59:59 of the
                ' end day, whatever time the pickers hold, and BETWEEN includes both ends.
                DT_PROIZVEDENO = SelectResult(SQL_PROIZVEDENO, Nothing, True)

                SQL_PROIZVEDENO = " Select ProizvodnjaN.NazivSastojka, SUM(ProizvodnjaN.Kolicina*ProizvodnjaN.NormativNetto) as KolicinaSas" & _
                               " from ProizvodnjaN inner join ProizvodnjaG on ProizvodnjaN.Id = ProizvodnjaG.ID" & _
                               " where ProizvodnjaG.MT = " & cboMT.SelectedValue & " and ProizvodnjaG.DatumZaklj between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                               " and ProizvodnjaN.IDArtikla=" & nudIDArtikla.Value & " and ProizvodnjaG.Zakljuceno=1 and ProizvodnjaG.Storno=0" & _
                               " group by ProizvodnjaN.NazivSastojka" & _
                               " order by ProizvodnjaN.NazivSastojka"
                ' Component use joins ProizvodnjaN to the header on ProizvodnjaN.Id, not on a
                ' header-link column as above. Each row adds Kolicina*NormativNetto: two rows of
                ' 10 × 0.25 for the same component give 5.
                DT_POTROSENO = SelectResult(SQL_PROIZVEDENO, Nothing, True)
                '*******************************************************
            ElseIf cboMT.SelectedValue <> -1 And chkSviArtikli.Checked Then
                '*******************************************************
                SQL_PROIZVEDENO = " Select ProizvodnjaS.NazivArtikla,SUM(ProizvodnjaS.Kolicina) as Kolicina" & _
                                  " from ProizvodnjaS inner join ProizvodnjaG on ProizvodnjaS.IDGlave = ProizvodnjaG.ID" & _
                                  " where ProizvodnjaG.MT = " & cboMT.SelectedValue & " and ProizvodnjaG.DatumZaklj between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                  " and ProizvodnjaG.Zakljuceno=1 and ProizvodnjaG.Storno=0" & _
                                  " group by ProizvodnjaS.NazivArtikla" & _
                                  " order by ProizvodnjaS.NazivArtikla"
                ' All articles: same queries without the IDArtikla filter, so nudIDArtikla is
                ' ignored.
                DT_PROIZVEDENO = SelectResult(SQL_PROIZVEDENO, Nothing, True)

                SQL_PROIZVEDENO = " Select ProizvodnjaN.NazivSastojka, SUM(ProizvodnjaN.Kolicina*ProizvodnjaN.NormativNetto) as KolicinaSas" & _
                               " from ProizvodnjaN inner join ProizvodnjaG on ProizvodnjaN.Id = ProizvodnjaG.ID" & _
                               " where ProizvodnjaG.MT = " & cboMT.SelectedValue & " and ProizvodnjaG.DatumZaklj between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                               " and ProizvodnjaG.Zakljuceno=1 and ProizvodnjaG.Storno=0" & _
                               " group by ProizvodnjaN.NazivSastojka" & _
                               " order by ProizvodnjaN.NazivSastojka"
                DT_POTROSENO = SelectResult(SQL_PROIZVEDENO, Nothing, True)
                '*******************************************************
            ElseIf cboMT.SelectedValue = -1 And chkSviArtikli.Checked = False Then
                '*******************************************************
                SQL_PROIZVEDENO = " Select ProizvodnjaS.NazivArtikla,SUM(ProizvodnjaS.Kolicina) as Kolicina" & _
                                  " from ProizvodnjaS inner join ProizvodnjaG on ProizvodnjaS.IDGlave = ProizvodnjaG.ID" & _
                                  " where ProizvodnjaG.DatumZaklj between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                  " and ProizvodnjaS.IDArtikla=" & nudIDArtikla.Value & " and ProizvodnjaG.Zakljuceno=1 and ProizvodnjaG.Storno=0" & _
                                  " group by ProizvodnjaS.NazivArtikla" & _
                                  " order by ProizvodnjaS.NazivArtikla"
                ' MT -1: the MT condition is dropped and every MT counts, while the single-article
                ' filter stays.
                DT_PROIZVEDENO = SelectResult(SQL_PROIZVEDENO, Nothing, True)

                SQL_PROIZVEDENO = " Select ProizvodnjaN.NazivSastojka, SUM(ProizvodnjaN.Kolicina*ProizvodnjaN.NormativNetto) as KolicinaSas" & _
                               " from ProizvodnjaN inner join ProizvodnjaG on ProizvodnjaN.Id = ProizvodnjaG.ID" & _
                               " where ProizvodnjaG.DatumZaklj between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                               " and ProizvodnjaN.IDArtikla=" & nudIDArtikla.Value & " and ProizvodnjaG.Zakljuceno=1 and ProizvodnjaG.Storno=0" & _
                               " group by ProizvodnjaN.NazivSastojka" & _
                               " order by ProizvodnjaN.NazivSastojka"
                DT_POTROSENO = SelectResult(SQL_PROIZVEDENO, Nothing, True)
                '*******************************************************
            ElseIf cboMT.SelectedValue = -1 And chkSviArtikli.Checked Then
                '*******************************************************
                SQL_PROIZVEDENO = " Select ProizvodnjaS.NazivArtikla,SUM(ProizvodnjaS.Kolicina) as Kolicina" & _
                                  " from ProizvodnjaS inner join ProizvodnjaG on ProizvodnjaS.IDGlave = ProizvodnjaG.ID" & _
                                  " where ProizvodnjaG.DatumZaklj between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                  " and ProizvodnjaG.Zakljuceno=1 and ProizvodnjaG.Storno=0" & _
                                  " group by ProizvodnjaS.NazivArtikla" & _
                                  " order by ProizvodnjaS.NazivArtikla"
                ' Neither filter applies; only the date range and the header flags limit the rows.
                DT_PROIZVEDENO = SelectResult(SQL_PROIZVEDENO, Nothing, True)

                SQL_PROIZVEDENO = " Select ProizvodnjaN.NazivSastojka, SUM(ProizvodnjaN.Kolicina*ProizvodnjaN.NormativNetto) as KolicinaSas" & _
                               " from ProizvodnjaN inner join ProizvodnjaG on ProizvodnjaN.Id = ProizvodnjaG.ID" & _
                               " where ProizvodnjaG.DatumZaklj between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                               " and ProizvodnjaG.Zakljuceno=1 and ProizvodnjaG.Storno=0" & _
                               " group by ProizvodnjaN.NazivSastojka" & _
                               " order by ProizvodnjaN.NazivSastojka"
                DT_POTROSENO = SelectResult(SQL_PROIZVEDENO, Nothing, True)
                '*******************************************************
            End If

            ' The grids are rebound only after both queries succeed, so a failing query leaves the
            ' previous results on screen.
            dgvProizvedeno.DataSource = DT_PROIZVEDENO

            ' Binding selects the first row by default; clearing it leaves no highlighted row.
            dgvProizvedeno.ClearSelection()

            dgvPotroseno.DataSource = DT_POTROSENO

            dgvPotroseno.ClearSelection()

            '*************************

            poruka_radim(True, "", "")

            '-------------------------
        Catch ex As Exception
            ' The Catch closes the bracket opened above before showing the error, so the notice
            ' does not stay open.
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ml_string(5107, "GREŠKA PRI PREGLEDU PROIZVEDENIH I UTROŠENIH ARTIKALA.") & vbCrLf & vbCrLf & ex.Message, ml_string(5108, "PREGLED PROIZVODNJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Refreshes the grids, then runs one more query that combines both sides per MT into a single
    ''' table for the main report, and opens it in frmCR.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Dim SQL As [String] = ""
        Dim DT, DT_PROIZVEDENO, DT_POTROSENO As DataTable
        DT = Nothing
        DT_PROIZVEDENO = Nothing
        DT_POTROSENO = Nothing

        ' The show handler catches its own errors, so a failure there is reported and printing
        ' continues with whatever the grids hold.
        btnPrikazi_Click(sender, e)

        Try
            ' Any error from the notice call is swallowed so that it cannot stop the report.
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception

        End Try
        Try
            '*************************

            '*************************
            If cboMT.SelectedValue <> -1 And chkSviArtikli.Checked = False Then
                '*******************************************************
                SQL = " Select ProizvodnjaG.MT,MT.NazivMT,ProizvodnjaS.IDArtikla,0 as IDSastojka,Artikli.Naziv, '' as NazivSas,SUM(ProizvodnjaS.Kolicina) as Kolicina, 0 as KolicinaSas" & _
                      " from ProizvodnjaS inner join ProizvodnjaG on ProizvodnjaS.IDGlave = ProizvodnjaG.ID" & _
                      " inner join Artikli on Artikli.ID = ProizvodnjaS.IDArtikla" & _
                      " inner join MT on MT.MT = ProizvodnjaG.MT" & _
                      " where ProizvodnjaG.MT = " & cboMT.SelectedValue & " and ProizvodnjaG.DatumZaklj between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                      " and ProizvodnjaS.IDArtikla=" & nudIDArtikla.Value & " and ProizvodnjaG.Zakljuceno=1 and ProizvodnjaG.Storno=0" & _
                      " group by ProizvodnjaG.MT,MT.NazivMT,IDArtikla,Naziv" & _
                      " UNION ALL" & _
                      " Select ProizvodnjaG.MT,MT.NazivMT,ProizvodnjaN.IDArtikla,ProizvodnjaN.IDSastojka,''as Naziv," & _
                      " Artikli.Naziv as NazivSas,0 as Kolicina," & _
                      " SUM(ProizvodnjaN.Kolicina*ProizvodnjaN.NormativNetto) as KolicinaSas" & _
                      " from ProizvodnjaN inner join ProizvodnjaG on ProizvodnjaN.Id = ProizvodnjaG.ID" & _
                      " inner join Artikli on Artikli.ID = ProizvodnjaN.IDSastojka" & _
                      " inner join MT on MT.MT = ProizvodnjaG.MT" & _
                      " where ProizvodnjaG.MT = " & cboMT.SelectedValue & " and ProizvodnjaG.DatumZaklj between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                      " and ProizvodnjaN.IDArtikla=" & nudIDArtikla.Value & " and ProizvodnjaG.Zakljuceno=1 and ProizvodnjaG.Storno=0" & _
                      " group by ProizvodnjaG.MT,MT.NazivMT,IDArtikla,IDSastojka,Naziv" & _
                      " order by MT,IDSastojka,Naziv"

                ' Production rows carry IDSastojka 0, an empty NazivSas and KolicinaSas 0, while
                ' component rows carry an empty Naziv and Kolicina 0. This lets UNION ALL stack
                ' both kinds into one column set, and within an MT the production rows sort ahead
                ' of components with larger IDs. The inner joins to Artikli and MT drop rows whose
                ' article, component or MT has no matching record.
                DT = SelectResult(SQL, Nothing, True)
                '*******************************************************
            ElseIf cboMT.SelectedValue <> -1 And chkSviArtikli.Checked Then
                '*******************************************************
                SQL = " Select ProizvodnjaG.MT,MT.NazivMT,ProizvodnjaS.IDArtikla,0 as IDSastojka, Artikli.Naziv, '' as NazivSas,SUM(ProizvodnjaS.Kolicina) as Kolicina,0 as KolicinaSas" & _
                      " from ProizvodnjaS inner join ProizvodnjaG on ProizvodnjaS.IDGlave = ProizvodnjaG.ID" & _
                      " inner join Artikli on Artikli.ID = ProizvodnjaS.IDArtikla" & _
                      " inner join MT on MT.MT = ProizvodnjaG.MT" & _
                      " where ProizvodnjaG.MT = " & cboMT.SelectedValue & " and ProizvodnjaG.DatumZaklj between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                      " and ProizvodnjaG.Zakljuceno=1 and ProizvodnjaG.Storno=0" & _
                      " group by ProizvodnjaG.MT,MT.NazivMT,IDArtikla,Naziv" & _
                      " UNION ALL" & _
                      " Select ProizvodnjaG.MT,MT.NazivMT,ProizvodnjaN.IDArtikla,ProizvodnjaN.IDSastojka,''as Naziv," & _
                      " Artikli.Naziv as NazivSas, 0 as Kolicina," & _
                      " SUM(ProizvodnjaN.Kolicina*ProizvodnjaN.NormativNetto) as KolicinaSas" & _
                      " from ProizvodnjaN inner join ProizvodnjaG on ProizvodnjaN.Id = ProizvodnjaG.ID" & _
                      " inner join Artikli on Artikli.ID = ProizvodnjaN.IDSastojka" & _
                      " inner join MT on MT.MT = ProizvodnjaG.MT" & _
                      " where ProizvodnjaG.MT = " & cboMT.SelectedValue & " and ProizvodnjaG.DatumZaklj between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                      " and ProizvodnjaG.Zakljuceno=1 and ProizvodnjaG.Storno=0" & _
                      " group by ProizvodnjaG.MT,MT.NazivMT,IDArtikla,IDSastojka,Naziv" & _
                      " order by MT,IDSastojka,Naziv"

                ' All articles: the same combined query without the IDArtikla filter in either
                ' half.
                DT = SelectResult(SQL, Nothing, True)
                '*******************************************************
            ElseIf cboMT.SelectedValue = -1 And chkSviArtikli.Checked = False Then
                '*******************************************************
                SQL = " Select ProizvodnjaG.MT,MT.NazivMT,ProizvodnjaS.IDArtikla,0 as IDSastojka,Artikli.Naziv, '' as NazivSas,SUM(ProizvodnjaS.Kolicina) as Kolicina,0 as KolicinaSas" & _
                      " from ProizvodnjaS inner join ProizvodnjaG on ProizvodnjaS.IDGlave = ProizvodnjaG.ID" & _
                      " inner join Artikli on Artikli.ID = ProizvodnjaS.IDArtikla" & _
                      " inner join MT on MT.MT = ProizvodnjaG.MT" & _
                      " where ProizvodnjaG.DatumZaklj between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                      " and ProizvodnjaS.IDArtikla=" & nudIDArtikla.Value & " and ProizvodnjaG.Zakljuceno=1 and ProizvodnjaG.Storno=0" & _
                      " group by ProizvodnjaG.MT,MT.NazivMT,IDArtikla,Naziv" & _
                      " UNION ALL" & _
                      " Select ProizvodnjaG.MT,MT.NazivMT,ProizvodnjaN.IDArtikla,ProizvodnjaN.IDSastojka,''as Naziv," & _
                       " Artikli.Naziv as NazivSas,0 as Kolicina," & _
                       " SUM(ProizvodnjaN.Kolicina*ProizvodnjaN.NormativNetto) as KolicinaSas" & _
                       " from ProizvodnjaN inner join ProizvodnjaG on ProizvodnjaN.Id = ProizvodnjaG.ID" & _
                       " inner join Artikli on Artikli.ID = ProizvodnjaN.IDSastojka" & _
                       " inner join MT on MT.MT = ProizvodnjaG.MT" & _
                       " where ProizvodnjaG.DatumZaklj between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                       " and ProizvodnjaN.IDArtikla=" & nudIDArtikla.Value & " and ProizvodnjaG.Zakljuceno=1 and ProizvodnjaG.Storno=0" & _
                       " group by ProizvodnjaG.MT,MT.NazivMT,IDArtikla,IDSastojka,Naziv" & _
                       " order by MT,IDSastojka,Naziv"
                ' MT -1: the combined query without the MT condition, so rows for every MT appear,
                ' each labelled with its own MT and name.
                DT = SelectResult(SQL, Nothing, True)
                '*******************************************************
            ElseIf cboMT.SelectedValue = -1 And chkSviArtikli.Checked Then
                '*******************************************************
                SQL = " Select ProizvodnjaG.MT,MT.NazivMT,ProizvodnjaS.IDArtikla,0 as IDSastojka,Artikli.Naziv, '' as NazivSas,SUM(ProizvodnjaS.Kolicina) as Kolicina,0 as KolicinaSas" & _
                      " from ProizvodnjaS inner join ProizvodnjaG on ProizvodnjaS.IDGlave = ProizvodnjaG.ID" & _
                      " inner join Artikli on Artikli.ID = ProizvodnjaS.IDArtikla" & _
                      " inner join MT on MT.MT = ProizvodnjaG.MT" & _
                      " where ProizvodnjaG.DatumZaklj between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                      " and ProizvodnjaG.Zakljuceno=1 and ProizvodnjaG.Storno=0" & _
                      " group by ProizvodnjaG.MT,MT.NazivMT,IDArtikla,Naziv" & _
                      " UNION ALL" & _
                      " Select ProizvodnjaG.MT,MT.NazivMT,ProizvodnjaN.IDArtikla,ProizvodnjaN.IDSastojka,''as Naziv," & _
                      " Artikli.Naziv as NazivSas,0 as Kolicina," & _
                      " SUM(ProizvodnjaN.Kolicina*ProizvodnjaN.NormativNetto) as KolicinaSas" & _
                      " from ProizvodnjaN inner join ProizvodnjaG on ProizvodnjaN.Id = ProizvodnjaG.ID" & _
                      " inner join Artikli on Artikli.ID = ProizvodnjaN.IDSastojka" & _
                      " inner join MT on MT.MT = ProizvodnjaG.MT" & _
                      " where ProizvodnjaG.DatumZaklj between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                      " and ProizvodnjaG.Zakljuceno=1 and ProizvodnjaG.Storno=0" & _
                      " group by ProizvodnjaG.MT,MT.NazivMT,IDArtikla,IDSastojka,Naziv" & _
                      " order by MT,IDSastojka,Naziv"
                ' Neither filter: every MT and every article within the period.
                DT = SelectResult(SQL, Nothing, True)
                '*******************************************************
            End If

            Dim obj As New rptPregledProizvodnje
            ' The subreports take what the two grids are bound to. The show handler runs again at
            ' the start of printing, so the grids reflect the filters now on screen.
            obj.Subreports("subrptProizvedeno").SetDataSource(dgvProizvedeno.DataSource)
            ' The subreport names must match those defined in rptPregledProizvodnje and are used
            ' exactly as written.
            obj.Subreports("surptPotroseno").SetDataSource(dgvPotroseno.DataSource)

            ' The main report body takes the combined table, while the subreports keep the grid
            ' tables set above.
            obj.SetDataSource(DT)
            frmCR.CrystalReportViewer1.ReportSource = obj

            obj.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            obj.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            obj.SetParameterValue("NaslovDokumenta", ml_string(6620, "PREGLED PROIZVEDENIH I UTROŠENIH ARTIKALA"))

            ' The company details come from module-level values and are passed through unchanged.
            obj.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            obj.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            obj.SetParameterValue("Tel", mTelefon)
            obj.SetParameterValue("Fax", mFax)
            obj.SetParameterValue("Ziro", mZiro)
            obj.SetParameterValue("MB", mMB)
            obj.SetParameterValue("OIB", mOIB)

            obj.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            obj.SetParameterValue("mFax", ml_string(23, "Fax:"))
            obj.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            obj.SetParameterValue("mMB", ml_string(3393, "MB:"))
            obj.SetParameterValue("mOIB", ml_string(15, "OIB:"))

            obj.SetParameterValue("MT", cboMT.Text)
            ' IIf evaluates both branches, so the label text and the translated string are always
            ' read; only the chosen one reaches the report.
            obj.SetParameterValue("Artikl", IIf(chkSviArtikli.Checked, ml_string(420, "SVI ARTIKLI"), lblNazivArtikla.Text))
            obj.SetParameterValue("DatumOd", dtpDatumOd.Value)
            obj.SetParameterValue("DatumDo", dtpDatumDo.Value)
            ' The footer shows the application's major.minor.build version, the machine name, the
            ' user name and the current time.
            obj.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Now(), "dd.MM.yyyy HH:mm:ss"))

            frmCR.WindowState = FormWindowState.Maximized
            ' The viewer's default instance is shown modeless and maximized, so this form stays
            ' usable behind it.
            frmCR.Show()
            poruka_radim(True, "", "")
        Catch ex As Exception
            ' Any failure here closes the busy notice and shows the error. The report window is
            ' not opened.
            poruka_radim(True, "", "")
            ' The message uses the same prefix as the EAN lookup errors, followed by the exception
            ' text.
            Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try

    End Sub


    Private Sub dgvProizvedeno_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProizvedeno.CellContentClick

    End Sub
End Class
