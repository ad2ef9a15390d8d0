' Lists records marked for transfer to Lorraren, one category at a time in a single grid, dgv1.
' Postavi counts the rows in each source table that carry the pending LorrarenStatus value and
' shows or hides that category's button, and for most categories its checkbox as well. Each
' button's Click handler sets a key in lblStatus and hides or shows btnBrisanje and chkOznaciSve.
' It then adds or removes the Odabir checkbox column, opens the busy message through
' modSmartOffice.poruka_radim, and runs one query through modSmartOffice.SelectResult. Finally it
' binds the result to dgv1 and styles the columns by their SQL aliases. Every handler must bind
' before it styles columns, and must close the busy message on both the success path and the
' failure path.
Imports DevExpress.XtraEditors
Partial Public Class frmPristigliPodaciLorraren
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Decides which category buttons and checkboxes are visible. A category shows only while its
    ''' table has at least one row with LorrarenStatus = 0. Only the row count of each query is
    ''' used, so the selected column does not matter. Any exception is swallowed, and controls not
    ''' yet reached keep their previous state.
    ''' </summary>
    Private Sub Postavi()
        Try
            ' One DataTable variable is reused for every query below. Only Rows.Count is read from
            ' it, so each query's full ID list is fetched just to be counted.
            Dim dt As DataTable

            dt = modSmartOffice.SelectResult("Select ID from Adresar where LorrarenStatus = 0", Nothing, True)
            ' In most blocks the same count drives both the button and its checkbox, so the pair
            ' shows or hides together. A table with one pending row shows the pair, and a table
            ' with none hides it.
            If dt.Rows.Count > 0 Then
                btnAdresar.Visible = True
                chkPartneri.Visible = True
            Else
                btnAdresar.Visible = False
                chkPartneri.Visible = False
            End If

            dt = modSmartOffice.SelectResult("Select ID from Odjeli where LorrarenStatus = 0", Nothing, True)
            If dt.Rows.Count > 0 Then
                btnOdjeli.Visible = True
                chkOdjeli.Visible = True
            Else
                btnOdjeli.Visible = False
                chkOdjeli.Visible = False
            End If

            dt = modSmartOffice.SelectResult("Select MT from MT where LorrarenStatus = 0", Nothing, True)
            If dt.Rows.Count > 0 Then
                btnMT.Visible = True
                chkMT.Visible = True
            Else
                btnMT.Visible = False
                chkMT.Visible = False
            End If

            dt = modSmartOffice.SelectResult("Select MT from Brivovik where LorrarenStatus = 0", Nothing, True)
            If dt.Rows.Count > 0 Then
                btnBrivovik.Visible = True
                chkBrivovik.Visible = True
            Else
                btnBrivovik.Visible = False
                chkBrivovik.Visible = False
            End If

            dt = modSmartOffice.SelectResult("Select ID from Operateri where LorrarenStatus = 0", Nothing, True)
            If dt.Rows.Count > 0 Then
                btnOperateri.Visible = True
                chkOperateri.Visible = True
            Else
                btnOperateri.Visible = False
                chkOperateri.Visible = False
            End If

            dt = modSmartOffice.SelectResult("Select ID from Artikli where LorrarenStatus = 0", Nothing, True)
            If dt.Rows.Count > 0 Then
                btnArtikli.Visible = True
                chkArtikli.Checked = True
            Else
                btnArtikli.Visible = False
                chkArtikli.Checked = False
            End If

            dt = modSmartOffice.SelectResult("Select MT from CjenikPriprema where LorrarenStatus = 0", Nothing, True)
            If dt.Rows.Count > 0 Then
                btnCjenik.Visible = True
                chkCjenik.Visible = True
            Else
                btnCjenik.Visible = False
                chkCjenik.Visible = False
            End If

            dt = modSmartOffice.SelectResult("Select ID from VrstePlacanja where LorrarenStatus = 0", Nothing, True)
            If dt.Rows.Count > 0 Then
                btnVrstePlacanja.Visible = True
                chkVrstePlacanja.Checked = True
            Else
                btnVrstePlacanja.Visible = False
                chkVrstePlacanja.Checked = False
            End If

            ' Receipts are split by VrstaSkladista: 'T' drives btnTrgPrimke and 'U' drives
            ' btnUgoPrimke. Any other value shows neither button.
            dt = modSmartOffice.SelectResult("Select ID from PrimkeG where VrstaSkladista = 'T' and LorrarenStatus = 0", Nothing, True)
            If dt.Rows.Count > 0 Then
                btnTrgPrimke.Visible = True
            Else
                btnTrgPrimke.Visible = False
            End If

            dt = modSmartOffice.SelectResult("Select ID from PrimkeG where VrstaSkladista = 'U' and LorrarenStatus = 0", Nothing, True)
            If dt.Rows.Count > 0 Then
                btnUgoPrimke.Visible = True
            Else
                btnUgoPrimke.Visible = False
            End If

            ' MPRGlava and PovratG are counted here without the inner joins that their listing
            ' handlers use. The button can therefore show while the grid it opens comes out empty.
            dt = modSmartOffice.SelectResult("Select ID from MPRGlava where LorrarenStatus = 0", Nothing, True)
            If dt.Rows.Count > 0 Then
                btnPromet.Visible = True
            Else
                btnPromet.Visible = False
            End If

            ' This count has no VrstaSkladista filter, but btnPovrati_Click lists only 'T' and 'U'
            ' returns. A pending return with any other value shows the button and yet appears in
            ' neither half of the listing.
            dt = modSmartOffice.SelectResult("Select ID from PovratG where LorrarenStatus = 0", Nothing, True)
            If dt.Rows.Count > 0 Then
                btnPovrati.Visible = True
            Else
                btnPovrati.Visible = False
            End If


            dt = modSmartOffice.SelectResult("Select ID from InventuraG where VrstaInventure = 1 and Zakljuceno = 1 and Storno = 0 and LorrarenStatus = 0", Nothing, True)
            ' imaInventura keeps this result because dt is overwritten by the next queries. The
            ' later TMP_InventuraSBrivovik check needs this count again.
            Dim imaInventura As Boolean = dt.Rows.Count > 0
            ' This visibility is only provisional. The TMP_InventuraSBrivovik block near the end
            ' sets btnInventure again from both sources.
            If dt.Rows.Count > 0 Then
                btnInventure.Visible = True
            Else
                btnInventure.Visible = False
            End If
            dt = modSmartOffice.SelectResult("Select IDJMJ from JMJ where LorrarenStatus = 0", Nothing, True)
            If dt.Rows.Count > 0 Then
                btnJedMjere.Visible = True
                chkJMJ.Visible = True
            Else
                btnJedMjere.Visible = False
                chkJMJ.Visible = False
            End If

            dt = modSmartOffice.SelectResult("Select MT from Artikli_Akcija where LorrarenStatus = 0", Nothing, True)
            If dt.Rows.Count > 0 Then
                btnAkcije.Visible = True
                chkAkcije.Visible = True
            Else
                btnAkcije.Visible = False
                chkAkcije.Visible = False
            End If

            ' Napomena is split into three order buckets by substring match, not by exact code, so
            ' a note like '1000' also counts as 100. A note holding both '100' and '101' (for
            ' example '100/101') shows both of the first two buttons and not the third. A NULL
            ' Napomena counts as empty, so that order falls into the third bucket.
            dt = modSmartOffice.SelectResult("Select ID from NarucivanjeG where LorrarenStatus = 0 and Zakljuceno = 1 and CHARINDEX('100',Napomena) <> 0", Nothing, True)
            If dt.Rows.Count > 0 Then
                btnNarudzbe.Visible = True
            Else
                btnNarudzbe.Visible = False
            End If

            dt = modSmartOffice.SelectResult("Select ID from NarucivanjeG where LorrarenStatus = 0 and Zakljuceno = 1 and CHARINDEX('101',Napomena) <> 0", Nothing, True)
            If dt.Rows.Count > 0 Then
                btnNarudzbe101.Visible = True
            Else
                btnNarudzbe101.Visible = False
            End If

            dt = modSmartOffice.SelectResult("Select ID from NarucivanjeG where LorrarenStatus = 0 and Zakljuceno = 1 and CHARINDEX('100',ISNULL(Napomena,'')) = 0 and CHARINDEX('101',ISNULL(Napomena,'')) = 0", Nothing, True)
            If dt.Rows.Count > 0 Then
                btnNarudzbeOstalo.Visible = True
            Else
                btnNarudzbeOstalo.Visible = False
            End If


            ' Rows in this table count as pending at LorrarenStatus = 2, unlike the 0 used for the
            ' other tables.
            dt = modSmartOffice.SelectResult("Select ID from TMP_InventuraSBrivovik where LorrarenStatus = 2", Nothing, True)
            ' btnInventure ends up visible when either source has rows. For example, zero matching
            ' InventuraG rows but one TMP_InventuraSBrivovik row at status 2 still shows it, and
            ' it hides only when both counts are zero.
            If dt.Rows.Count > 0 OrElse imaInventura Then
                btnInventure.Visible = True
            Else
                btnInventure.Visible = False
            End If
            dt = Nothing

        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmPristigliPodaciLorraren_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleCreated

    End Sub
    Private Sub frmPristigliPodaciLorraren_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Shows one grid row per pending 'T' receipt, with its total in Iznos. Only the first five
    ''' columns are grouped, so a receipt with many lines still yields a single row.
    ''' </summary>
    Private Sub btnTrgPrimke_Click(sender As Object, e As System.EventArgs) Handles btnTrgPrimke.Click
        ' lblStatus holds a key naming the listing currently shown in dgv1.
        lblStatus.Text = "PrimkeTRG"
        ' btnBrisanje is hidden before the Try, so it stays hidden even when the query or the
        ' column styling below fails.
        btnBrisanje.Visible = False
        Try
            chkOznaciSve.Visible = False
            ' VB evaluates the For bound once, so Exit For right after Remove is required.
            ' Carrying on would index one column past the new end and throw.
            For i As Integer = 0 To dgv1.Columns.Count - 1
                If dgv1.Columns.Item(i).Name = "Odabir" Then
                    dgv1.Columns.Remove("Odabir")
                    Exit For
                End If
            Next

            ' Shows the busy message, and DoEvents lets it paint before the query blocks the UI
            ' thread. It is paired with the call passing True once the grid is filled.
            modSmartOffice.poruka_radim(False, "", "")
            ' Without DoEvents the busy message would not be painted until the blocking query
            ' returned.
            Application.DoEvents()
            Dim dt As DataTable
            ' Inner joins drop any receipt that has no PrimkeS lines or no matching Adresar or MT
            ' row. The grid can therefore be empty while Postavi still shows the button. Iznos
            ' sums Kolicina * MPC over the lines: 2 × 4.50 plus 1 × 10.00 gives 19.00.
            dt = modSmartOffice.SelectResult("select PrimkeG.ID, PrimkeG.Datum, MT.NazivMT as 'Mjesto troška', Adresar.NazivTvrtke as 'Partner', PrimkeG.BrojPrimke as 'Broj', SUM(PrimkeS.Kolicina * PrimkeS.MPC) as Iznos from PrimkeG " & _
            " inner join PrimkeS on PrimkeG.ID=PrimkeS.IDGlave " & _
            " inner join Adresar on PrimkeG.PartnerID=Adresar.ID " & _
            " inner join MT on primkeg.MT=MT.MT " & _
            " where PrimkeG.VrstaSkladista = 'T' and PrimkeG.LorrarenStatus = 0 " & _
            " group by PrimkeG.ID, PrimkeG.Datum, MT.NazivMT , Adresar.NazivTvrtke , PrimkeG.BrojPrimke " & _
            " order by PrimkeG.Datum ", Nothing, True)
            ' Columns exist only after binding, so widths and styles must be set after DataSource.
            ' Each name must match its SQL alias exactly; otherwise the lookup throws and the
            ' error box is shown.
            dgv1.DataSource = dt

            ' The six widths add up to 968 pixels (100+100+259+259+100+150). The other listings in
            ' this file also total 968, counting the Odabir column in Narudzbe, so the grid keeps
            ' the same overall width across listings.
            dgv1.Columns("ID").Width = 100
            dgv1.Columns("Datum").Width = 100
            dgv1.Columns("Mjesto troška").Width = 259
            dgv1.Columns("Partner").Width = 259
            dgv1.Columns("Broj").Width = 100
            dgv1.Columns("Iznos").Width = 150

            dgv1.Columns("ID").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv1.Columns("Datum").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv1.Columns("Mjesto troška").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgv1.Columns("Partner").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgv1.Columns("Broj").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgv1.Columns("Iznos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' N2 shows two decimals with group separators in the current culture. For example,
            ' 1234.5 displays as 1,234.50 under an English culture.
            dgv1.Columns("Iznos").DefaultCellStyle.Format = "N2"

            ' Binding can leave the first cell selected, and clearing it means no row starts
            ' highlighted.
            dgv1.ClearSelection()
            ' Scrolls to the last row, which is the latest by Datum. The guard keeps an empty grid
            ' from being given index -1.
            If dgv1.RowCount > 1 Then
                dgv1.FirstDisplayedScrollingRowIndex = dgv1.RowCount - 1
            End If
            dt = Nothing
            ' This closes the busy message opened before the query, and it is the success-path
            ' half of the pair.
            modSmartOffice.poruka_radim(True, "", "")
        Catch ex As Exception
            ' The busy message is closed before the error box appears, so it is not left on screen
            ' behind the modal dialog. Any exception in the Try ends here, including a failed
            ' column lookup.
            modSmartOffice.poruka_radim(True, "", "")
            XtraMessageBox.Show(MLString.ml_string(3303, "GREŠKA PRI PRIKAZU !"), MLString.ml_string(5486, "PRIMKE TRG"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Lists pending 'U' receipts in the same layout as btnTrgPrimke_Click, so both listings share
    ''' one set of column names and widths.
    ''' </summary>
    Private Sub btnUgoPrimke_Click(sender As Object, e As System.EventArgs) Handles btnUgoPrimke.Click
        lblStatus.Text = "PrimkeUGO"
        ' Hidden before the Try for the same reason as in the TRG handler: a failure below still
        ' leaves the button hidden.
        btnBrisanje.Visible = False
        Try
            chkOznaciSve.Visible = False
            ' This is the same Odabir removal as in btnTrgPrimke_Click, since the checkbox column
            ' belongs only to the Narudzbe listing.
            For i As Integer = 0 To dgv1.Columns.Count - 1
                If dgv1.Columns.Item(i).Name = "Odabir" Then
                    dgv1.Columns.Remove("Odabir")
                    Exit For
                End If
            Next

            modSmartOffice.poruka_radim(False, "", "")
            Application.DoEvents()
            Dim dt As DataTable
            ' This query matches the TRG one except that it filters on VrstaSkladista = 'U' and
            ' totals with NC instead of MPC.
            dt = modSmartOffice.SelectResult("select PrimkeG.ID, PrimkeG.Datum, MT.NazivMT as 'Mjesto troška', Adresar.NazivTvrtke as 'Partner', PrimkeG.BrojPrimke as 'Broj', SUM(PrimkeS.Kolicina * PrimkeS.NC) as Iznos from PrimkeG " & _
            " inner join PrimkeS on PrimkeG.ID=PrimkeS.IDGlave " & _
            " inner join Adresar on PrimkeG.PartnerID=Adresar.ID " & _
            " inner join MT on primkeg.MT=MT.MT " & _
            " where PrimkeG.VrstaSkladista = 'U' and PrimkeG.LorrarenStatus = 0 " & _
            " group by PrimkeG.ID, PrimkeG.Datum, MT.NazivMT , Adresar.NazivTvrtke , PrimkeG.BrojPrimke " & _
            " order by PrimkeG.Datum ", Nothing, True)

            ' Binding replaces the columns generated for the previous listing. The name lookups
            ' below then resolve against this query's aliases.
            dgv1.DataSource = dt


            dgv1.Columns("ID").Width = 100
            dgv1.Columns("Datum").Width = 100
            dgv1.Columns("Mjesto troška").Width = 259
            dgv1.Columns("Partner").Width = 259
            dgv1.Columns("Broj").Width = 100
            dgv1.Columns("Iznos").Width = 150

            dgv1.Columns("ID").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv1.Columns("Datum").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv1.Columns("Mjesto troška").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgv1.Columns("Partner").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgv1.Columns("Broj").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgv1.Columns("Iznos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv1.Columns("Iznos").DefaultCellStyle.Format = "N2"

            dgv1.ClearSelection()
            ' The last row holds the latest receipt date, because the query orders by
            ' PrimkeG.Datum.
            If dgv1.RowCount > 1 Then
                dgv1.FirstDisplayedScrollingRowIndex = dgv1.RowCount - 1
            End If
            dt = Nothing
            ' This closes the busy message on success, matching the call made before the query.
            modSmartOffice.poruka_radim(True, "", "")
        Catch ex As Exception
            modSmartOffice.poruka_radim(True, "", "")
            XtraMessageBox.Show(MLString.ml_string(3303, "GREŠKA PRI PRIKAZU !"), MLString.ml_string(5487, "PRIMKE UGO"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Lists pending retail turnover as one row per MT, till and calendar day, with the summed
    ''' payment amount in Ukupno.
    ''' </summary>
    Private Sub btnPromet_Click(sender As Object, e As System.EventArgs) Handles btnPromet.Click
        lblStatus.Text = "Promet"
        btnBrisanje.Visible = False
        ' Of the handlers in this file, only this one touches btnPotvrdi.
        btnPotvrdi.Visible = True
        Try
            chkOznaciSve.Visible = False
            For i As Integer = 0 To dgv1.Columns.Count - 1
                If dgv1.Columns.Item(i).Name = "Odabir" Then
                    dgv1.Columns.Remove("Odabir")
                    Exit For
                End If
            Next

            modSmartOffice.poruka_radim(False, "", "")
            Application.DoEvents()
            Dim dt As DataTable
            ' Totals payments per MT, Kasa and day, and sorts by MT, then till, then day.
            dt = modSmartOffice.SelectResult("select a.MT,a.NazivMT as 'Mjesto troška',a.Kasa as Blagajna, " & _
                                             " a.Datum as 'Fiskalni datum', SUM(a.Iznos) as 'Ukupno' from " & _
                                             " (Select MPRGlava.MT, MT.NazivMT, MPRGlava.Kasa, " & _
                                             " cast(CONVERT(varchar,MPRGlava.Datum,106)as DateTime)as Datum, " & _
                                             " MPRPlacanja.Iznos from MPRGlava " & _
                                             " inner join MPRPlacanja on MPRGlava.ID=MPRPlacanja.ID " & _
                                             " inner join MT on MPRGlava.MT=MT.MT " & _
                                             " where MPRGlava.LorrarenStatus = 0)a " & _
                                             " group by a.MT,a.NazivMT,a.Datum,a.Kasa " & _
                                             " order by a.MT,a.Kasa,a.Datum", Nothing, True)

            dgv1.DataSource = dt
            ' These widths add up to 968 pixels (50+500+68+200+150), the same total as the other
            ' listings.
            dgv1.Columns("MT").Width = 50
            dgv1.Columns("Mjesto troška").Width = 500
            dgv1.Columns("Blagajna").Width = 68
            dgv1.Columns("Fiskalni datum").Width = 200
            dgv1.Columns("Ukupno").Width = 150

            dgv1.Columns("MT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgv1.Columns("Mjesto troška").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgv1.Columns("Blagajna").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgv1.Columns("Fiskalni datum").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv1.Columns("Ukupno").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv1.Columns("Ukupno").DefaultCellStyle.Format = "N2"

            dgv1.ClearSelection()
            ' Because the order is MT, then till, then day, the last row is the final day of the
            ' last till at the highest MT. It is not necessarily the overall latest day.
            If dgv1.RowCount > 1 Then
                dgv1.FirstDisplayedScrollingRowIndex = dgv1.RowCount - 1
            End If
            dt = Nothing
            ' This closes the busy message on success.
            modSmartOffice.poruka_radim(True, "", "")
        Catch ex As Exception
            modSmartOffice.poruka_radim(True, "", "")
            XtraMessageBox.Show(MLString.ml_string(3303, "GREŠKA PRI PRIKAZU !"), MLString.ml_string(5488, "PROMET"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Lists pending returns from PovratG, one row per return with its total. Each return falls
    ''' into exactly one half of the UNION ALL, because its VrstaSkladista is either 'T' or 'U'.
    ''' </summary>
    Private Sub btnPovrati_Click(sender As Object, e As System.EventArgs) Handles btnPovrati.Click
        lblStatus.Text = "Povrat"
        btnBrisanje.Visible = False
        Try

            chkOznaciSve.Visible = False
            For i As Integer = 0 To dgv1.Columns.Count - 1
                If dgv1.Columns.Item(i).Name = "Odabir" Then
                    dgv1.Columns.Remove("Odabir")
                    Exit For
                End If
            Next

            modSmartOffice.poruka_radim(False, "", "")
            Application.DoEvents()
            Dim dt As DataTable
            ' Returns with VrstaSkladista 'T' and 'U' share one grid and differ only by the suffix
            ' on Mjesto troška. Both halves sum Kolicina * MPC. MT.MT is in each GROUP BY because
            ' it is selected. The final ORDER BY applies to the whole UNION ALL result.
            dt = modSmartOffice.SelectResult("select PovratG.ID, PovratG.Datum, MT.MT, MT.NazivMT + ' ( TRGOVAČKI POVRAT )' as 'Mjesto troška', Adresar.NazivTvrtke as 'Partner', PovratG.BrojPovrata as 'Broj', SUM(PovratS.Kolicina * PovratS.MPC) as Iznos from PovratG " & _
                                             " inner join PovratS on PovratG.ID=PovratS.IDGlave " & _
                                             " inner join Adresar on PovratG.PartnerID=Adresar.ID " & _
                                             " inner join MT on PovratG.MT=MT.MT " & _
                                             " where PovratG.VrstaSkladista = 'T' and PovratG.LorrarenStatus = 0 " & _
                                             " group by PovratG.ID, PovratG.Datum, MT.NazivMT , Adresar.NazivTvrtke , PovratG.BrojPovrata, MT.MT " & _
                                             " union all " & _
                                             " select PovratG.ID, PovratG.Datum, MT.MT, MT.NazivMT + ' ( UGO POVRAT )' as 'Mjesto troška', Adresar.NazivTvrtke as 'Partner', PovratG.BrojPovrata as 'Broj', SUM(PovratS.Kolicina * PovratS.MPC) as Iznos from PovratG " & _
                                             " inner join PovratS on PovratG.ID=PovratS.IDGlave " & _
                                             " inner join Adresar on PovratG.PartnerID=Adresar.ID " & _
                                             " inner join MT on PovratG.MT=MT.MT " & _
                                             " where PovratG.VrstaSkladista = 'U' and PovratG.LorrarenStatus = 0 " & _
                                             " group by PovratG.ID, PovratG.Datum, MT.NazivMT , Adresar.NazivTvrtke , PovratG.BrojPovrata, MT.MT " & _
                                             " order by PovratG.Datum ", Nothing, True)

            dgv1.DataSource = dt
            ' These widths also total 968 (100+100+50+304+164+100+150). Mjesto troška gets more
            ' room here and Partner less, compared with the receipt listings.
            dgv1.Columns("ID").Width = 100
            dgv1.Columns("Datum").Width = 100
            dgv1.Columns("MT").Width = 50
            dgv1.Columns("Mjesto troška").Width = 304
            dgv1.Columns("Partner").Width = 164
            dgv1.Columns("Broj").Width = 100
            dgv1.Columns("Iznos").Width = 150

            dgv1.Columns("ID").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv1.Columns("Datum").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' MT is shown as its own column here, next to the suffixed name in Mjesto troška.
            dgv1.Columns("MT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgv1.Columns("Mjesto troška").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgv1.Columns("Partner").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgv1.Columns("Broj").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgv1.Columns("Iznos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv1.Columns("Iznos").DefaultCellStyle.Format = "N2"

            dgv1.ClearSelection()
            If dgv1.RowCount > 1 Then
                ' Because the ORDER BY covers the whole union, the last row is the latest return
                ' of either kind.
                dgv1.FirstDisplayedScrollingRowIndex = dgv1.RowCount - 1
            End If
            dt = Nothing
            ' This closes the busy message on success.
            modSmartOffice.poruka_radim(True, "", "")
        Catch ex As Exception
            modSmartOffice.poruka_radim(True, "", "")
            XtraMessageBox.Show(MLString.ml_string(3303, "GREŠKA PRI PRIKAZU !"), MLString.ml_string(3348, "POVRAT"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Lists pending closed orders whose Napomena contains '100'. It is the only listing in this
    ''' file that adds the Odabir checkbox column.
    ''' </summary>
    Private Sub btnNarudzbe_Click(sender As Object, e As System.EventArgs) Handles btnNarudzbe.Click
        lblStatus.Text = "Narudzbe"
        ' Of the listings here, only Narudzbe shows btnBrisanje and chkOznaciSve. Every other
        ' handler hides both and removes Odabir.
        btnBrisanje.Visible = True
        Try
            ' Unbinding first drops the columns generated for the previous listing. The loop below
            ' then checks the remaining columns for Odabir.
            dgv1.DataSource = Nothing
            chkOznaciSve.Visible = True
            modSmartOffice.poruka_radim(False, "", "")
            Application.DoEvents()
            Dim dt As DataTable

            ' The first half lists orders with an empty LorrarenBroj and shows their own Broj. The
            ' second half lists orders that have a LorrarenBroj and shows it under the same Broj
            ' heading. A NULL LorrarenBroj fails both the '=' and the '<>' test, so that order
            ' appears in neither half even though Postavi counts it.
            dt = modSmartOffice.SelectResult(" select NarucivanjeG.ID, NarucivanjeG.Datum, MT.MT, MT.NazivMT + ' - ' + case when LEN(NarucivanjeG.Napomena)=0 then '???' else NarucivanjeG.Napomena end as 'Mjesto troška', NarucivanjeG.Broj from NarucivanjeG " & _
                " inner join MT on NarucivanjeG.MT = MT.MT " & _
                " where NarucivanjeG.LorrarenStatus = 0 and NarucivanjeG.Zakljuceno = 1  and NarucivanjeG.LorrarenBroj = '' " & _
                " and CHARINDEX('100',NarucivanjeG.Napomena) <> 0" & _
                " union all " & _
                " select NarucivanjeG.ID, NarucivanjeG.Datum, MT.MT, MT.NazivMT + ' - ' + case when LEN(NarucivanjeG.Napomena)=0 then '???' else NarucivanjeG.Napomena end as 'Mjesto troška', NarucivanjeG.LorrarenBroj as Broj from NarucivanjeG " & _
                " inner join MT on NarucivanjeG.MT = MT.MT " & _
                " where NarucivanjeG.LorrarenStatus = 0 and NarucivanjeG.Zakljuceno = 1 " & _
                " and NarucivanjeG.LorrarenBroj <> '' and CHARINDEX('100',NarucivanjeG.Napomena) <> 0 ORDER BY NarucivanjeG.Datum,MT.MT", Nothing, True)

            ' Becomes True when Odabir is already present, so the checkbox column is added only
            ' once however often this listing is opened.
            Dim nemaCheckBoxova As Boolean = False
            For i As Integer = 0 To dgv1.Columns.Count - 1
                If dgv1.Columns.Item(i).Name = "Odabir" Then
                    nemaCheckBoxova = True
                    Exit For
                End If
            Next

            ' Odabir is added while the grid is unbound. Its values are unbound cells, so any
            ' ticks live in the grid and not in dt.
            If nemaCheckBoxova = False Then
                Dim column7 As New DataGridViewCheckBoxColumn
                column7.Name = "Odabir"
                column7.HeaderText = "..."
                column7.Width = 30
                dgv1.Columns.Add(column7)
                dgv1.Columns("Odabir").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                ' Odabir is also made not sortable, which matches the bound columns below.
                dgv1.Columns("Odabir").SortMode = DataGridViewColumnSortMode.NotSortable

            End If

            ' Binding after the check means the loop saw only the columns left over from before,
            ' never this query's own.
            dgv1.DataSource = dt
            ' Data widths total 938 (100+100+100+538+100). Together with the 30-pixel Odabir
            ' column that gives 968, like the other listings.
            dgv1.Columns("ID").Width = 100
            dgv1.Columns("Datum").Width = 100
            dgv1.Columns("MT").Width = 100
            dgv1.Columns("Mjesto troška").Width = 538
            dgv1.Columns("Broj").Width = 100
            dgv1.Columns("ID").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv1.Columns("Datum").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv1.Columns("MT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgv1.Columns("Mjesto troška").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgv1.Columns("Broj").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' Sorting is turned off on every column, so rows keep the query's Datum, MT order.
            dgv1.Columns("ID").SortMode = DataGridViewColumnSortMode.NotSortable
            dgv1.Columns("Datum").SortMode = DataGridViewColumnSortMode.NotSortable
            dgv1.Columns("MT").SortMode = DataGridViewColumnSortMode.NotSortable
            dgv1.Columns("Mjesto troška").SortMode = DataGridViewColumnSortMode.NotSortable
            dgv1.Columns("Broj").SortMode = DataGridViewColumnSortMode.NotSortable

            dgv1.ClearSelection()
            ' The last row is the latest order by Datum, and within a single day the one with the
            ' highest MT.
            If dgv1.RowCount > 1 Then
                dgv1.FirstDisplayedScrollingRowIndex = dgv1.RowCount - 1
            End If
            dt = Nothing
            ' This closes the busy message on success.
            modSmartOffice.poruka_radim(True, "", "")

        Catch ex As Exception
            ' This closes the busy message before the error box, as in the other handlers.
            modSmartOffice.poruka_radim(True, "", "")
            XtraMessageBox.Show(MLString.ml_string(3303, "GREŠKA PRI PRIKAZU !"), MLString.ml_string(5489, "NARUDŽBE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Lists pending price actions, one row per distinct combination of MT, article name, article
    ''' ID, MPC1 and action name.
    ''' </summary>
    Private Sub btnAkcije_Click(sender As Object, e As System.EventArgs) Handles btnAkcije.Click
        lblStatus.Text = "Akcije"
        btnBrisanje.Visible = False
        Try

            chkOznaciSve.Visible = False
            For i As Integer = 0 To dgv1.Columns.Count - 1
                If dgv1.Columns.Item(i).Name = "Odabir" Then
                    dgv1.Columns.Remove("Odabir")
                    Exit For
                End If
            Next

            modSmartOffice.poruka_radim(False, "", "")
            Application.DoEvents()
            Dim dt As DataTable
            ' DISTINCT collapses action rows that are identical in all five selected columns.
            ' IDArtikla is hidden in the grid but stays in the bound DataTable.
            dt = modSmartOffice.SelectResult("Select distinct Artikli_Akcija.MT as 'Mjesto troška', Artikli.Naziv as 'Naziv artikla', Artikli_Akcija.IDArtikla, Artikli_Akcija.MPC1, Artikli_Akcija.Naziv as 'Naziv akcije' from Artikli_Akcija " & _
                                             "inner join Artikli on Artikli.ID=Artikli_Akcija.IDArtikla " & _
                                             "where Artikli_Akcija.LorrarenStatus = 0 " & _
                                             "order by Artikli_Akcija.MT, Artikli.Naziv", Nothing, True)

            dgv1.DataSource = dt
            ' The visible widths total 968 (100+500+168+200), because IDArtikla is hidden and
            ' takes no space.
            dgv1.Columns("Mjesto troška").Width = 100
            dgv1.Columns("Naziv artikla").Width = 500
            ' MPC1 gets no Format, unlike the N2 amount columns elsewhere, so it shows in the
            ' grid's default number format.
            dgv1.Columns("MPC1").Width = 168
            dgv1.Columns("Naziv akcije").Width = 200

            dgv1.Columns("Mjesto troška").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv1.Columns("Naziv artikla").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgv1.Columns("MPC1").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv1.Columns("Naziv akcije").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgv1.Columns("IDArtikla").Visible = False
            dgv1.ClearSelection()
            ' The sort here is by MT and then article name, so the last row is the alphabetically
            ' last article at the highest MT. It is not the latest row by date.
            If dgv1.RowCount > 1 Then
                dgv1.FirstDisplayedScrollingRowIndex = dgv1.RowCount - 1
            End If
            dt = Nothing
            ' This closes the busy message on success.
            modSmartOffice.poruka_radim(True, "", "")
        Catch ex As Exception
            modSmartOffice.poruka_radim(True, "", "")
            XtraMessageBox.Show(MLString.ml_string(3303, "GREŠKA PRI PRIKAZU !"), MLString.ml_string(5450, "PROMJENE PODATAKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
