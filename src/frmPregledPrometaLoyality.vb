' Shows loyalty-card turnover for the chosen MT, card and date range, and prints three summaries
' of it. Load fills the MT and card combos and sets the range to the current month. btnPrikazi
' turns the filters into a two-bit code, runs one of four SQL variants, binds the result to dgv1
' and totals its Iznos column. The code is also stored as text in lblOdabir, which
' dgv1_DoubleClick reads to choose the per-receipt query for the selected row, while clicking a
' row or changing the card fills three points labels. The print buttons give either the grid's
' table or a fresh query to a report in the shared frmCR viewer, with poruka_radim(False, ...)
' called before the work and poruka_radim(True, ...) after it.
Imports System.Data
Imports DevExpress.XtraEditors

''' <summary>
''' The only state the handlers share is in controls: the filter combos and date pickers, the grid's
''' current DataSource, and the filter code held as text in lblOdabir.
''' </summary>
Public Class frmPregledPrometaLoyality

    Public Sub New()

        InitializeComponent()

        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a static DevExpress setting, so this assignment affects every
        ' DevExpress editor created afterwards in the process, not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()

    End Sub

    Private Sub frmPregledPrometaLoyality2_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Dim dt As DataTable

        ' Only rows with Aktivan=1 are offered, ordered by MT. The value member is MT, and the
        ' handlers below test it against 0 to decide whether to add an MT filter.
        dt = SelectResult("Select MT,NazivMT from MT where Aktivan=1 order by MT", Nothing, True)

        cboMT.DataSource = dt
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        ' The default range is the whole current month: the first day here, and the last day from
        ' DaysInMonth on the next line, so a 30-day month gives 1 to 30. The time part does not
        ' matter, because every query formats these values as 00:00:00 and 23:59:59.
        dtpDatumOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        dtpDatumDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month))

        ' The leading space in ' SVI KORISNICI' makes the pseudo-row sort ahead of names that
        ' begin with a letter or digit, so it normally appears at the top of the list.
        dt = SelectResult("Select 'SVI' as Kartica , ' SVI KORISNICI' as NazivKorisnika from Config UNION ALL select Kartica, NazivKorisnika from LoyalityCard order by NazivKorisnika", Nothing, True)


        cboKartica.DataSource = dt
        cboKartica.DisplayMember = "NazivKorisnika"
        cboKartica.ValueMember = "Kartica"

    End Sub

    Private Sub cboMT_GotFocus(sender As Object, e As System.EventArgs) Handles cboMT.GotFocus

    End Sub
    ''' <summary>
    ''' Enter is turned into Tab so the user can move through the filter fields with the Enter key.
    ''' cboKartica and both date pickers use the same pattern.
    ''' </summary>
    Private Sub cboMT_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown

        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If

    End Sub
    Private Sub cboMT_LostFocus(sender As Object, e As System.EventArgs) Handles cboMT.LostFocus

    End Sub
    Private Sub cboMT_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub
    Private Sub cboMT_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles cboMT.SelectedValueChanged

    End Sub
    ''' <summary>
    ''' Builds vOdabir from the filters: 1 is added when a nonzero MT is chosen and 2 when a single
    ''' card is chosen. MT 5 with 'SVI' gives 1, MT 5 with a real card gives 3, and no MT with a
    ''' real card gives 2. Each value picks one of four queries that differ only in their extra
    ''' WHERE conditions.
    ''' </summary>
    Private Sub btnPrikazi_Click(sender As Object, e As System.EventArgs) Handles btnPrikazi.Click

        Try
            Dim vOdabir As Integer = 0
            Dim Upit As String = ""
            ' The total is reset before anything else, so repeated clicks do not add onto the
            ' previous result.
            nudUkIznos.Value = 0


            ' The call sits in its own empty Try so that a failure in it cannot stop the query
            ' from running. DoEvents lets pending window messages be processed before the query
            ' blocks the UI thread.
            Try

                Call poruka_radim(False, "", "")

                System.Windows.Forms.Application.DoEvents()

            Catch ex As System.Exception

            End Try

            ' SelectedValue is an Object compared late-bound with 0, so any nonzero MT value sets
            ' the first bit.
            If cboMT.SelectedValue <> 0 Then vOdabir += 1

            ' The 'SVI' pseudo-row is added in Load with the literal value 'SVI'. This test treats
            ' it as "all cards" by comparing against that same literal.
            If cboKartica.SelectedValue <> "SVI" Then vOdabir += 2

            ' dgv1_DoubleClick compares this text with "0" to "3" to rebuild the matching receipt
            ' query. The two later print buttons overwrite it with their own code.
            lblOdabir.Text = vOdabir

            Select Case vOdabir
                Case 0

                    ' Iznos sums each line's kolicina × mpc, reduced first by the line Popust and
                    ' then by the header Popust. For example, 2 × 10 with 10 and 5 percent gives
                    ' 20 × 0.9 × 0.95 = 17.1. The left join keeps receipts whose card has no
                    ' LoyalityCard row, shown with empty customer columns. BETWEEN runs from the
                    ' start day at 00:00:00 to the end day at 23:59:59, so both end days are
                    ' included in full.
                    Upit = "Select LoyalityPrometG.Kartica as Loyalty, LoyalityCard.NazivKorisnika, LoyalityCard.AdresaKorisnika, CAST(LoyalityCard.PTT as nvarchar) + ' ' + LoyalityCard.Grad as Grad, LoyalityCard.EmailKorisnika as Email, loyalitycard.KorisnikOd as VrijediOd, loyalitycard.VrijediDo, LoyalityCard.Aktivan, LoyalityCard.SkupljaBodove, SUM(LoyalityPrometS.kolicina*LoyalityPrometS.mpc *(1-LoyalityPrometS.Popust/100) * (1-LoyalityPrometG.Popust/100)) as Iznos" & _
                        " from LoyalityPrometS" & _
                        " inner join LoyalityPrometG on LoyalityPrometG.ID = LoyalityPrometS.ID" & _
                        " left join LoyalityCard on LoyalityCard.Kartica = LoyalityPrometG.Kartica" & _
                        " where LoyalityPrometG.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                        " group by LoyalityPrometG.Kartica, LoyalityCard.NazivKorisnika, LoyalityCard.AdresaKorisnika, LoyalityCard.PTT,LoyalityCard.Grad, LoyalityCard.EmailKorisnika, loyalitycard.KorisnikOd, loyalitycard.VrijediDo, LoyalityCard.Aktivan, LoyalityCard.SkupljaBodove" & _
                        " order by LoyalityCard.NazivKorisnika"
                Case 1

                    ' This is the same query as case 0 plus LoyalityPrometG.MT equal to the chosen
                    ' value, appended as a bare number.
                    Upit = "Select LoyalityPrometG.Kartica as Loyalty, LoyalityCard.NazivKorisnika, LoyalityCard.AdresaKorisnika, CAST(LoyalityCard.PTT as nvarchar) + ' ' + LoyalityCard.Grad as Grad, LoyalityCard.EmailKorisnika as Email, loyalitycard.KorisnikOd as VrijediOd, loyalitycard.VrijediDo, LoyalityCard.Aktivan, LoyalityCard.SkupljaBodove, SUM(LoyalityPrometS.kolicina*LoyalityPrometS.mpc *(1-LoyalityPrometS.Popust/100) * (1-LoyalityPrometG.Popust/100)) as Iznos" & _
                    " from LoyalityPrometS" & _
                    " inner join LoyalityPrometG on LoyalityPrometG.ID = LoyalityPrometS.ID" & _
                    " left join LoyalityCard on LoyalityCard.Kartica = LoyalityPrometG.Kartica" & _
                    " where LoyalityPrometG.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                    " and LoyalityPrometG.MT = " & cboMT.SelectedValue & _
                    " group by LoyalityPrometG.Kartica, LoyalityCard.NazivKorisnika, LoyalityCard.AdresaKorisnika," & _
                    " LoyalityCard.PTT,LoyalityCard.Grad, LoyalityCard.EmailKorisnika, loyalitycard.KorisnikOd," & _
                    " loyalitycard.VrijediDo, LoyalityCard.Aktivan, LoyalityCard.SkupljaBodove" & _
                    " order by LoyalityCard.NazivKorisnika"

                Case 2

                    ' This filters on LoyalityCard.Kartica rather than LoyalityPrometG.Kartica, so
                    ' receipts whose card has no LoyalityCard match are excluded here, although
                    ' cases 0 and 1 keep them. Quotes in the card value are doubled so it stays
                    ' one SQL string literal.
                    Upit = "Select LoyalityPrometG.Kartica as Loyalty, LoyalityCard.NazivKorisnika, LoyalityCard.AdresaKorisnika, CAST(LoyalityCard.PTT as nvarchar) + ' ' + LoyalityCard.Grad as Grad, LoyalityCard.EmailKorisnika as Email, loyalitycard.KorisnikOd as VrijediOd, loyalitycard.VrijediDo, LoyalityCard.Aktivan, LoyalityCard.SkupljaBodove, SUM(LoyalityPrometS.kolicina*LoyalityPrometS.mpc *(1-LoyalityPrometS.Popust/100) * (1-LoyalityPrometG.Popust/100)) as Iznos" & _
                    " from LoyalityPrometS" & _
                    " inner join LoyalityPrometG on LoyalityPrometG.ID = LoyalityPrometS.ID" & _
                    " left join LoyalityCard on LoyalityCard.Kartica = LoyalityPrometG.Kartica" & _
                    " where LoyalityPrometG.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                    " and LoyalityCard.Kartica = '" & Convert.ToString(cboKartica.SelectedValue).Replace("'", "''") & "'" & _
                    " group by LoyalityPrometG.Kartica, LoyalityCard.NazivKorisnika, LoyalityCard.AdresaKorisnika," & _
                    " LoyalityCard.PTT,LoyalityCard.Grad, LoyalityCard.EmailKorisnika, loyalitycard.KorisnikOd," & _
                    " loyalitycard.VrijediDo, LoyalityCard.Aktivan, LoyalityCard.SkupljaBodove" & _
                    " order by LoyalityCard.NazivKorisnika"

            Case 3

                ' Both filters are combined: the MT number and the single card.
                Upit = "Select LoyalityPrometG.Kartica as Loyalty, LoyalityCard.NazivKorisnika, LoyalityCard.AdresaKorisnika, CAST(LoyalityCard.PTT as nvarchar) + ' ' + LoyalityCard.Grad as Grad, LoyalityCard.EmailKorisnika as Email, loyalitycard.KorisnikOd as VrijediOd, loyalitycard.VrijediDo, LoyalityCard.Aktivan, LoyalityCard.SkupljaBodove, SUM(LoyalityPrometS.kolicina*LoyalityPrometS.mpc *(1-LoyalityPrometS.Popust/100) * (1-LoyalityPrometG.Popust/100)) as Iznos" & _
                " from LoyalityPrometS" & _
                " inner join LoyalityPrometG on LoyalityPrometG.ID = LoyalityPrometS.ID" & _
                " left join LoyalityCard on LoyalityCard.Kartica = LoyalityPrometG.Kartica" & _
                " where LoyalityPrometG.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                " and LoyalityPrometG.MT = " & cboMT.SelectedValue & _
                " and LoyalityCard.Kartica = '" & Convert.ToString(cboKartica.SelectedValue).Replace("'", "''") & "'" & _
                " group by LoyalityPrometG.Kartica, LoyalityCard.NazivKorisnika, LoyalityCard.AdresaKorisnika," & _
                " LoyalityCard.PTT,LoyalityCard.Grad, LoyalityCard.EmailKorisnika, loyalitycard.KorisnikOd," & _
                " loyalitycard.VrijediDo, LoyalityCard.Aktivan, LoyalityCard.SkupljaBodove" & _
                " order by LoyalityCard.NazivKorisnika"

            End Select

            ' Iznos is read below by column name, so every variant above must keep that alias.
            dgv1.DataSource = SelectResult(Upit, Nothing, True)

            If (dgv1.Rows.Count > 0) Then

                ' Each row's Iznos is added to nudUkIznos. If a value would move the control
                ' beyond its Minimum or Maximum, the setter throws, and the Catch below shows that
                ' error.
                For i As Integer = 0 To dgv1.Rows.Count - 1

                    nudUkIznos.Value += dgv1.Rows(i).Cells("Iznos").Value

                Next

            Else
                nudUkIznos.Value = 0
            End If

            ' poruka_radim(True, ...) is also called in the Catch, so it runs whether the query
            ' succeeds or throws.
            Call poruka_radim(True, "", "")

        Catch ex As System.Exception

            Call poruka_radim(True, "", "")

            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5115, "GREŠKA PRI PRIKAZU PROMETA PO LOYALITY KARTICAMA") & vbCrLf & ex.Message, ml_string(5116, "PREGLED LOYALITY PROMETA"), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub
    Private Sub cboKartica_GotFocus(sender As Object, e As System.EventArgs) Handles cboKartica.GotFocus

    End Sub
    Private Sub cboKartica_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cboKartica.KeyDown

        If e.KeyCode = Keys.Enter Then

            SendKeys.Send(vbTab)
        End If

    End Sub
    Private Sub cboKartica_LostFocus(sender As Object, e As System.EventArgs) Handles cboKartica.LostFocus

    End Sub
    Private Sub cboKartica_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboKartica.SelectedIndexChanged

    End Sub
    Private Sub dtpDatumOd_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumOd.KeyDown

        If e.KeyCode = Keys.Enter Then

            SendKeys.Send(vbTab)
        End If

    End Sub
    Private Sub dtpDatumDo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumDo.KeyDown

        If e.KeyCode = Keys.Enter Then

            SendKeys.Send(vbTab)
        End If

    End Sub
    Private Sub btnOdustani_Click(sender As Object, e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Fills the three points labels for the clicked grid row, using the row's Loyalty cell and the
    ''' MT currently selected in cboMT. Collected and used points are totals for that MT and card
    ''' with no date limit, while the free-item count is limited to the date pickers.
    ''' </summary>
    Private Sub dgv1_Click(sender As Object, e As System.EventArgs) Handles dgv1.Click
        ' An empty grid has no row to read, so the method returns early. Any later exception, such
        ' as from an empty SelectedRows collection, sets all three labels to "-".
        If dgv1.RowCount = 0 Then Exit Sub

        Try

            Dim dt As DataTable = Nothing

            'UKUPNO SAKUPLJENI BODOVI
            dt = SelectResult("Select UkupnoBodova from LoyalityBodovi where MT = " & cboMT.SelectedValue & " and Kartica='" & Convert.ToString(dgv1.SelectedRows(0).Cells("Loyalty").Value).Replace("'", "''") & "'", Nothing, True)

            ' A plain SELECT can return no row at all, so both an empty table and a NULL value are
            ' shown as 0.
            If dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0).Item("UkupnoBodova")) Then
                lblSakupljeniBodovi.Text = "0"
            Else
                lblSakupljeniBodovi.Text = dt.Rows(0).Item("UkupnoBodova")
            End If

            'UKUPNO ISKORISTENI BODOVI
            dt = SelectResult("Select SUM(IskoristenoBodova) as Iskoristeno from LoyalityIskoristeniBodovi where MT = " & cboMT.SelectedValue & " and Kartica='" & Convert.ToString(dgv1.SelectedRows(0).Cells("Loyalty").Value).Replace("'", "''") & "'", Nothing, True)

            ' A SUM with no matching rows still returns one row holding NULL, so only the NULL
            ' check is needed here.
            If IsDBNull(dt.Rows(0).Item("Iskoristeno")) Then
                lblIskoristeniBodovi.Text = "0"
            Else
                lblIskoristeniBodovi.Text = dt.Rows(0).Item("Iskoristeno")
            End If

            'UKUPNO GRATIS PROIZVODA
            dt = SelectResult("Select SUM(LoyalityPrometS.Kolicina) as Kolicina" & _
                              " from LoyalityPrometS" & _
                              " inner join LoyalityPrometG on LoyalityPrometS.ID = LoyalityPrometG.ID" & _
                              " where LoyalityPrometG.MT = " & cboMT.SelectedValue & _
                              " and LoyalityPrometG.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                              " and LoyalityPrometG.Kartica = '" & Convert.ToString(dgv1.SelectedRows(0).Cells("Loyalty").Value).Replace("'", "''") & "'" & _
                              " and LOyalityPrometS.Popust=100", Nothing, True)

            ' Kolicina sums quantities on lines whose line Popust is exactly 100, within the
            ' chosen dates. A NULL from the empty SUM is shown as 0.
            If IsDBNull(dt.Rows(0).Item("Kolicina")) Then
                lblGratis.Text = "0"
            Else
                lblGratis.Text = dt.Rows(0).Item("Kolicina").ToString
            End If

        Catch ex As Exception
            lblSakupljeniBodovi.Text = "-"
            lblIskoristeniBodovi.Text = "-"
            lblGratis.Text = "-"
        End Try

    End Sub

    ''' <summary>
    ''' Fills frmPregledRacunaLoyality with one row per receipt for the selected card: ID, Datum,
    ''' operator name, and Iznos calculated as in btnPrikazi. The variant follows lblOdabir. Codes
    ''' "0" and "2" build the same text without MT, and "1" and "3" add the MT value selected now.
    ''' Any other text leaves dt as Nothing, and that is what the dialog's grid receives.
    ''' </summary>
    Private Sub dgv1_DoubleClick(sender As Object, e As System.EventArgs) Handles dgv1.DoubleClick

        Try

            If dgv1.RowCount = 0 Then Exit Sub

            Call poruka_radim(False, "", "")

            System.Windows.Forms.Application.DoEvents()

            Dim dt As DataTable = Nothing

            ' The inner join to Operateri drops receipts whose Operater has no Operateri row, so
            ' their amounts are missing from this list but still counted in the main grid.
            If lblOdabir.Text = "0" Then

                dt = SelectResult(" Select LoyalityPrometG.ID, LoyalityPrometG.Datum, Operateri.ImeOperatera, SUM(LoyalityPrometS.kolicina*LoyalityPrometS.mpc *(1-LoyalityPrometS.Popust/100) * (1-LoyalityPrometG.Popust/100)) as Iznos" & _
                                  " from LoyalityPrometG" & _
                                  " inner join LoyalityPrometS on LoyalityPrometG.ID=LoyalityPrometS.ID" & _
                                  " inner join Operateri on LoyalityPrometG.Operater = Operateri.ID" & _
                                  " where LoyalityPrometG.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                  " and LoyalityPrometG.Kartica = '" & Convert.ToString(dgv1.SelectedRows(0).Cells("Loyalty").Value).Replace("'", "''") & "'" & _
                                  " group by LoyalityPrometG.ID, LoyalityPrometG.Datum, Operateri.ImeOperatera" & _
                                  " order by LoyalityPrometG.Datum", Nothing, True)

            Else

                If lblOdabir.Text = "1" Then

                    dt = SelectResult(" Select LoyalityPrometG.ID, LoyalityPrometG.Datum, Operateri.ImeOperatera, SUM(LoyalityPrometS.kolicina*LoyalityPrometS.mpc *(1-LoyalityPrometS.Popust/100) * (1-LoyalityPrometG.Popust/100)) as Iznos" & _
                                      " from LoyalityPrometG" & _
                                      " inner join LoyalityPrometS on LoyalityPrometG.ID=LoyalityPrometS.ID" & _
                                      " inner join Operateri on LoyalityPrometG.Operater = Operateri.ID" & _
                                      " where LoyalityPrometG.MT = " & cboMT.SelectedValue & _
                                      " and LoyalityPrometG.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " and LoyalityPrometG.Kartica = '" & Convert.ToString(dgv1.SelectedRows(0).Cells("Loyalty").Value).Replace("'", "''") & "'" & _
                                      " group by LoyalityPrometG.ID, LoyalityPrometG.Datum, Operateri.ImeOperatera" & _
                                      " order by LoyalityPrometG.Datum", Nothing, True)

                Else

                    If lblOdabir.Text = "2" Then

                        dt = SelectResult(" Select LoyalityPrometG.ID, LoyalityPrometG.Datum, Operateri.ImeOperatera, SUM(LoyalityPrometS.kolicina*LoyalityPrometS.mpc *(1-LoyalityPrometS.Popust/100) * (1-LoyalityPrometG.Popust/100)) as Iznos" & _
                                          " from LoyalityPrometG" & _
                                          " inner join LoyalityPrometS on LoyalityPrometG.ID=LoyalityPrometS.ID" & _
                                          " inner join Operateri on LoyalityPrometG.Operater = Operateri.ID" & _
                                          " where LoyalityPrometG.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                          " and LoyalityPrometG.Kartica = '" & Convert.ToString(dgv1.SelectedRows(0).Cells("Loyalty").Value).Replace("'", "''") & "'" & _
                                          " group by LoyalityPrometG.ID, LoyalityPrometG.Datum, Operateri.ImeOperatera" & _
                                          " order by LoyalityPrometG.Datum", Nothing, True)

                    Else

                        If lblOdabir.Text = "3" Then

                            dt = SelectResult(" Select LoyalityPrometG.ID, LoyalityPrometG.Datum, Operateri.ImeOperatera, SUM(LoyalityPrometS.kolicina*LoyalityPrometS.mpc *(1-LoyalityPrometS.Popust/100) * (1-LoyalityPrometG.Popust/100)) as Iznos" & _
                                              " from LoyalityPrometG" & _
                                              " inner join LoyalityPrometS on LoyalityPrometG.ID=LoyalityPrometS.ID" & _
                                              " inner join Operateri on LoyalityPrometG.Operater = Operateri.ID" & _
                                              " where LoyalityPrometG.MT = " & cboMT.SelectedValue & _
                                              " and LoyalityPrometG.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                              " and LoyalityPrometG.Kartica = '" & Convert.ToString(dgv1.SelectedRows(0).Cells("Loyalty").Value).Replace("'", "''") & "'" & _
                                              " group by LoyalityPrometG.ID, LoyalityPrometG.Datum, Operateri.ImeOperatera" & _
                                              " order by LoyalityPrometG.Datum", Nothing, True)

                        End If

                    End If

                End If

            End If

            ' This call comes before ShowDialog because ShowDialog blocks until the user closes
            ' the receipt list.
            Call poruka_radim(True, "", "")

            ' The label and grid are set on the form's default instance before it is shown
            ' modally, so the dialog opens already filled.
            frmPregledRacunaLoyality.lblNazivKorisnika.Text = dgv1.SelectedRows(0).Cells("NazivKorisnika").Value
            frmPregledRacunaLoyality.dgvRacuni.DataSource = dt

            frmPregledRacunaLoyality.ShowDialog()

        Catch ex As Exception

            Call poruka_radim(True, "", "")

            XtraMessageBox.Show(ml_string(5117, "GREŠKA PRI PRIKAZU RAČUNA NA ODABRANOJ LOYALITY KARTICI") & vbCrLf & ex.Message, ml_string(5118, "LOYALITI PROMET"), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try


    End Sub

    ''' <summary>
    ''' The report's rows are dgv1.DataSource as left by the last btnPrikazi run, while the MT text
    ''' and dates passed as parameters are read from the controls at the time of the click.
    ''' </summary>
    Private Sub btnIspis_Click(sender As System.Object, e As System.EventArgs) Handles btnIspis.Click

        Try


            Call poruka_radim(False, "", "")

            System.Windows.Forms.Application.DoEvents()

        Catch ex As System.Exception

        End Try

        Try
            ' Each click creates a new report object and gives it to the shared frmCR viewer,
            ' replacing what the viewer held before. The viewer is shown maximised only after
            ' every parameter has been set.
            Dim FRM As New rptPregledUkupnoLoyality

            FRM.SetDataSource(dgv1.DataSource)

            frmCR.CrystalReportViewer1.ReportSource = FRM

            ' Parameters whose names start with m get caption texts from ml_string, given a
            ' numeric id and a fallback text. Each parameter name must exist in the report,
            ' otherwise SetParameterValue throws and the Catch shows the message.
            FRM.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            FRM.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            FRM.SetParameterValue("NaslovDokumenta", ml_string(6625, "PREGLED UKUPNOG PROMETA PO LOYALITY KARTICAMA"))
            FRM.SetParameterValue("mKartica", ml_string(688, "Kartica"))
            FRM.SetParameterValue("mNazivKorisnika", ml_string(689, "Naziv korisnika"))
            FRM.SetParameterValue("mAdresaKorisnika", ml_string(6626, "Adresa korisnika"))
            FRM.SetParameterValue("mGrad", ml_string(67, "Grad"))
            FRM.SetParameterValue("mEmail", ml_string(2227, "E-mail"))
            FRM.SetParameterValue("mVrijediOd", ml_string(1901, "Vrijedi od"))
            FRM.SetParameterValue("mVrijediDo", ml_string(1898, "Vrijedi do"))
            FRM.SetParameterValue("mAktivan", ml_string(594, "Aktivan"))
            FRM.SetParameterValue("mBodovi", ml_string(1410, "Bodovi"))
            FRM.SetParameterValue("mIznos", ml_string(633, "Iznos"))
            FRM.SetParameterValue("mUkupniIznos", ml_string(6627, "UKUPNI IZNOS:"))


            ' The header parameters take the values held in mNazivKorisnika, mAdresaKorisnika,
            ' mTelefon, mFax, mZiro, mMB and mOIB. The other two print buttons pass the same set.
            FRM.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            FRM.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            FRM.SetParameterValue("Tel", mTelefon)
            FRM.SetParameterValue("Fax", mFax)
            FRM.SetParameterValue("Ziro", mZiro)
            FRM.SetParameterValue("MB", mMB)
            FRM.SetParameterValue("OIB", mOIB)

            FRM.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            FRM.SetParameterValue("mFax", ml_string(23, "Fax:"))
            FRM.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            FRM.SetParameterValue("mMB", ml_string(3393, "MB:"))
            FRM.SetParameterValue("mOIB", ml_string(15, "OIB:"))


            FRM.SetParameterValue("MT", cboMT.Text)
            FRM.SetParameterValue("DatumOd", dtpDatumOd.Value)
            FRM.SetParameterValue("DatumDo", dtpDatumDo.Value)
            ' rptInfo joins the caption, the application's Major.Minor.Build version, the machine
            ' name, My.User.Name and the current time as dd.MM.yyyy HH:mm:ss.
            FRM.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()

            Call poruka_radim(True, "", "")

        Catch ex As System.Exception

            ' Errors here close the busy message and are then shown to the user in a message
            ' box, as on the two other print buttons.
            Call poruka_radim(True, "", "")

            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, ml_string(5120, "LOYALITY PROMET"), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' Refreshes the points labels whenever the card changes, using the same three queries as
    ''' dgv1_Click but with the card taken from the combo. The 'SVI' row shows "-" because no single
    ''' card is chosen. Every exception is swallowed, so a failed query leaves the labels as they
    ''' were or only partly updated.
    ''' </summary>
    Private Sub cboKartica_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles cboKartica.SelectedValueChanged

        Try

            If cboKartica.SelectedValue = "SVI" Then

                lblSakupljeniBodovi.Text = "-"
                lblIskoristeniBodovi.Text = "-"
                lblGratis.Text = "-"

            Else

                Dim dt As DataTable = Nothing

                'UKUPNO SAKUPLJENI BODOVI
                dt = SelectResult("Select UkupnoBodova from LoyalityBodovi where MT = " & cboMT.SelectedValue & " and Kartica='" & Convert.ToString(cboKartica.SelectedValue).Replace("'", "''") & "'", Nothing, True)

                ' As in dgv1_Click, the row count is checked because a non-aggregate SELECT may
                ' return nothing. The two SUM queries below always return one row.
                If dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0).Item("UkupnoBodova")) Then
                    lblSakupljeniBodovi.Text = "0"
                Else
                    lblSakupljeniBodovi.Text = dt.Rows(0).Item("UkupnoBodova")
                End If

                'UKUPNO ISKORISTENI BODOVI
                dt = SelectResult("Select SUM(IskoristenoBodova) as Iskoristeno from LoyalityIskoristeniBodovi where MT = " & cboMT.SelectedValue & " and Kartica='" & Convert.ToString(cboKartica.SelectedValue).Replace("'", "''") & "'", Nothing, True)

                If IsDBNull(dt.Rows(0).Item("Iskoristeno")) Then
                    lblIskoristeniBodovi.Text = "0"
                Else
                    lblIskoristeniBodovi.Text = dt.Rows(0).Item("Iskoristeno")
                End If

                'UKUPNO GRATIS PROIZVODA
                dt = SelectResult("Select SUM(LoyalityPrometS.Kolicina) as Kolicina" & _
                                  " from LoyalityPrometS" & _
                                  " inner join LoyalityPrometG on LoyalityPrometS.ID = LoyalityPrometG.ID" & _
                                  " where LoyalityPrometG.MT = " & cboMT.SelectedValue & _
                                  " and LoyalityPrometG.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                  " and LoyalityPrometG.Kartica = '" & Convert.ToString(cboKartica.SelectedValue).Replace("'", "''") & "'" & _
                                  " and LOyalityPrometS.Popust=100", Nothing, True)

                If IsDBNull(dt.Rows(0).Item("Kolicina")) Then
                    lblGratis.Text = "0"
                Else
                    lblGratis.Text = dt.Rows(0).Item("Kolicina")
                End If

            End If


        Catch ex As Exception

        End Try


    End Sub

    Private Sub dgv1_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellContentClick

    End Sub

    ''' <summary>
    ''' Unlike btnIspis, this button runs its own query on MPRGlava and MPRPlacanja, grouped by card
    ''' and payment type. It uses the same two-bit filter code as btnPrikazi and writes it into
    ''' lblOdabir too, which changes how a later double-click on the grid is handled.
    ''' </summary>
    Private Sub btnIspisVrstePlacanja_Click(sender As System.Object, e As System.EventArgs) Handles btnIspisVrstePlacanja.Click

        Try

            Call poruka_radim(False, "", "")

            System.Windows.Forms.Application.DoEvents()

        Catch ex As System.Exception

        End Try
        Dim dt As DataTable = Nothing
        Try
            Dim vOdabir As Integer = 0
            Dim Upit As String = ""


            If cboMT.SelectedValue <> 0 Then vOdabir += 1

            If cboKartica.SelectedValue <> "SVI" Then vOdabir += 2

            lblOdabir.Text = vOdabir

            Select Case vOdabir
                Case 0

                    ' The inner joins keep only receipts whose Loyalty matches a LoyalityCard row
                    ' and that have payment rows. The left join keeps payments whose IDPlacanja
                    ' has no VrstePlacanja row, grouped under a NULL NazivPlacanja. Iznos here is
                    ' the summed payment amount, not the discounted line total that btnPrikazi
                    ' computes.
                    Upit = "Select LoyalityCard.Kartica,LoyalityCard.NazivKorisnika, VrstePlacanja.Naziv as NazivPlacanja,SUM(MPRPlacanja.Iznos) AS Iznos " & _
                          "FROM dbo.LoyalityCard  " & _
                          "INNER JOIN dbo.MPRGlava ON dbo.LoyalityCard.Kartica=dbo.MPRGlava.Loyalty " & _
                          "INNER JOIN dbo.MPRPlacanja ON dbo.MPRGlava.id=dbo.MPRPlacanja.ID " & _
                          "left JOIN dbo.VrstePlacanja ON dbo.VrstePlacanja.ID = dbo.MPRPlacanja.IDPlacanja " & _
                          "WHERE dbo.MPRGlava.Datum BETWEEN '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                          "GROUP BY LoyalityCard.Kartica,LoyalityCard.NazivKorisnika,VrstePlacanja.Naziv " & _
                          "ORDER BY LoyalityCard.NazivKorisnika"
                Case 1

                    ' Adds the MPRGlava.MT filter, appended as a bare number.
                    Upit = "Select LoyalityCard.Kartica,LoyalityCard.NazivKorisnika, VrstePlacanja.Naziv as NazivPlacanja,SUM(MPRPlacanja.Iznos) AS Iznos " & _
                  "FROM dbo.LoyalityCard  " & _
                  "INNER JOIN dbo.MPRGlava ON dbo.LoyalityCard.Kartica=dbo.MPRGlava.Loyalty " & _
                  "INNER JOIN dbo.MPRPlacanja ON dbo.MPRGlava.id=dbo.MPRPlacanja.ID " & _
                  "left JOIN dbo.VrstePlacanja ON dbo.VrstePlacanja.ID = dbo.MPRPlacanja.IDPlacanja " & _
                  "WHERE dbo.MPRGlava.Datum BETWEEN '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' AND dbo.MPRGlava.MT = " & cboMT.SelectedValue & " " & _
                  "GROUP BY LoyalityCard.Kartica,LoyalityCard.NazivKorisnika,VrstePlacanja.Naziv " & _
                  "ORDER BY LoyalityCard.NazivKorisnika"

                Case 2

                    ' Filters on MPRGlava.Loyalty, which the inner join ties to
                    ' LoyalityCard.Kartica, so only that card's rows remain.
                    Upit = "Select LoyalityCard.Kartica,LoyalityCard.NazivKorisnika, VrstePlacanja.Naziv as NazivPlacanja,SUM(MPRPlacanja.Iznos) AS Iznos " & _
                 "FROM dbo.LoyalityCard  " & _
                  "INNER JOIN dbo.MPRGlava ON dbo.LoyalityCard.Kartica=dbo.MPRGlava.Loyalty " & _
                  "INNER JOIN dbo.MPRPlacanja ON dbo.MPRGlava.id=dbo.MPRPlacanja.ID " & _
                  "left JOIN dbo.VrstePlacanja ON dbo.VrstePlacanja.ID = dbo.MPRPlacanja.IDPlacanja " & _
                  "WHERE dbo.MPRGlava.Datum BETWEEN '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' AND dbo.MPRGlava.Loyalty= '" & Convert.ToString(cboKartica.SelectedValue).Replace("'", "''") & "' " & _
                  "GROUP BY LoyalityCard.Kartica,LoyalityCard.NazivKorisnika,VrstePlacanja.Naziv " & _
                  "ORDER BY LoyalityCard.NazivKorisnika"
                Case 3

                    Upit = "Select LoyalityCard.Kartica,LoyalityCard.NazivKorisnika, VrstePlacanja.Naziv as NazivPlacanja,SUM(MPRPlacanja.Iznos) AS Iznos " & _
                "FROM dbo.LoyalityCard  " & _
                  "INNER JOIN dbo.MPRGlava ON dbo.LoyalityCard.Kartica=dbo.MPRGlava.Loyalty " & _
                  "INNER JOIN dbo.MPRPlacanja ON dbo.MPRGlava.id=dbo.MPRPlacanja.ID " & _
                  "left JOIN dbo.VrstePlacanja ON dbo.VrstePlacanja.ID = dbo.MPRPlacanja.IDPlacanja " & _
                  "WHERE dbo.MPRGlava.Datum BETWEEN '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' AND dbo.MPRGlava.MT = " & cboMT.SelectedValue & " AND dbo.MPRGlava.Loyalty= '" & Convert.ToString(cboKartica.SelectedValue).Replace("'", "''") & "' " & _
                  "GROUP BY LoyalityCard.Kartica,LoyalityCard.NazivKorisnika,VrstePlacanja.Naziv " & _
                  "ORDER BY LoyalityCard.NazivKorisnika"


            End Select
            ' The two bits can only give 0 to 3, and each value has a Case, so Upit is always set
            ' before this call.
            dt = SelectResult(Upit, Nothing, True)

            ' The report, captions, header values and viewer are set up as in btnIspis, with this
            ' report's own caption parameters for the per-card and grand totals.
            Dim FRM As New rptPregledLoyalityVrstePlacanja

            FRM.SetDataSource(dt)

            frmCR.CrystalReportViewer1.ReportSource = FRM

            FRM.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            FRM.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            FRM.SetParameterValue("mUkupnoKorisnikKartice", ml_string(6628, "UKUPNO KORISNIK KARTICE:"))
            FRM.SetParameterValue("mSveukupno", ml_string(6363, "SVEUKUPNO:"))
            FRM.SetParameterValue("NaslovDokumenta", ml_string(6629, "PREGLED LOYALITY PROMETA PO VRSTAMA PLAĆANJA"))


            FRM.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            FRM.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            FRM.SetParameterValue("Tel", mTelefon)
            FRM.SetParameterValue("Fax", mFax)
            FRM.SetParameterValue("Ziro", mZiro)
            FRM.SetParameterValue("MB", mMB)
            FRM.SetParameterValue("OIB", mOIB)

            FRM.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            FRM.SetParameterValue("mFax", ml_string(23, "Fax:"))
            FRM.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            FRM.SetParameterValue("mMB", ml_string(3393, "MB:"))
            FRM.SetParameterValue("mOIB", ml_string(15, "OIB:"))


            FRM.SetParameterValue("MT", cboMT.Text)
            FRM.SetParameterValue("DatumOd", dtpDatumOd.Value)
            FRM.SetParameterValue("DatumDo", dtpDatumDo.Value)
            FRM.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()

            Call poruka_radim(True, "", "")

        Catch ex As System.Exception

            Call poruka_radim(True, "", "")

            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5119, "GREŠKA PRI PRIKAZU LOYALITY PROMETA PO VRSTAMA PLAĆANJA") & vbCrLf & vbCrLf & ex.Message, ml_string(5120, "LOYALITY PROMET"), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try


    End Sub

    ''' <summary>
    ''' Prints how much discount each card received in the period: total quantity, amount before
    ''' discount (IznosBP), amount after both line and header discounts (IznosSP), and their
    ''' difference (IznosP).
    ''' </summary>
    Private Sub btnIspisRealiziranihPopusta_Click(sender As System.Object, e As System.EventArgs) Handles btnIspisRealiziranihPopusta.Click
        Try

            Call poruka_radim(False, "", "")

            System.Windows.Forms.Application.DoEvents()

        Catch ex As System.Exception

        End Try
        Dim dt As DataTable = Nothing
        Try
            Dim vOdabir As Integer = 0
            Dim Upit As String = ""


            If cboMT.SelectedValue <> 0 Then vOdabir += 1

            If cboKartica.SelectedValue <> "SVI" Then vOdabir += 2

            lblOdabir.Text = vOdabir

            Select Case vOdabir
                Case 0

                    ' For one line of 2 × 10 with a 10 percent line discount and a 5 percent
                    ' header discount: IznosBP = 20, IznosSP = 20 × 0.9 × 0.95 = 17.1, IznosP =
                    ' 2.9. IznosP is the difference of the two sums, which equals the sum of the
                    ' per-line differences.
                    Upit = " SELECT " & _
                     "LoyalityCard.Kartica,LoyalityCard.NazivKorisnika," & _
                     "SUM(MPRStavke.Kolicina) AS Kolicina, SUM(MPRStavke.Kolicina*MPRStavke.MPC) AS IznosBP, " & _
                     "SUM(MprStavke.kolicina*MprStavke.mpc *(1-MprStavke.Popust/100) * (1-MprGlava.Popust/100)) as IznosSP, " & _
                     "SUM(MPRStavke.Kolicina*MPRStavke.MPC)-SUM(MprStavke.kolicina*MprStavke.mpc *(1-MprStavke.Popust/100) * (1-MprGlava.Popust/100)) AS IznosP " & _
                     "FROM dbo.LoyalityCard   " & _
                     "INNER JOIN dbo.MPRGlava ON dbo.LoyalityCard.Kartica=dbo.MPRGlava.Loyalty " & _
                     "INNER JOIN MPRStavke ON dbo.MPRGlava.ID = dbo.MPRStavke.ID " & _
                     "WHERE dbo.MPRGlava.Datum BETWEEN '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                     "GROUP BY LoyalityCard.Kartica,LoyalityCard.NazivKorisnika " & _
                     "ORDER BY LoyalityCard.NazivKorisnika"

                Case 1

                    Upit = " SELECT " & _
                      "LoyalityCard.Kartica,LoyalityCard.NazivKorisnika," & _
                      "SUM(MPRStavke.Kolicina) AS Kolicina, SUM(MPRStavke.Kolicina*MPRStavke.MPC) AS IznosBP, " & _
                      "SUM(MprStavke.kolicina*MprStavke.mpc *(1-MprStavke.Popust/100) * (1-MprGlava.Popust/100)) as IznosSP, " & _
                      "SUM(MPRStavke.Kolicina*MPRStavke.MPC)-SUM(MprStavke.kolicina*MprStavke.mpc *(1-MprStavke.Popust/100) * (1-MprGlava.Popust/100)) AS IznosP " & _
                      "FROM dbo.LoyalityCard   " & _
                      "INNER JOIN dbo.MPRGlava ON dbo.LoyalityCard.Kartica=dbo.MPRGlava.Loyalty " & _
                      "INNER JOIN MPRStavke ON dbo.MPRGlava.ID = dbo.MPRStavke.ID " & _
                      "WHERE dbo.MPRGlava.Datum BETWEEN '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' AND dbo.MPRGlava.MT = " & cboMT.SelectedValue & _
                     " GROUP BY LoyalityCard.Kartica,LoyalityCard.NazivKorisnika" & _
                     " ORDER BY LoyalityCard.NazivKorisnika"
                ' The card filter is on MPRGlava.Loyalty, which the inner join makes equal to
                ' LoyalityCard.Kartica.
                Case 2

                    Upit = " SELECT " & _
                  "LoyalityCard.Kartica,LoyalityCard.NazivKorisnika," & _
                  "SUM(MPRStavke.Kolicina) AS Kolicina, SUM(MPRStavke.Kolicina*MPRStavke.MPC) AS IznosBP, " & _
                  "SUM(MprStavke.kolicina*MprStavke.mpc *(1-MprStavke.Popust/100) * (1-MprGlava.Popust/100)) as IznosSP, " & _
                  "SUM(MPRStavke.Kolicina*MPRStavke.MPC)-SUM(MprStavke.kolicina*MprStavke.mpc *(1-MprStavke.Popust/100) * (1-MprGlava.Popust/100)) AS IznosP " & _
                  "FROM dbo.LoyalityCard   " & _
                  "INNER JOIN dbo.MPRGlava ON dbo.LoyalityCard.Kartica=dbo.MPRGlava.Loyalty " & _
                  "INNER JOIN MPRStavke ON dbo.MPRGlava.ID = dbo.MPRStavke.ID " & _
                  "WHERE dbo.MPRGlava.Datum BETWEEN '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' AND dbo.MPRGlava.Loyalty= '" & Convert.ToString(cboKartica.SelectedValue).Replace("'", "''") & "'" & _
                  " GROUP BY LoyalityCard.Kartica,LoyalityCard.NazivKorisnika" & _
                  " ORDER BY LoyalityCard.NazivKorisnika"

                Case 3

                    Upit = " SELECT " & _
                       "LoyalityCard.Kartica,LoyalityCard.NazivKorisnika," & _
                       "SUM(MPRStavke.Kolicina) AS Kolicina, SUM(MPRStavke.Kolicina*MPRStavke.MPC) AS IznosBP, " & _
                       "SUM(MprStavke.kolicina*MprStavke.mpc *(1-MprStavke.Popust/100) * (1-MprGlava.Popust/100)) as IznosSP, " & _
                       "SUM(MPRStavke.Kolicina*MPRStavke.MPC)-SUM(MprStavke.kolicina*MprStavke.mpc *(1-MprStavke.Popust/100) * (1-MprGlava.Popust/100)) AS IznosP " & _
                       "FROM dbo.LoyalityCard   " & _
                       "INNER JOIN dbo.MPRGlava ON dbo.LoyalityCard.Kartica=dbo.MPRGlava.Loyalty " & _
                       "INNER JOIN MPRStavke ON dbo.MPRGlava.ID = dbo.MPRStavke.ID " & _
                       "WHERE dbo.MPRGlava.Datum BETWEEN '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' AND dbo.MPRGlava.MT = " & cboMT.SelectedValue & " AND dbo.MPRGlava.Loyalty= '" & Convert.ToString(cboKartica.SelectedValue).Replace("'", "''") & "'" & _
                       " GROUP BY LoyalityCard.Kartica,LoyalityCard.NazivKorisnika" & _
                       " ORDER BY LoyalityCard.NazivKorisnika"


            End Select
            dt = SelectResult(Upit, Nothing, True)

            Dim FRM As New rptPregledPopustaLoyality

            FRM.SetDataSource(dt)

            frmCR.CrystalReportViewer1.ReportSource = FRM

            FRM.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            FRM.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            FRM.SetParameterValue("mKartica", ml_string(688, "Kartica"))
            ' In this report the caption parameter for the customer-name column is called
            ' nNazivKorisnika. The name has to match the report's own parameter, and it is
            ' separate from the NazivKorisnika header value set further down.
            FRM.SetParameterValue("nNazivKorisnika", ml_string(689, "Naziv korisnika"))
            FRM.SetParameterValue("mKolicina", ml_string(446, "Količina"))
            FRM.SetParameterValue("mIznosBezPopusta", ml_string(1979, "Iznos bez popusta"))
            FRM.SetParameterValue("mIznosSPopustom", ml_string(1978, "Iznos s popustom"))
            FRM.SetParameterValue("mIznosPopusta", ml_string(230, "Iznos popusta"))
            FRM.SetParameterValue("mUkupno", ml_string(1048, "UKUPNO:"))
            FRM.SetParameterValue("NaslovDokumenta", ml_string(6630, "PREGLED REALIZIRANIH POPUSTA PO LOYALITY KARTICAMA"))


            FRM.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            FRM.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            FRM.SetParameterValue("Tel", mTelefon)
            FRM.SetParameterValue("Fax", mFax)
            FRM.SetParameterValue("Ziro", mZiro)
            FRM.SetParameterValue("MB", mMB)
            FRM.SetParameterValue("OIB", mOIB)

            FRM.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            FRM.SetParameterValue("mFax", ml_string(23, "Fax:"))
            FRM.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            FRM.SetParameterValue("mMB", ml_string(3393, "MB:"))
            FRM.SetParameterValue("mOIB", ml_string(15, "OIB:"))

            ' MT and the dates are read in the same click as the query above, so the printed
            ' filter values match the rows.
            FRM.SetParameterValue("MT", cboMT.Text)
            FRM.SetParameterValue("DatumOd", dtpDatumOd.Value)
            FRM.SetParameterValue("DatumDo", dtpDatumDo.Value)
            FRM.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()

            Call poruka_radim(True, "", "")

        Catch ex As System.Exception

            Call poruka_radim(True, "", "")

            ' This box shows only ex.Message, without the leading ml_string text that the
            ' payment-type report adds.
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, ml_string(5120, "LOYALITY PROMET"), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

End Class
