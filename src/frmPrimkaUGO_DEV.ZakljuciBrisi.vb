' Loads, closes, deletes and reverses a goods receipt shown on this form, with PrimkeG as the
' header table and PrimkeS as its line table joined to Artikli. PrikaziStavke refills the line
' grid, works out the next line number, restores or clears the grid selection from nudGridIndex
' and resets the entry fields. Both button handlers run the same gates first: the document must be
' allowed on this database for "ULAZ" and the fiscal day must be open. They then check
' permissions, inventory, period locks and optionally negative stock before calling
' ZakljuciPrimku. After a successful operation they refresh the form through PrikaziPrimku and
' PrikaziStavke.
Imports DevExpress.XtraEditors

Partial Public Class frmPrimkaUGO_DEV
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Functions"

    ''' <summary>
    ''' Reloads the lines of the receipt whose header ID is in nudIDPrimke and leaves the form ready
    ''' for the next line entry. Callers set nudGridIndex beforehand to choose which row ends up
    ''' selected.
    ''' </summary>
    Private Sub PrikaziStavke()
        Dim sSQL As String
        ' The LEFT JOIN keeps lines whose article row is missing, with an empty name. Iznos is
        ' computed in SQL as NC times the stored Kolicina, which the grid shows as KolicinaJMJ.
        sSQL = "Select BrStavke,IDArtikla, Naziv as NazivArtikla,UnesenaKolicina as Kolicina,Kolicina as KolicinaJMJ,UnesenaCijena as NC,NC as NCJMJ,Rabat,UdioJMJ,NC*Kolicina as Iznos, PDVID, PDVStopa, PDVIznos, EAN as Sifra, nc_valuta as NCValuta from PrimkeS LEFT Join Artikli on PrimkeS.IDArtikla=Artikli.ID WHERE PrimkeS.IDGlave=" & nudIDPrimke.Value & " ORDER BY BrStavke"

        ' The grid's column set comes from this query, so the column names used below must match
        ' its aliases.
        dgvPrimkaUGO.DataSource = SelectResult(sSQL, Nothing, True)

        dgvPrimkaUGO.Columns("NCValuta").Visible = False

        ' The next line number follows the last row's BrStavke rather than the row count, so gaps
        ' from deleted lines are not reused. For example, rows numbered 1, 2 and 5 give 6.
        If dgvPrimkaUGO.RowCount > 0 Then
            nudRB.Value = dgvPrimkaUGO.Rows(dgvPrimkaUGO.RowCount - 1).Cells("BrStavke").Value + 1
        Else
            ' Only reached on an empty grid, where this always yields 1.
            nudRB.Value = dgvPrimkaUGO.RowCount + 1
        End If

        ' A value of -1 means no remembered row, so nothing is selected and the grid scrolls to
        ' the last line. The scroll is set only when there is more than one row.
        If nudGridIndex.Value = -1 Then
            dgvPrimkaUGO.CurrentCell = Nothing
            If dgvPrimkaUGO.RowCount > 1 Then
                dgvPrimkaUGO.FirstDisplayedScrollingRowIndex = dgvPrimkaUGO.RowCount - 1
            End If
        Else
            ' The stored index can point past the end after lines were removed. Selecting it then
            ' throws, and the Catch falls back to the -1 behaviour and stores -1.
            Try
                dgvPrimkaUGO.Rows(nudGridIndex.Value).Selected = True
                If dgvPrimkaUGO.RowCount > 1 Then
                    dgvPrimkaUGO.FirstDisplayedScrollingRowIndex = nudGridIndex.Value
                End If
            Catch ex As Exception
                nudGridIndex.Value = -1
                dgvPrimkaUGO.CurrentCell = Nothing
                If dgvPrimkaUGO.RowCount > 1 Then
                    dgvPrimkaUGO.FirstDisplayedScrollingRowIndex = dgvPrimkaUGO.RowCount - 1
                End If
            End Try
        End If

        'Ciscenje polja za novi unos
        txtEAN.Text = Nothing
        lblNazivArtikla.Text = Nothing
        nudKolicina.Value = 0
        ' The unit share resets to 1 and the tax ID to 1, unlike the other fields, which reset to
        ' 0, so the next line starts from those defaults.
        nudUdioJMJ.Value = 1
        nudRabat.Value = 0
        nudCijenaJMJ.Value = 0
        nudIznos.Value = 0
        nudKolicinaJMJ.Value = 0
        nudCijena.Value = 0
        nudPDVID.Value = 1
        nudPDVP.Value = 0
        nudPDV.Value = 0
        nudCijenaSPDV.Value = 0
        nudCijena_Valuta.Value = 0

        ' Called last so the totals are computed after the grid has been reloaded.
        ZbrojiStavke()
    End Sub

#End Region

#Region "Buttons"
    ''' <summary>
    ''' Closes the receipt. The checks run in a fixed order and any failure exits before anything is
    ''' written: database permission, user permission, non-empty grid, total match, open fiscal day,
    ''' header exists, inventory, and optional stock check.
    ''' </summary>
    Private Sub btnZakljuci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZakljuci.Click
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        If DozvolaOK(71, gUserID, True) = False Then Exit Sub
        If dgvPrimkaUGO.RowCount = 0 Then
            XtraMessageBox.Show(ml_string(3356, "DOKUMENT KOJI NE SADRŽI STAVKE NIJE MOGUĆE ZAKLJUČITI."), ml_string(5393, "PRIMKA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The entered net amount is compared with the line sum rounded to two decimals. For
        ' example, a sum of 123.456 becomes 123.46. A mismatch only asks for confirmation and does
        ' not block.
        If nudNettoIznosDokumenta.Value <> Math.Round(nudZbrojStavki.Value, 2) Then
            If XtraMessageBox.Show(ml_string(5414, "IZNOS DOKUMENTA SE NE SLAŽE SA ZBROJEM UNEŠENIH STAVKI!") & vbNewLine & vbNewLine & ml_string(5415, "ŽELITE LI ZAKLJUČITI DOKUMENT ?"), ml_string(5416, "PROVJERA UNOSA DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.No Then Exit Sub
        End If

        If ZBO_Z(cboMT.SelectedValue) = Nothing Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If
        'provjeri da li je postojeci ID u bazi
        Dim sSQL As String
        Dim dtDateTimeZBO, dtDateTimePrimke As DateTime
        Dim rsIDLrza As DataTable
        ' Re-reads the header so a receipt removed since it was displayed is reported instead of
        ' closed.
        sSQL = "select Datum from PrimkeG where ID=" & nudIDPrimke.Value
        rsIDLrza = SelectResult(sSQL, Nothing, True)
        If rsIDLrza.Rows.Count = 0 Then
            XtraMessageBox.Show(ml_string(5394, "ID PRIMKE ") & nudIDPrimke.Value & ml_string(3358, " NE POSTOJI U BAZI."), ml_string(5417, "UGO PRIMKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        dtDateTimeZBO = ZBO_Datum(cboMT.SelectedValue)


        Dim mFiskalniDaniUJednojBazi As Boolean
        ' The setting defaults to "1" when absent, so using the fiscal day date is the default
        ' behaviour.
        If GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1" Then mFiskalniDaniUJednojBazi = True Else mFiskalniDaniUJednojBazi = False


        ' The closing moment is a date joined with the current clock time. With the setting on it
        ' is the fiscal day date, for example "2024-03-01" becomes "2024-03-01 14:05:09".
        ' Otherwise the header's Datum is used. IIf evaluates both branches, and this is fine only
        ' because the header row was confirmed above.
        dtDateTimePrimke = IIf(mFiskalniDaniUJednojBazi = True, (dtDateTimeZBO & " " & Format(Date.Now, "HH:mm:ss")), (Format(rsIDLrza.Rows(0).Item("Datum"), "yyyy-MM-dd") & " " & Format(Date.Now, "HH:mm:ss")))
        ' The same computed moment is used here and in the stock check below, so both judge the
        ' document at the time it will be closed.
        mPostojiInventura = PostojiInventura(dtDateTimePrimke, cboMT.SelectedValue, "U")
        If mPostojiInventura = True Then
            XtraMessageBox.Show(ml_string(4167, "Datum zaključenja dokumenta ne može biti prije već zaključene inventure!"), ml_string(4168, "Provjera da li postoji zaključena inventura"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The negative-stock check runs only when this setting is "1". It is off by default.
        If GetSetting("Bratenex", "OM", "NedozvoljenOdlazakUminus", "0") = "1" Then 'ovo iznad je novo jer se mogu ici u minus na nekim bazama

            Dim dt2 As DataTable
            Dim Zaliha As Decimal
            Dim dtMinus As New DataTable("dt")
            Dim dR As DataRow
            Dim c1, c2, c3, c4 As DataColumn
            Dim i As Integer
            c1 = New DataColumn("EAN", GetType(String))
            c2 = New DataColumn("Naziv", GetType(String))
            c3 = New DataColumn("Zaliha", GetType(Decimal))
            c4 = New DataColumn("UnesenaKolicina", GetType(Decimal))
            dtMinus.Columns.Add(c1)
            dtMinus.Columns.Add(c2)
            dtMinus.Columns.Add(c3)
            dtMinus.Columns.Add(c4)
            ' Quantities are summed per article, so one article under several EANs is
            ' checked as one group.
            dt2 = SelectResult(" Select MIN(PrimkeS.EAN) as EAN, case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, SUM(PrimkeS.Kolicina) as Kolicina,PrimkeS.IDArtikla from PrimkeS inner join Artikli on Artikli.ID = PrimkeS.IDArtikla where PrimkeS.IDGlave = " & nudIDPrimke.Value & " group by Artikli.Naziv,PrimkeS.IDArtikla,Artikli.Sifra order by Artikli.Naziv", Nothing, True)
            ' The check uses the summed stored Kolicina, the grid's KolicinaJMJ, not the entered
            ' quantity. Articles with a positive total are never flagged.
            For i = 0 To dt2.Rows.Count - 1
                Zaliha = ZalihaArtikla(cboMT.SelectedValue, Format(dtDateTimePrimke, "yyyy-MM-dd HH:mm:ss"), dt2.Rows(i)("IDArtikla"))
                ' A negative total is rejected when stock is already below zero. For example,
                ' stock -1 with a quantity of -1 is flagged.
                If Zaliha < 0 And dt2.Rows(i)("Kolicina") < 0 Then
                    dR = dtMinus.NewRow()
                    dR("EAN") = dt2.Rows(i)("EAN")
                    dR("Naziv") = dt2.Rows(i)("Naziv")
                    dR("Zaliha") = Zaliha
                    dR("UnesenaKolicina") = dt2.Rows(i)("Kolicina")
                    dtMinus.Rows.Add(dR)
                Else
                    ' Otherwise a negative total is rejected if it would take stock below zero.
                    ' For example, stock 3 with -5 gives -2 and is flagged, while stock 10 with -5
                    ' gives 5 and passes.
                    If Zaliha + dt2.Rows(i)("Kolicina") < 0 And dt2.Rows(i)("Kolicina") < 0 Then
                        dR = dtMinus.NewRow()
                        dR("EAN") = dt2.Rows(i)("EAN")
                        dR("Naziv") = dt2.Rows(i)("Naziv")
                        dR("Zaliha") = Zaliha
                        dR("UnesenaKolicina") = dt2.Rows(i)("Kolicina")
                        dtMinus.Rows.Add(dR)
                    End If
                End If
            Next
            ' All offending articles are collected before reporting, so the user sees the whole
            ' list in one dialog and the document stays open.
            If dtMinus.Rows.Count > 0 Then
                XtraMessageBox.Show(ml_string(4551, "NE MOŽETE ZAKLJUČITI DOKUMENT ZBOG ARTIKALA KOJI BI NAKON ZAKLJUČENJA MOGLI BITI U MINUSU."), ml_string(4212, "ZAKLJUČENJE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                frmArtikliUMinusu.lblMT.Text = cboMT.Text
                ' The dialog shows the document's own date from dtpDatum, not the computed closing
                ' moment.
                frmArtikliUMinusu.lblDatumDok.Text = Format(dtpDatum.Value, "dd.MM.yyyy HH:mm:ss")
                frmArtikliUMinusu.lblBrojDok.Text = nudBroj.Value
                'Posebnu labelu za vrstu dokumenta 
                frmArtikliUMinusu.lblVrstaDok.Text = ml_string(5423, "UGOSTITELJSKA PRIMKA")
                frmArtikliUMinusu.dgv.DataSource = dtMinus
                frmArtikliUMinusu.ShowDialog()
                Exit Sub
            End If
        End If

        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3359, "ZAKLJUČENJE DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Each outcome below calls poruka_radim again with True, so the two calls are always
        ' paired around ZakljuciPrimku.
        poruka_radim(False, "", "")
        Application.DoEvents()

        ' The closing path passes False as the second argument, where the reversal path in
        ' btnBriši_Click passes True.
        If ZakljuciPrimku(nudIDPrimke.Value, False, False, False) = True Then

            poruka_radim(True, "", "")
            Application.DoEvents()

            ' Resetting to -1 makes PrikaziStavke clear the selection and scroll to the last line
            ' after the reload.
            nudGridIndex.Value = -1

            PrikaziPrimku()
            PrikaziStavke()
            btnNoviUnos.Enabled = True
            btnNoviUnos.Focus()
        Else
            poruka_radim(True, "", "")
            Application.DoEvents()
            nudGridIndex.Value = -1
            XtraMessageBox.Show(ml_string(3360, "GREŠKA PRI ZAKLJUČENJU DOKUMENTA !"), ml_string(3359, "ZAKLJUČENJE DOKUMENTA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        ' Runs after both success and failure, but only once the user has confirmed.
        txtEAN.Enabled = True
    End Sub

    ''' <summary>
    ''' One button with two modes chosen by its caption. When it reads the localized "Briši", the
    ''' receipt and its lines are deleted. Any other caption reverses the closed receipt through
    ''' ZakljuciPrimku. Both modes share the database and fiscal-day gates.
    ''' </summary>
    Private Sub btnBriši_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBriši.Click
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        If ZBO_Z(cboMT.SelectedValue) = Nothing Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If

        If btnBriši.Text = ml_string(296, "Briši") Then
            If DozvolaOK(70, gUserID, True) = False Then Exit Sub
            If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(4038, "BRISANJE DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Exit Sub
            Dim sqlCMD As New SqlClient.SqlCommand
            Try
                sqlCMD.Connection = myConnection
                ' Lines and header are deleted in one transaction, lines first, so no header is
                ' removed while its lines remain.
                Dim transakcija As SqlClient.SqlTransaction = myConnection.BeginTransaction()
                sqlCMD.Transaction = transakcija
                sqlCMD.CommandText = "Delete FROM PrimkeS WHERE IDGlave=" & nudIDPrimke.Value
                sqlCMD.ExecuteNonQuery()
                sqlCMD.CommandText = "Delete FROM PrimkeG WHERE ID=" & nudIDPrimke.Value
                sqlCMD.ExecuteNonQuery()
                ' The form refreshes only after the commit. If the refresh throws, the Catch still
                ' runs and reports an error.
                transakcija.Commit()
                PrikaziPrimku()
                PrikaziStavke()
                txtEAN.Enabled = True
                cboMT.Select()
                Poruka(ml_string(5396, "PRIMKA USPJEŠNO OBRISANA"))
            Catch ex As Exception
                ' After Commit or Rollback the transaction's Connection is Nothing, so this rolls
                ' back only a transaction that is still pending. If BeginTransaction itself
                ' failed, Transaction is Nothing and the rollback is skipped.
                If sqlCMD.Transaction IsNot Nothing AndAlso sqlCMD.Transaction.Connection IsNot Nothing Then sqlCMD.Transaction.Rollback()
                XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !"), ml_string(5397, "BRISANJE PRIMKE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else

            ' Reversal has its own permission, separate from the ones used for deleting and
            ' closing.
            If DozvolaOK(72, gUserID, True) = False Then Exit Sub

            If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If


            Dim dt, dt2 As DataTable
            dt = SelectResult("Select Zakljuceno, Storno, DatumZaklj from PrimkeG where ID=" & nudIDPrimke.Value, Nothing, True)
            ' Only the newest LockDatum for this location is used, because rows are sorted
            ' descending and row 0 is read. With no lock rows the check is skipped.
            dt2 = SelectResult("Select LockDatum from Lock where MT=" & CLng(cboMT.SelectedValue) & " order by LockDatum DESC", Nothing, True)
            If dt2.Rows.Count > 0 Then
                ' A lock dated on or after the receipt's closing date blocks reversal. For
                ' example, a lock on 31.03 blocks a receipt closed on 15.03.
                If dt2.Rows(0).Item("LockDatum") >= dt.Rows(0).Item("DatumZaklj") Then
                    XtraMessageBox.Show(ml_string(5407, "POSLOVNI PERIOD U KOJEM SE PRIMKA NALAZI JE ZAKLJUČAN") & vbNewLine & ml_string(5406, "PRIMKU JE NEMOGUĆE OTKLJUČATI"), ml_string(5403, "OTKLJUČAVANJE PRIMKE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If

            If GetSetting("Bratenex", "OM", "NedozvoljenOdlazakUminus", "0") = "1" Then 'ovo iznad je novo jer se mogu ici u minus na nekim bazama

                Dim dt3 As DataTable
                Dim Zaliha As Decimal
                Dim dtMinus As New DataTable("dt")
                Dim dR As DataRow
                Dim c1, c2, c3, c4 As DataColumn
                Dim i As Integer
                c1 = New DataColumn("EAN", GetType(String))
                c2 = New DataColumn("Naziv", GetType(String))
                c3 = New DataColumn("Zaliha", GetType(Decimal))
                c4 = New DataColumn("UnesenaKolicina", GetType(Decimal))
                dtMinus.Columns.Add(c1)
                dtMinus.Columns.Add(c2)
                dtMinus.Columns.Add(c3)
                dtMinus.Columns.Add(c4)
                dt3 = SelectResult(" Select MIN(PrimkeS.EAN) as EAN, case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, SUM(PrimkeS.Kolicina) as Kolicina,PrimkeS.IDArtikla from PrimkeS inner join Artikli on Artikli.ID = PrimkeS.IDArtikla where PrimkeS.IDGlave = " & nudIDPrimke.Value & " group by Artikli.Naziv,PrimkeS.IDArtikla,Artikli.Sifra order by Artikli.Naziv", Nothing, True)

                For i = 0 To dt3.Rows.Count - 1
                    ' Stock is taken at the current moment, since reversal removes the document's
                    ' quantities now.
                    Zaliha = ZalihaArtikla(cboMT.SelectedValue, Format(Date.Now, "yyyy-MM-dd HH:mm:ss"), dt3.Rows(i)("IDArtikla"))
                    ' Reversal subtracts the summed quantity whatever its sign. For example, stock
                    ' 4 with quantity 6 gives -2 and is flagged. Stock 0 with quantity -3 gives 3
                    ' and passes.
                    If Zaliha - dt3.Rows(i)("Kolicina") < 0 Then
                        dR = dtMinus.NewRow()
                        dR("EAN") = dt3.Rows(i)("EAN")
                        dR("Naziv") = dt3.Rows(i)("Naziv")
                        dR("Zaliha") = Zaliha
                        dR("UnesenaKolicina") = dt3.Rows(i)("Kolicina")
                        dtMinus.Rows.Add(dR)
                    End If
                Next
                If dtMinus.Rows.Count > 0 Then
                    XtraMessageBox.Show(ml_string(4551, "NE MOŽETE ZAKLJUČITI DOKUMENT ZBOG ARTIKALA KOJI BI NAKON ZAKLJUČENJA MOGLI BITI U MINUSU."), ml_string(4212, "ZAKLJUČENJE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    frmArtikliUMinusu.lblMT.Text = cboMT.Text
                    ' The dialog shows the current time here because the reversal happens now.
                    frmArtikliUMinusu.lblDatumDok.Text = Format(Date.Now, "dd.MM.yyyy HH:mm:ss")
                    frmArtikliUMinusu.lblBrojDok.Text = nudBroj.Value
                    'Posebnu labelu za vrstu dokumenta 
                    frmArtikliUMinusu.lblVrstaDok.Text = ml_string(5418, "STORNO UGOSTITELJSKE PRIMKE")
                    frmArtikliUMinusu.dgv.DataSource = dtMinus
                    frmArtikliUMinusu.ShowDialog()
                    Exit Sub
                End If
            End If

            If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3353, "STORNO DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Exit Sub

            poruka_radim(False, "", "")
            Application.DoEvents()

            ' The reversal path passes True as the second argument to the same routine used for
            ' closing.
            If ZakljuciPrimku(nudIDPrimke.Value, True, False, False) = True Then

                poruka_radim(True, "", "")
                Application.DoEvents()

                ' Only the header is refreshed after a reversal, and nudGridIndex is left
                ' unchanged.
                PrikaziPrimku()
            Else
                poruka_radim(True, "", "")
                Application.DoEvents()
                XtraMessageBox.Show(ml_string(3354, "GREŠKA PRI STORNIRANJU DOKUMENTA !"), ml_string(3353, "STORNO DOKUMENTA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            txtEAN.Enabled = True
        End If
        ' Reached after a delete attempt or a confirmed reversal attempt, but not after an early
        ' exit.
        btnNoviUnos.Enabled = True
    End Sub
#End Region

End Class
