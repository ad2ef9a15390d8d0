''' <summary>
''' Copies the price rows of one source Kasa onto one or more Brivovik rows of a chosen MT, reading
''' from Cjenik or CjenikPriprema and writing into Cjenik or CjenikPriprema. The source pickers
''' cboMTSa and cboKasaSa feed Postavi, which fills dgvCjenik. cboMTNa fills dgvBrivovik with target
''' rows, and leaves out the source Kasa when both MT values match. Articles and targets are ticked
''' in the Odabir and OdabirKasa cells, either by clicking or with the two select-all boxes.
''' btnKopiraj_Click checks the database role and the ticks, asks for confirmation, then deletes and
''' re-inserts rows for every ticked target/article pair inside one SqlTransaction on the shared
''' myConnection. The target query reads cboKasaSa, so cboKasaSa has to be loaded before the cboMTNa
''' handlers run; Load keeps that order.
''' </summary>
Public Class frmKopiranjeCjenikaUgo

    Private Sub cboMTSa_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMTSa.GotFocus

    End Sub

    Private Sub cboMTSa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMTSa.KeyDown
        ' Enter is turned into a Tab keystroke, so pressing Enter moves focus to the next control.
        ' Every KeyDown handler in this form does the same for its own control.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)

    End Sub

    Private Sub cboMTSa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMTSa.LostFocus


    End Sub

    ''' <summary>
    ''' Reloads the source registers for the new location, clears the "all registers" tick and
    ''' reloads the price grid. A failed register query empties the register list, and Postavi then
    ''' clears the price grid.
    ''' </summary>
    Private Sub cboMTSa_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMTSa.SelectedIndexChanged

        Try
            cboKasaSa.DataSource = SelectResult("Select BrBrivovik,NazivBrivovik from Brivovik where MT=" & cboMTSa.SelectedValue & " order by BrBrivovik", Nothing, True)
            cboKasaSa.DisplayMember = "NazivBrivovik"
            cboKasaSa.ValueMember = "BrBrivovik"
            ' Unticking the select-all box fires chkOznaciSveBrivovik_CheckedChanged, which clears
            ' OdabirKasa on every dgvBrivovik row if the box was ticked. The target grid itself is
            ' not reloaded when the source MT changes.
            chkOznaciSveBrivovik.Checked = False
        Catch ex As Exception
            cboKasaSa.DataSource = Nothing

        End Try

        Postavi()
    End Sub


    Private Sub cboKasaSa_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKasaSa.GotFocus
    End Sub

    Private Sub cboKasaSa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboKasaSa.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub cboKasaSa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKasaSa.LostFocus


    End Sub

    Private Sub cboKasaSa_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKasaSa.SelectedIndexChanged


    End Sub


    Private Sub cboMTNa_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMTNa.GotFocus

    End Sub

    Private Sub cboMTNa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMTNa.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub cboMTNa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMTNa.LostFocus


    End Sub

    Private Sub cboMTNa_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMTNa.SelectedIndexChanged
        Try
            ' SelectedValue is compared as Object with late binding. When target and source MT
            ' match, the query adds BrBrivovik <> the source Kasa, so the source cannot be ticked
            ' as its own target. Example: with both MT values 5 and source Kasa 2, every Kasa of
            ' MT 5 except 2 is listed.
            If cboMTNa.SelectedValue = cboMTSa.SelectedValue Then
                dgvBrivovik.DataSource = SelectResult("Select BrBrivovik, NazivBrivovik from Brivovik where MT=" & cboMTNa.SelectedValue & " and BrBrivovik <> " & cboKasaSa.SelectedValue & " order by BrBrivovik", Nothing, True)
                ' ClearSelection drops the highlight the grid gives a row after binding, so no
                ' target row starts out selected for dgvBrivovik_Click.
                dgvBrivovik.ClearSelection()
            Else
                dgvBrivovik.DataSource = SelectResult("Select BrBrivovik, NazivBrivovik from Brivovik where MT=" & cboMTNa.SelectedValue & " order by BrBrivovik", Nothing, True)
                dgvBrivovik.ClearSelection()
            End If

            ' Resetting the select-all box after rebinding keeps it from staying ticked over a
            ' newly bound list. If it was ticked, its handler also clears OdabirKasa on the new
            ' rows.
            chkOznaciSveBrivovik.Checked = False
        Catch ex As Exception
            ' This handler empties the target grid when the query code throws. The Catch blocks of
            ' cboMTNa_SelectedValueChanged and cboMTNa_SelectionChangeCommitted are empty, so
            ' those two keep the old rows instead.
            dgvBrivovik.DataSource = Nothing

        End Try

    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs the copy. The role check, the tick checks and a Yes/No confirmation come first, and
    ''' each can end the method before the form is disabled. The work is then chosen by three
    ''' switches: rbCjenikAktivni (the same switch Postavi used to load the grid), rbKopirajUCjenik
    ''' or rbKopirajUCjenikPriprema for the target table, and chkZamjenaCjenika for replace or
    ''' merge. All eight branches share one SqlCommand and one transaction, so a failure anywhere
    ''' before Commit undoes the writes to every target.
    ''' </summary>
    Private Sub btnKopiraj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKopiraj.Click
        Dim i As Integer
        ' Copying is allowed only when OvaBaza.IsGlavna is True. Otherwise a message is shown and
        ' the method returns without touching the database or the form state.
        If OvaBaza.IsGlavna = False Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        ' The check only runs when the grid has rows. An empty article grid skips it, and the copy
        ' then commits a transaction with no inserts and still reports success. An empty register
        ' grid stops the copy.
        If dgvCjenik.RowCount > 0 Then
            Dim CounterCjenik As Integer = 0
            ' The loop stops at the first ticked Odabir cell, so CounterCjenik is only ever 0 or 1
            ' and works as a found flag. A cell that was never ticked does not equal True and is
            ' not counted.
            For i = 0 To dgvCjenik.RowCount - 1
                If dgvCjenik.Rows(i).Cells("Odabir").Value = True Then
                    CounterCjenik = CounterCjenik + 1
                    Exit For
                End If
            Next
            If CounterCjenik = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4425, "Odaberite artikle za kopiranje"), MLString.ml_string(1355, "Kopiranje cjenika"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Exit Sub
            End If
        End If
        ' The target check, unlike the article check, also stops on an empty dgvBrivovik. That
        ' happens when the target query failed, or when the chosen MT has no Kasa besides the
        ' excluded source.
        If dgvBrivovik.RowCount > 0 Then
            Dim CounterBrivovik As Integer = 0
            For i = 0 To dgvBrivovik.RowCount - 1
                If dgvBrivovik.Rows(i).Cells("OdabirKasa").Value = True Then
                    CounterBrivovik = CounterBrivovik + 1
                    Exit For
                End If
            Next
            If CounterBrivovik = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3626, "Odaberite brivovik na koje želite kopirati"), MLString.ml_string(1355, "Kopiranje cjenika"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Exit Sub
            End If
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3626, "Odaberite brivovik na koje želite kopirati"), MLString.ml_string(1355, "Kopiranje cjenika"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If

        ' Every confirmation uses MessageBoxDefaultButton.Button2, so the default answer is No. If
        ' neither target radio button is checked, no prompt is shown and none of the branches
        ' below writes anything.
        If rbKopirajUCjenik.Checked Then
            If chkZamjenaCjenika.Checked Then
                ' The replace warning matches the replace branches below, which delete every row
                ' of the target MT and Kasa and not only the ticked articles.
                Dim Odgovor As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4426, "OPREZ - ZAMJENA CJENIKA !") + vbCrLf + vbCrLf + MLString.ml_string(3653, "Ova procedura zamjeniti će postojeći cjenik novim.") + vbCrLf + MLString.ml_string(3654, "Trenutno aktivne cijene više neće postojati!") + vbCrLf + vbCrLf + MLString.ml_string(3655, " Jeste li sigurni da želite nastaviti ?"), MLString.ml_string(1355, "Kopiranje cjenika"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If Odgovor = DialogResult.No Then
                    Exit Sub
                End If
            Else
                Dim Odgovor As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3657, "Ova procedura nadopuniti će postojeći cjenik novim.") + vbCrLf + MLString.ml_string(3658, "Cijene za artikle koji se ne nalaze u novom cjeniku ostaju nepromjenjene!") + vbCrLf + vbCrLf + MLString.ml_string(3655, " Jeste li sigurni da želite nastaviti ?"), MLString.ml_string(1355, "Kopiranje cjenika"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If Odgovor = DialogResult.No Then Exit Sub
            End If
        ElseIf rbKopirajUCjenikPriprema.Checked Then
            If chkZamjenaCjenika.Checked Then
                Dim Odgovor As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4427, "OPREZ - ZAMJENA CJENIKA U PRIPREMI !") + vbCrLf + vbCrLf +
                MLString.ml_string(4428, "Ova procedura zamjeniti će postojeći cjenik u pripremi novim.") + vbCrLf +
                MLString.ml_string(4429, "Trenutno aktivne cijene u cijeniku priprema više neće postojati!") + vbCrLf + vbCrLf +
                MLString.ml_string(3655, " Jeste li sigurni da želite nastaviti ?"), MLString.ml_string(4430, "Kopiranje cjenika u pripremi"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If Odgovor = DialogResult.No Then Exit Sub
            Else
                Dim Odgovor As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4431, "Ova procedura nadopuniti će postojeći cjenik u pripremi novim.") + vbCrLf + MLString.ml_string(4432, "Cijene za artikle koji se ne nalaze u novom cjeniku priprema ostaju nepromjenjene!") + vbCrLf + vbCrLf + MLString.ml_string(3655, " Jeste li sigurni da želite nastaviti ?"), MLString.ml_string(4430, "Kopiranje cjenika u pripremi"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If Odgovor = DialogResult.No Then Exit Sub

            End If
        End If

        ' One command object serves every statement of the copy. The @Korisnik parameter is added
        ' once and stays in Parameters while CommandText changes, so every INSERT can use it. If
        ' My.User.Name is Nothing, an empty string is stored instead.
        Dim myCommand As New SqlClient.SqlCommand("", myConnection)
        myCommand.Parameters.AddWithValue("@Korisnik", If(My.User.Name, ""))
        Dim myTrans As SqlClient.SqlTransaction = Nothing
        Dim Upit As String
        ' The form is disabled for the whole copy. Each Catch handles its error instead of
        ' rethrowing, so control always reaches the re-enabling lines at the end of the method.
        Me.Enabled = False
        prog.Visible = True
        lblPricekajte.Visible = True
        lblProgArtikli.Visible = True
        prog.Value = 0
        ' With rbCjenikAktivni checked, dgvCjenik was loaded from Cjenik and its DatumOd column is
        ' a constant from Postavi's query. Otherwise it came from CjenikPriprema. The ElseIf
        ' further down is therefore simply the Else case.
        If rbCjenikAktivni.Checked Then
            If rbKopirajUCjenik.Checked Then
                If chkZamjenaCjenika.Checked Then
                    ' Active source, replace into Cjenik. For each ticked target, every Cjenik row
                    ' of that MT and Kasa is deleted first, then each ticked article is inserted.
                    ' After commit the target holds exactly the ticked articles. Everything up to
                    ' Commit runs in one transaction.
                    Try
                        myTrans = myConnection.BeginTransaction
                        myCommand.Transaction = myTrans
                        ' Targets form the outer loop and articles the inner one, so the progress
                        ' bar restarts from zero for each target.
                        For j As Integer = 0 To dgvBrivovik.RowCount - 1 'prolazak kroz sve brivovik
                            If dgvBrivovik.Rows(j).Cells("OdabirKasa").Value = True Then
                                ' The MT always comes from cboMTNa and the Kasa from the current
                                ' target row. Both are concatenated as text into the statement.
                                Upit = "DELETE FROM Cjenik WHERE MT = " & cboMTNa.SelectedValue & " AND Kasa = " & (dgvBrivovik.Rows(j).Cells("BrBrivovik").Value)
                                myCommand.CommandText = Upit
                                myCommand.ExecuteNonQuery()
                                For i = 0 To dgvCjenik.RowCount - 1
                                    If dgvCjenik.Rows(i).Cells("Odabir").Value = True Then 'cijena se tada kopira
                                        lblProgArtikli.Text = "Kasa: " & dgvBrivovik.Rows(j).Cells("BrBrivovik").Value & " Artikl: " & dgvCjenik.Rows(i).Cells("IDArtikla").Value & " - " & dgvCjenik.Rows(i).Cells("Naziv").Value
                                        ' DoEvents lets the label and progress bar repaint while
                                        ' the UI thread is busy in this loop. The form is
                                        ' disabled, so user input is not acted on meanwhile.
                                        Application.DoEvents()
                                        ' 100 / RowCount is a Double and the result is stored in
                                        ' the Integer Value. With 4 rows, i = 3 gives 75; with 3
                                        ' rows, i = 2 gives 66.67, stored as 67. The highest value
                                        ' reached is 100 × (RowCount − 1) / RowCount.
                                        prog.Value = i * (100 / dgvCjenik.RowCount)
                                        ' Each inserted article waits 20 ms. For example, 50
                                        ' ticked articles on 3 targets add at least 3 seconds (150
                                        ' × 20 ms) to the copy.
                                        Threading.Thread.Sleep(20)
                                        ' Each numeric cell is added to 0 so it becomes a number,
                                        ' is converted to text in the current culture, and then
                                        ' has commas replaced by points so it reads as a decimal
                                        ' in the SQL text. Under a culture that writes 12,5 the
                                        ' literal becomes 12.5. Both timestamps are the local time
                                        ' to the second, and both user columns take @Korisnik.
                                        ' OtvorenaCijena becomes 1 only when the cell equals True.
                                        Upit = "INSERT INTO Cjenik (MT, Kasa, IDArtikla, MPC1, MPC2, MPC3, MPC4, MPC5, NC, Rabat, UserKreiranja, DatumKreiranja, UserAktiviranja, DatumAktiviranja, OtvorenaCijena) VALUES (" & cboMTNa.SelectedValue & "," & dgvBrivovik.Rows(j).Cells("BrBrivovik").Value & "," & dgvCjenik.Rows(i).Cells("IDArtikla").Value & "," & Replace((0 + (dgvCjenik.Rows(i).Cells("MPC1").Value)), ",", ".") & "," & Replace((0 + dgvCjenik.Rows(i).Cells("MPC2").Value), ",", ".") & "," & Replace((0 + dgvCjenik.Rows(i).Cells("MPC3").Value), ",", ".") & "," & Replace((0 + dgvCjenik.Rows(i).Cells("MPC4").Value), ",", ".") & "," & Replace((0 + dgvCjenik.Rows(i).Cells("MPC5").Value), ",", ".") & "," & Replace((0 + dgvCjenik.Rows(i).Cells("NC").Value), ",", ".") & "," & Replace((0 + dgvCjenik.Rows(i).Cells("Rabat").Value), ",", ".") & ",@Korisnik,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "',@Korisnik,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & IIf(dgvCjenik.Rows(i).Cells("OtvorenaCijena").Value = True, 1, 0) & ")"
                                        myCommand.CommandText = Upit
                                        myCommand.ExecuteNonQuery()

                                    End If
                                Next
                            End If
                        Next
                        ' Commit comes before Postavi, the Orderman update and the success
                        ' message, so those steps are outside the transaction.
                        myTrans.Commit()
                        Postavi()
                        ' When the Orderman setting read through GetSetting is "1", PotrebanInit
                        ' is set to 1 on every Orderman row, since the UPDATE has no WHERE clause.
                        ' With the default "0" this step is skipped.
                        If GetSetting("Bratenex", "OM", "Orderman", "0") = "1" Then
                            Upit = "UPDATE Orderman SET PotrebanInit=1"
                            myCommand.CommandText = Upit
                            myCommand.ExecuteNonQuery()
                        End If
                        Call Poruka(MLString.ml_string(3632, "KOPIRANJE USPJEŠNO !"))
                    Catch ex As Exception
                        lblPricekajte.Visible = False
                        lblProgArtikli.Visible = False
                        prog.Visible = False
                        ' A committed or rolled-back SqlTransaction reports Connection as Nothing.
                        ' This guard therefore skips Rollback when the error comes from a step
                        ' after Commit, and in that case the copied rows stay saved even though
                        ' the error box is shown.
                        If myTrans.Connection IsNot Nothing Then myTrans.Rollback()
                        DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4433, "Greška kod kopiranja cjenika.") + vbCrLf + ex.Message, MLString.ml_string(1355, "Kopiranje cjenika"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                Else
                    ' Active source, merge into Cjenik. Only ticked articles are touched: for each
                    ' ticked target and article, the single row with that MT, Kasa and IDArtikla
                    ' is deleted and then re-inserted. Existing prices are overwritten, missing
                    ' ones are added, and all other articles of the target stay as they were.
                    Try
                        myTrans = myConnection.BeginTransaction
                        myCommand.Transaction = myTrans
                        For j As Integer = 0 To dgvBrivovik.RowCount - 1 'prolazak kroz sve brivovik
                            If dgvBrivovik.Rows(j).Cells("OdabirKasa").Value = True Then
                                For i = 0 To dgvCjenik.RowCount - 1
                                    If dgvCjenik.Rows(i).Cells("Odabir").Value = True Then 'cijena se tada kopira
                                        ' Deleting right before the INSERT means a duplicate row
                                        ' for the same MT, Kasa and IDArtikla is not created. This
                                        ' holds even when the grid lists the same article twice,
                                        ' because the second pass deletes the first pass's row.
                                        Upit = "DELETE FROM Cjenik WHERE MT = " & cboMTNa.SelectedValue & " AND Kasa = " & (dgvBrivovik.Rows(j).Cells("BrBrivovik").Value) & " AND IDArtikla = " & (dgvCjenik.Rows(i).Cells("IDArtikla").Value)
                                        myCommand.CommandText = Upit
                                        myCommand.ExecuteNonQuery()
                                        lblProgArtikli.Text = "Kasa: " & dgvBrivovik.Rows(j).Cells("BrBrivovik").Value & " Artikl: " & dgvCjenik.Rows(i).Cells("IDArtikla").Value & " - " & dgvCjenik.Rows(i).Cells("Naziv").Value
                                        Application.DoEvents()
                                        prog.Value = i * (100 / dgvCjenik.RowCount)
                                        Threading.Thread.Sleep(20)
                                        ' Here the cell value goes to Replace without the leading
                                        ' 0 +, so Replace converts it to text itself. The
                                        ' comma-to-point swap then works the same way as in the
                                        ' branches that add 0.
                                        Upit = "INSERT INTO Cjenik (MT, Kasa, IDArtikla, MPC1, MPC2, MPC3, MPC4, MPC5, NC, Rabat, UserKreiranja, DatumKreiranja, UserAktiviranja, DatumAktiviranja, OtvorenaCijena) VALUES (" & cboMTNa.SelectedValue & "," & dgvBrivovik.Rows(j).Cells("BrBrivovik").Value & "," & dgvCjenik.Rows(i).Cells("IDArtikla").Value & "," & Replace((dgvCjenik.Rows(i).Cells("MPC1").Value), ",", ".") & "," & Replace((dgvCjenik.Rows(i).Cells("MPC2").Value), ",", ".") & "," & Replace((dgvCjenik.Rows(i).Cells("MPC3").Value), ",", ".") & "," & Replace((dgvCjenik.Rows(i).Cells("MPC4").Value), ",", ".") & "," & Replace((dgvCjenik.Rows(i).Cells("MPC5").Value), ",", ".") & "," & Replace((dgvCjenik.Rows(i).Cells("NC").Value), ",", ".") & "," & Replace((dgvCjenik.Rows(i).Cells("Rabat").Value), ",", ".") & ",@Korisnik,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "',@Korisnik,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & IIf(dgvCjenik.Rows(i).Cells("OtvorenaCijena").Value = True, 1, 0) & ")"
                                        myCommand.CommandText = Upit
                                        myCommand.ExecuteNonQuery()
                                    End If
                                Next
                            End If
                        Next
                        myTrans.Commit()
                        Postavi()
                        If GetSetting("Bratenex", "OM", "Orderman", "0") = "1" Then
                            Upit = "UPDATE Orderman SET PotrebanInit=1"
                            myCommand.CommandText = Upit
                            myCommand.ExecuteNonQuery()
                        End If
                        Call Poruka(MLString.ml_string(3632, "KOPIRANJE USPJEŠNO !"))
                    Catch ex As Exception
                        lblPricekajte.Visible = False
                        lblProgArtikli.Visible = False
                        prog.Visible = False
                        If myTrans.Connection IsNot Nothing Then myTrans.Rollback()
                        DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4433, "Greška kod kopiranja cjenika.") + vbCrLf + ex.Message, MLString.ml_string(1355, "Kopiranje cjenika"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            ElseIf rbKopirajUCjenikPriprema.Checked Then
                ' Active source, replace into CjenikPriprema. This is the same
                ' delete-all-then-insert as the Cjenik replace, but on CjenikPriprema. Its INSERT
                ' has no activation columns and carries DatumOd.
                If chkZamjenaCjenika.Checked Then
                    Try
                        myTrans = myConnection.BeginTransaction
                        myCommand.Transaction = myTrans
                        For j As Integer = 0 To dgvBrivovik.RowCount - 1 'prolazak kroz sve brivovik
                            If dgvBrivovik.Rows(j).Cells("OdabirKasa").Value = True Then
                                Upit = "DELETE FROM CjenikPriprema WHERE MT = " & cboMTNa.SelectedValue & " AND Kasa = " & (dgvBrivovik.Rows(j).Cells("BrBrivovik").Value)
                                myCommand.CommandText = Upit
                                myCommand.ExecuteNonQuery()
                                For i = 0 To dgvCjenik.RowCount - 1
                                    If dgvCjenik.Rows(i).Cells("Odabir").Value = True Then 'cijena se tada kopira
                                        lblProgArtikli.Text = "Kasa: " & dgvBrivovik.Rows(j).Cells("BrBrivovik").Value & " Artikl: " & dgvCjenik.Rows(i).Cells("IDArtikla").Value & " - " & dgvCjenik.Rows(i).Cells("Naziv").Value
                                        Application.DoEvents()
                                        prog.Value = i * (100 / dgvCjenik.RowCount)
                                        Threading.Thread.Sleep(20)
                                        ' The source is the active list, so DatumOd is the
                                        ' constant column added by Postavi's Cjenik query.
                                        ' Convert.ToDateTime parses it, and the format writes it
                                        ' with time 00:00:00.
                                        Upit = "INSERT INTO CjenikPriprema (MT, Kasa, IDArtikla, MPC1, MPC2, MPC3, MPC4, MPC5, NC, Rabat, UserKreiranja, DatumKreiranja, OtvorenaCijena, DatumOd) VALUES (" & cboMTNa.SelectedValue & "," & dgvBrivovik.Rows(j).Cells("BrBrivovik").Value & "," & dgvCjenik.Rows(i).Cells("IDArtikla").Value & "," & Replace((0 + dgvCjenik.Rows(i).Cells("MPC1").Value), ",", ".") & "," & Replace((0 + dgvCjenik.Rows(i).Cells("MPC2").Value), ",", ".") & "," & Replace((0 + dgvCjenik.Rows(i).Cells("MPC3").Value), ",", ".") & "," & Replace((0 + dgvCjenik.Rows(i).Cells("MPC4").Value), ",", ".") & "," & Replace((0 + dgvCjenik.Rows(i).Cells("MPC5").Value), ",", ".") & "," & Replace((0 + dgvCjenik.Rows(i).Cells("NC").Value), ",", ".") & "," & Replace((0 + dgvCjenik.Rows(i).Cells("Rabat").Value), ",", ".") & ",@Korisnik,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & IIf(dgvCjenik.Rows(i).Cells("OtvorenaCijena").Value = True, 1, 0) & ",'" & Format(Convert.ToDateTime((dgvCjenik.Rows(i).Cells("DatumOd").Value)), "yyyy-MM-dd 00:00:00") & "')"
                                        myCommand.CommandText = Upit
                                        myCommand.ExecuteNonQuery()
                                    End If
                                Next
                            End If
                        Next
                        myTrans.Commit()
                        Postavi()
                        If GetSetting("Bratenex", "OM", "Orderman", "0") = "1" Then
                            Upit = "UPDATE Orderman SET PotrebanInit=1"
                            myCommand.CommandText = Upit
                            myCommand.ExecuteNonQuery()
                        End If
                        Call Poruka(MLString.ml_string(3632, "KOPIRANJE USPJEŠNO !"))
                    Catch ex As Exception
                        lblPricekajte.Visible = False
                        lblProgArtikli.Visible = False
                        prog.Visible = False
                        If myTrans.Connection IsNot Nothing Then myTrans.Rollback()
                        DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4433, "Greška kod kopiranja cjenika.") + vbCrLf + ex.Message, MLString.ml_string(1355, "Kopiranje cjenika"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                Else
                    'mijenjaju se samo oni artikli koji su navedeni u cjeniku piprave ostali ostaju isti te se dodaju u cjenik priprema ukoliko ne postoje
                    Try
                        ' Active source, merge into CjenikPriprema, using the same per-article
                        ' delete and insert as the Cjenik merge.
                        myTrans = myConnection.BeginTransaction
                        myCommand.Transaction = myTrans
                        For j As Integer = 0 To dgvBrivovik.RowCount - 1 'prolazak kroz sve brivovik
                            If dgvBrivovik.Rows(j).Cells("OdabirKasa").Value = True Then
                                For i = 0 To dgvCjenik.RowCount - 1
                                    If dgvCjenik.Rows(i).Cells("Odabir").Value = True Then 'cijena se tada kopira
                                        Upit = "DELETE FROM CjenikPriprema WHERE MT = " & cboMTNa.SelectedValue & " AND Kasa = " & (dgvBrivovik.Rows(j).Cells("BrBrivovik").Value) & " AND IDArtikla = " & (dgvCjenik.Rows(i).Cells("IDArtikla").Value)
                                        myCommand.CommandText = Upit
                                        myCommand.ExecuteNonQuery()
                                        lblProgArtikli.Text = "Kasa: " & dgvBrivovik.Rows(j).Cells("BrBrivovik").Value & " Artikl: " & dgvCjenik.Rows(i).Cells("IDArtikla").Value & " - " & dgvCjenik.Rows(i).Cells("Naziv").Value
                                        Application.DoEvents()
                                        prog.Value = i * (100 / dgvCjenik.RowCount)
                                        Threading.Thread.Sleep(20)
                                        Upit = "INSERT INTO CjenikPriprema (MT, Kasa, IDArtikla, MPC1, MPC2, MPC3, MPC4, MPC5, NC, Rabat, UserKreiranja, DatumKreiranja, OtvorenaCijena, DatumOd) VALUES (" & cboMTNa.SelectedValue & "," & dgvBrivovik.Rows(j).Cells("BrBrivovik").Value & "," & dgvCjenik.Rows(i).Cells("IDArtikla").Value & "," & Replace((0 + dgvCjenik.Rows(i).Cells("MPC1").Value), ",", ".") & "," & Replace((0 + dgvCjenik.Rows(i).Cells("MPC2").Value), ",", ".") & "," & Replace((0 + dgvCjenik.Rows(i).Cells("MPC3").Value), ",", ".") & "," & Replace((0 + dgvCjenik.Rows(i).Cells("MPC4").Value), ",", ".") & "," & Replace((0 + dgvCjenik.Rows(i).Cells("MPC5").Value), ",", ".") & "," & Replace((0 + dgvCjenik.Rows(i).Cells("NC").Value), ",", ".") & "," & Replace((0 + dgvCjenik.Rows(i).Cells("Rabat").Value), ",", ".") & ",@Korisnik,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & IIf(dgvCjenik.Rows(i).Cells("OtvorenaCijena").Value = True, 1, 0) & ",'" & Format(Convert.ToDateTime((dgvCjenik.Rows(i).Cells("DatumOd").Value)), "yyyy-MM-dd 00:00:00") & "')"
                                        myCommand.CommandText = Upit
                                        myCommand.ExecuteNonQuery()
                                    End If
                                Next
                            End If
                        Next
                        myTrans.Commit()
                        Postavi()
                        If GetSetting("Bratenex", "OM", "Orderman", "0") = "1" Then
                            Upit = "UPDATE Orderman SET PotrebanInit=1"
                            myCommand.CommandText = Upit
                            myCommand.ExecuteNonQuery()
                        End If
                        Call Poruka(MLString.ml_string(3632, "KOPIRANJE USPJEŠNO !"))
                    Catch ex As Exception
                        lblPricekajte.Visible = False
                        lblProgArtikli.Visible = False
                        prog.Visible = False
                        If myTrans.Connection IsNot Nothing Then myTrans.Rollback()
                        DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4433, "Greška kod kopiranja cjenika.") + vbCrLf + ex.Message, MLString.ml_string(1355, "Kopiranje cjenika"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            End If

        ElseIf rbCjenikAktivni.Checked = False Then
            ' Prepared source: dgvCjenik was loaded from CjenikPriprema. The four branches below
            ' mirror the active-source ones, with the same delete and insert rules per target
            ' table.
            If rbKopirajUCjenik.Checked Then
                If chkZamjenaCjenika.Checked Then
                    ' Prepared source, replace into Cjenik. All Cjenik rows of each ticked target
                    ' are deleted, then the ticked prepared prices are inserted as active rows.
                    Try
                        myTrans = myConnection.BeginTransaction
                        myCommand.Transaction = myTrans
                        For j As Integer = 0 To dgvBrivovik.RowCount - 1 'prolazak kroz sve brivovik
                            If dgvBrivovik.Rows(j).Cells("OdabirKasa").Value = True Then
                                Upit = "DELETE FROM Cjenik WHERE MT = " & cboMTNa.SelectedValue & " AND Kasa = " & (dgvBrivovik.Rows(j).Cells("BrBrivovik").Value)
                                myCommand.CommandText = Upit
                                myCommand.ExecuteNonQuery()
                                For i = 0 To dgvCjenik.RowCount - 1
                                    If dgvCjenik.Rows(i).Cells("Odabir").Value = True Then 'cijena se tada kopira
                                        lblProgArtikli.Text = "Kasa: " & dgvBrivovik.Rows(j).Cells("BrBrivovik").Value & " Artikl: " & dgvCjenik.Rows(i).Cells("IDArtikla").Value & " - " & dgvCjenik.Rows(i).Cells("Naziv").Value
                                        Application.DoEvents()
                                        prog.Value = i * (100 / dgvCjenik.RowCount)
                                        Threading.Thread.Sleep(20)
                                        ' Prepared rows become active rows here. The grid's
                                        ' DatumOd is not written. UserAktiviranja and
                                        ' DatumAktiviranja get the current user and time, exactly
                                        ' like UserKreiranja and DatumKreiranja.
                                        Upit = "INSERT INTO Cjenik (MT, Kasa, IDArtikla, MPC1, MPC2, MPC3, MPC4, MPC5, NC, Rabat, UserKreiranja, DatumKreiranja, UserAktiviranja, DatumAktiviranja, OtvorenaCijena) VALUES (" & cboMTNa.SelectedValue & "," & dgvBrivovik.Rows(j).Cells("BrBrivovik").Value & "," & dgvCjenik.Rows(i).Cells("IDArtikla").Value & "," & Replace((dgvCjenik.Rows(i).Cells("MPC1").Value), ",", ".") & "," & Replace((dgvCjenik.Rows(i).Cells("MPC2").Value), ",", ".") & "," & Replace((dgvCjenik.Rows(i).Cells("MPC3").Value), ",", ".") & "," & Replace((dgvCjenik.Rows(i).Cells("MPC4").Value), ",", ".") & "," & Replace((dgvCjenik.Rows(i).Cells("MPC5").Value), ",", ".") & "," & Replace((dgvCjenik.Rows(i).Cells("NC").Value), ",", ".") & "," & Replace((dgvCjenik.Rows(i).Cells("Rabat").Value), ",", ".") & ",@Korisnik,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "',@Korisnik,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & IIf(dgvCjenik.Rows(i).Cells("OtvorenaCijena").Value = True, 1, 0) & ")"
                                        myCommand.CommandText = Upit
                                        myCommand.ExecuteNonQuery()
                                    End If
                                Next
                            End If
                        Next
                        myTrans.Commit()
                        Postavi()
                        If GetSetting("Bratenex", "OM", "Orderman", "0") = "1" Then
                            Upit = "UPDATE Orderman SET PotrebanInit=1"
                            myCommand.CommandText = Upit
                            myCommand.ExecuteNonQuery()
                        End If
                        Call Poruka(MLString.ml_string(3632, "KOPIRANJE USPJEŠNO !"))
                    Catch ex As Exception
                        lblPricekajte.Visible = False
                        lblProgArtikli.Visible = False
                        prog.Visible = False
                        If myTrans.Connection IsNot Nothing Then myTrans.Rollback()
                        DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4433, "Greška kod kopiranja cjenika.") + vbCrLf + ex.Message, MLString.ml_string(1355, "Kopiranje cjenika"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                Else
                    ' Prepared source, merge into Cjenik. Each ticked article replaces only its
                    ' own row in the target's Cjenik, and other articles there stay unchanged.
                    Try
                        myTrans = myConnection.BeginTransaction
                        myCommand.Transaction = myTrans
                        For j As Integer = 0 To dgvBrivovik.RowCount - 1 'prolazak kroz sve brivovik
                            If dgvBrivovik.Rows(j).Cells("OdabirKasa").Value = True Then
                                For i = 0 To dgvCjenik.RowCount - 1
                                    If dgvCjenik.Rows(i).Cells("Odabir").Value = True Then 'cijena se tada kopira
                                        Upit = "DELETE FROM Cjenik WHERE MT = " & cboMTNa.SelectedValue & " AND Kasa = " & (dgvBrivovik.Rows(j).Cells("BrBrivovik").Value) & " AND IDArtikla = " & (dgvCjenik.Rows(i).Cells("IDArtikla").Value)
                                        myCommand.CommandText = Upit
                                        myCommand.ExecuteNonQuery()
                                        lblProgArtikli.Text = "Kasa: " & dgvBrivovik.Rows(j).Cells("BrBrivovik").Value & " Artikl: " & dgvCjenik.Rows(i).Cells("IDArtikla").Value & " - " & dgvCjenik.Rows(i).Cells("Naziv").Value
                                        Application.DoEvents()
                                        prog.Value = i * (100 / dgvCjenik.RowCount)
                                        Threading.Thread.Sleep(20)
                                        Upit = "INSERT INTO Cjenik (MT, Kasa, IDArtikla, MPC1, MPC2, MPC3, MPC4, MPC5, NC, Rabat, UserKreiranja, DatumKreiranja, UserAktiviranja, DatumAktiviranja, OtvorenaCijena) VALUES (" & cboMTNa.SelectedValue & "," & dgvBrivovik.Rows(j).Cells("BrBrivovik").Value & "," & dgvCjenik.Rows(i).Cells("IDArtikla").Value & "," & Replace((dgvCjenik.Rows(i).Cells("MPC1").Value), ",", ".") & "," & Replace((dgvCjenik.Rows(i).Cells("MPC2").Value), ",", ".") & "," & Replace((dgvCjenik.Rows(i).Cells("MPC3").Value), ",", ".") & "," & Replace((dgvCjenik.Rows(i).Cells("MPC4").Value), ",", ".") & "," & Replace((dgvCjenik.Rows(i).Cells("MPC5").Value), ",", ".") & "," & Replace((dgvCjenik.Rows(i).Cells("NC").Value), ",", ".") & "," & Replace((dgvCjenik.Rows(i).Cells("Rabat").Value), ",", ".") & ",@Korisnik,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "',@Korisnik,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & IIf(dgvCjenik.Rows(i).Cells("OtvorenaCijena").Value = True, 1, 0) & ")"
                                        myCommand.CommandText = Upit
                                        myCommand.ExecuteNonQuery()
                                    End If
                                Next
                            End If
                        Next
                        myTrans.Commit()
                        Postavi()
                        If GetSetting("Bratenex", "OM", "Orderman", "0") = "1" Then
                            Upit = "UPDATE Orderman SET PotrebanInit=1"
                            myCommand.CommandText = Upit
                            myCommand.ExecuteNonQuery()
                        End If
                        Call Poruka(MLString.ml_string(3632, "KOPIRANJE USPJEŠNO !"))
                    Catch ex As Exception
                        lblPricekajte.Visible = False
                        lblProgArtikli.Visible = False
                        prog.Visible = False
                        If myTrans.Connection IsNot Nothing Then myTrans.Rollback()
                        DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4433, "Greška kod kopiranja cjenika.") + vbCrLf + ex.Message, MLString.ml_string(1355, "Kopiranje cjenika"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            ElseIf rbKopirajUCjenikPriprema.Checked Then
                If chkZamjenaCjenika.Checked Then
                    ' Prepared source, replace into CjenikPriprema. All prepared rows of each
                    ' ticked target are deleted before the ticked ones are inserted.
                    Try
                        myTrans = myConnection.BeginTransaction
                        myCommand.Transaction = myTrans
                        For j As Integer = 0 To dgvBrivovik.RowCount - 1 'prolazak kroz sve brivovik
                            If dgvBrivovik.Rows(j).Cells("OdabirKasa").Value = True Then
                                Upit = "DELETE FROM CjenikPriprema WHERE MT = " & cboMTNa.SelectedValue & " AND Kasa = " & (dgvBrivovik.Rows(j).Cells("BrBrivovik").Value)
                                myCommand.CommandText = Upit
                                myCommand.ExecuteNonQuery()
                                For i = 0 To dgvCjenik.RowCount - 1
                                    If dgvCjenik.Rows(i).Cells("Odabir").Value = True Then 'cijena se tada kopira
                                        lblProgArtikli.Text = "Kasa: " & dgvBrivovik.Rows(j).Cells("BrBrivovik").Value & " Artikl: " & dgvCjenik.Rows(i).Cells("IDArtikla").Value & " - " & dgvCjenik.Rows(i).Cells("Naziv").Value
                                        Application.DoEvents()
                                        prog.Value = i * (100 / dgvCjenik.RowCount)
                                        Threading.Thread.Sleep(20)
                                        ' DatumOd here is the source row's own
                                        ' CjenikPriprema.DatumOd, read back from the grid. The
                                        ' format keeps only its date part and writes midnight as
                                        ' the time.
                                        Upit = "INSERT INTO CjenikPriprema (MT, Kasa, IDArtikla, MPC1, MPC2, MPC3, MPC4, MPC5, NC, Rabat, UserKreiranja, DatumKreiranja, OtvorenaCijena, DatumOd) VALUES (" & cboMTNa.SelectedValue & "," & dgvBrivovik.Rows(j).Cells("BrBrivovik").Value & "," & dgvCjenik.Rows(i).Cells("IDArtikla").Value & "," & Replace((0 + dgvCjenik.Rows(i).Cells("MPC1").Value), ",", ".") & "," & Replace((0 + dgvCjenik.Rows(i).Cells("MPC2").Value), ",", ".") & "," & Replace((0 + dgvCjenik.Rows(i).Cells("MPC3").Value), ",", ".") & "," & Replace((0 + dgvCjenik.Rows(i).Cells("MPC4").Value), ",", ".") & "," & Replace((0 + dgvCjenik.Rows(i).Cells("MPC5").Value), ",", ".") & "," & Replace((0 + dgvCjenik.Rows(i).Cells("NC").Value), ",", ".") & "," & Replace((0 + dgvCjenik.Rows(i).Cells("Rabat").Value), ",", ".") & ",@Korisnik,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & IIf(dgvCjenik.Rows(i).Cells("OtvorenaCijena").Value = True, 1, 0) & ",'" & Format(Convert.ToDateTime((dgvCjenik.Rows(i).Cells("DatumOd").Value)), "yyyy-MM-dd 00:00:00") & "')"
                                        myCommand.CommandText = Upit
                                        myCommand.ExecuteNonQuery()
                                    End If
                                Next
                            End If
                        Next
                        myTrans.Commit()
                        Postavi()
                        If GetSetting("Bratenex", "OM", "Orderman", "0") = "1" Then
                            Upit = "UPDATE Orderman SET PotrebanInit=1"
                            myCommand.CommandText = Upit
                            myCommand.ExecuteNonQuery()
                        End If
                        Call Poruka(MLString.ml_string(3632, "KOPIRANJE USPJEŠNO !"))
                    Catch ex As Exception
                        lblPricekajte.Visible = False
                        lblProgArtikli.Visible = False
                        prog.Visible = False
                        If myTrans.Connection IsNot Nothing Then myTrans.Rollback()
                        DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4433, "Greška kod kopiranja cjenika.") + vbCrLf + ex.Message, MLString.ml_string(1355, "Kopiranje cjenika"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                Else
                    ' Prepared source, merge into CjenikPriprema. The per-article delete and
                    ' insert keep the other prepared rows of each target as they were.
                    Try
                        myTrans = myConnection.BeginTransaction
                        myCommand.Transaction = myTrans
                        For j As Integer = 0 To dgvBrivovik.RowCount - 1 'prolazak kroz sve brivovik
                            If dgvBrivovik.Rows(j).Cells("OdabirKasa").Value = True Then
                                For i = 0 To dgvCjenik.RowCount - 1
                                    If dgvCjenik.Rows(i).Cells("Odabir").Value = True Then 'cijena se tada kopira
                                        Upit = "DELETE FROM CjenikPriprema WHERE MT = " & cboMTNa.SelectedValue & " AND Kasa = " & (dgvBrivovik.Rows(j).Cells("BrBrivovik").Value) & " AND IDArtikla = " & (dgvCjenik.Rows(i).Cells("IDArtikla").Value)
                                        myCommand.CommandText = Upit
                                        myCommand.ExecuteNonQuery()
                                        lblProgArtikli.Text = "Kasa: " & dgvBrivovik.Rows(j).Cells("BrBrivovik").Value & " Artikl: " & dgvCjenik.Rows(i).Cells("IDArtikla").Value & " - " & dgvCjenik.Rows(i).Cells("Naziv").Value
                                        Application.DoEvents()
                                        prog.Value = i * (100 / dgvCjenik.RowCount)
                                        Threading.Thread.Sleep(20)
                                        ' This INSERT passes the cell values without the leading 0
                                        ' +, like the other branches that hand the raw cell to
                                        ' Replace.
                                        Upit = "INSERT INTO CjenikPriprema (MT, Kasa, IDArtikla, MPC1, MPC2, MPC3, MPC4, MPC5, NC, Rabat, UserKreiranja, DatumKreiranja, OtvorenaCijena, DatumOd) VALUES (" & cboMTNa.SelectedValue & "," & dgvBrivovik.Rows(j).Cells("BrBrivovik").Value & "," & dgvCjenik.Rows(i).Cells("IDArtikla").Value & "," & Replace((dgvCjenik.Rows(i).Cells("MPC1").Value), ",", ".") & "," & Replace((dgvCjenik.Rows(i).Cells("MPC2").Value), ",", ".") & "," & Replace((dgvCjenik.Rows(i).Cells("MPC3").Value), ",", ".") & "," & Replace((dgvCjenik.Rows(i).Cells("MPC4").Value), ",", ".") & "," & Replace((dgvCjenik.Rows(i).Cells("MPC5").Value), ",", ".") & "," & Replace((dgvCjenik.Rows(i).Cells("NC").Value), ",", ".") & "," & Replace((dgvCjenik.Rows(i).Cells("Rabat").Value), ",", ".") & ",@Korisnik,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & IIf(dgvCjenik.Rows(i).Cells("OtvorenaCijena").Value = True, 1, 0) & ",'" & Format(Convert.ToDateTime((dgvCjenik.Rows(i).Cells("DatumOd").Value)), "yyyy-MM-dd 00:00:00") & "')"
                                        myCommand.CommandText = Upit
                                        myCommand.ExecuteNonQuery()
                                    End If
                                Next
                            End If
                        Next
                        myTrans.Commit()
                        Postavi()
                        If GetSetting("Bratenex", "OM", "Orderman", "0") = "1" Then
                            Upit = "UPDATE Orderman SET PotrebanInit=1"
                            myCommand.CommandText = Upit
                            myCommand.ExecuteNonQuery()
                        End If
                        Call Poruka(MLString.ml_string(3632, "KOPIRANJE USPJEŠNO !"))
                    Catch ex As Exception
                        lblPricekajte.Visible = False
                        lblProgArtikli.Visible = False
                        prog.Visible = False
                        If myTrans.Connection IsNot Nothing Then myTrans.Rollback()
                        DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4433, "Greška kod kopiranja cjenika.") + vbCrLf + ex.Message, MLString.ml_string(1355, "Kopiranje cjenika"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            End If
        End If
        ' These lines run after every branch, including after a handled error. Every run that gets
        ' past the confirmations therefore ends with the progress controls hidden and the form
        ' enabled.
        lblPricekajte.Visible = False
        lblProgArtikli.Visible = False
        prog.Visible = False
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Fills both MT combos from the MT table and selects the DefMT setting in each. Binding a
    ''' DataSource already raises the combos' change events. The explicit handler calls then repeat
    ''' the loads with the default MT selected, cboMTSa first, so cboKasaSa has a value before the
    ''' target query reads it.
    ''' </summary>
    Private Sub frmKopiranjeCjenikaUgo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Form skins are enabled and the default look-and-feel change is forced, so the DevExpress
        ' skin is applied to this form when it loads.
        DevExpress.Skins.SkinManager.EnableFormSkins()
        DevExpress.LookAndFeel.LookAndFeelHelper.ForceDefaultLookAndFeelChanged()

        cboMTSa.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
        cboMTSa.DisplayMember = "NazivMT"
        cboMTSa.ValueMember = "MT"

        ' Val reads the leading number of the setting text, and CLng turns it into a Long for
        ' comparison with the MT values. The setting defaults to "0".
        cboMTSa.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        cboMTSa_SelectedValueChanged(cboMTSa, EventArgs.Empty)
        cboMTNa.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
        cboMTNa.DisplayMember = "NazivMT"
        cboMTNa.ValueMember = "MT"
        cboMTNa.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        cboMTNa_SelectedValueChanged(cboMTNa, EventArgs.Empty)
        ' Postavi runs again after both sides are set, so dgvCjenik and btnKopiraj reflect the
        ' final source selection.
        Postavi()
        chkOznaciSveBrivovik.Checked = False


    End Sub

    ''' <summary>
    ''' Loads the source price list into dgvCjenik for the MT in cboMTSa and the Kasa in cboKasaSa,
    ''' from Cjenik when rbCjenikAktivni is checked and from CjenikPriprema otherwise. btnKopiraj is
    ''' enabled only when rows come back. It is called after source-side changes, after either
    ''' source-list radio button changes, and after a copy commits.
    ''' </summary>
    Private Sub Postavi()
        ' With no location or no register there is nothing to query. With no location the grid and
        ' the Copy button are left as they were; with no register the grid is emptied and copying
        ' is disabled.
        If cboMTSa.Items.Count = 0 Then
            Exit Sub
        End If
        If cboKasaSa.Items.Count = 0 Then
            dgvCjenik.DataSource = Nothing
            btnKopiraj.Enabled = False
            Exit Sub
        End If


        ' Unticking chkOznaciSve before rebinding fires its handler, which clears Odabir on the
        ' old rows and resets the caption. The box therefore never claims that all articles are
        ' ticked on a freshly loaded list.
        chkOznaciSve.Checked = False

        Dim upit As String = ""
        If rbCjenikAktivni.Checked Then
            'aktivni cjenik
            Try
                ' Rows whose Artikli.Vrsta is 9 or 96 are left out, and rows are ordered by
                ' Artikli.Odjel. Artikli.ID is aliased IDArtikla because the copy reads that
                ' column name. DatumOd is a constant so this query exposes the same DatumOd column
                ' the copy into CjenikPriprema reads.
                upit = "SELECT Artikli.Naziv, Cjenik.MT, Cjenik.Kasa, Cjenik.MPC1, Cjenik.MPC2, Cjenik.MPC3, Cjenik.MPC4, Cjenik.MPC5, Cjenik.NC, Cjenik.Rabat, Artikli.ID as IDArtikla, Artikli.Vrsta, Cjenik.UserKreiranja, " & _
                    " Cjenik.DatumKreiranja, Cjenik.UserAktiviranja, Cjenik.DatumAktiviranja, Cjenik.OtvorenaCijena, '2010-01-01' as DatumOd " & _
                    " FROM Cjenik INNER JOIN Artikli ON Cjenik.IDArtikla = Artikli.ID " & _
                    " WHERE Cjenik.MT = " & cboMTSa.SelectedValue & " AND Cjenik.Kasa = " & cboKasaSa.SelectedValue & " and Artikli.Vrsta <> 9 and Artikli.Vrsta <> 96" & _
                    " ORDER BY Artikli.Odjel "
                dgvCjenik.DataSource = SelectResult(upit, Nothing, True)
            Catch ex As Exception
                ' On a failed load the message is shown and dgvCjenik keeps its previous
                ' DataSource. The RowCount test below then sets btnKopiraj from those old rows.
                DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3645, "Greška kod učitavanja aktivnog cjenika."), MLString.ml_string(1355, "Kopiranje cjenika"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            'cjenik u pripremi
            Try
                ' This query returns Artikli.ID twice, once as IDArtikla for the copy and once
                ' under its own name, and has no activation columns. Its DatumOd is the stored
                ' CjenikPriprema.DatumOd.
                upit = "SELECT Artikli.Naziv, Artikli.ID as IDArtikla, CjenikPriprema.MT, CjenikPriprema.Kasa, CjenikPriprema.MPC1, CjenikPriprema.MPC2, CjenikPriprema.MPC3, CjenikPriprema.MPC4, CjenikPriprema.MPC5, CjenikPriprema.NC, " & _
             " CjenikPriprema.Rabat, Artikli.ID, Artikli.Vrsta, CjenikPriprema.UserKreiranja, CjenikPriprema.DatumKreiranja, CjenikPriprema.OtvorenaCijena, CjenikPriprema.DatumOd " & _
             " FROM CjenikPriprema INNER JOIN Artikli ON CjenikPriprema.IDArtikla = Artikli.ID " & _
             " WHERE CjenikPriprema.MT = " & cboMTSa.SelectedValue & " AND CjenikPriprema.Kasa = " & cboKasaSa.SelectedValue & " and Artikli.Vrsta <> 9 and Artikli.Vrsta <> 96" &
             " ORDER BY Artikli.Odjel "
                dgvCjenik.DataSource = SelectResult(upit, Nothing, True)
            Catch ex As Exception
                DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4434, "Greška kod učitavanja cjenika u pripremi."), MLString.ml_string(1355, "Kopiranje cjenika"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        If dgvCjenik.RowCount > 0 Then
            btnKopiraj.Enabled = True
        Else
            btnKopiraj.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Runs the same Kasa reload as cboMTSa_SelectedIndexChanged, with two differences: a failed
    ''' query leaves cboKasaSa bound to its old list, and chkOznaciSveBrivovik is not touched. Load
    ''' also calls this handler directly after setting the default MT.
    ''' </summary>
    Private Sub cboMTSa_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMTSa.SelectedValueChanged

        Try
            cboKasaSa.DataSource = SelectResult("Select BrBrivovik,NazivBrivovik from Brivovik where MT=" & cboMTSa.SelectedValue & " order by BrBrivovik", Nothing, True)
            cboKasaSa.DisplayMember = "NazivBrivovik"
            cboKasaSa.ValueMember = "BrBrivovik"
        Catch ex As Exception

        End Try

        Postavi()

    End Sub

    ''' <summary>
    ''' Runs only for picks made by the user. SelectedIndexChanged and SelectedValueChanged also
    ''' fire for the same pick, so one user change queries Brivovik and runs Postavi more than once.
    ''' </summary>
    Private Sub cboMTSa_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMTSa.SelectionChangeCommitted

        Try
            cboKasaSa.DataSource = SelectResult("Select BrBrivovik,NazivBrivovik from Brivovik where MT=" & cboMTSa.SelectedValue & " order by BrBrivovik", Nothing, True)
            cboKasaSa.DisplayMember = "NazivBrivovik"
            cboKasaSa.ValueMember = "BrBrivovik"
        Catch ex As Exception

        End Try

        Postavi()
    End Sub

    ''' <summary>
    ''' A new source Kasa changes which Kasa the same-MT target list must exclude. The target grid
    ''' is therefore rebuilt through cboMTNa_SelectedIndexChanged, which also resets
    ''' chkOznaciSveBrivovik, and Postavi then loads the new source prices.
    ''' cboKasaSa_SelectedIndexChanged is empty, so a Kasa change made in code, such as a reload of
    ''' cboKasaSa, does not rebuild the target list.
    ''' </summary>
    Private Sub cboKasaSa_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKasaSa.SelectionChangeCommitted
        cboMTNa_SelectedIndexChanged(sender, e)
        Postavi()
    End Sub

    ''' <summary>
    ''' Ticks or unticks Odabir on every article row and swaps the caption between the two texts.
    ''' With an empty grid, neither the rows nor the caption change.
    ''' </summary>
    Private Sub chkOznaciSve_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkOznaciSve.CheckedChanged
        Dim i As Integer
        If chkOznaciSve.Checked Then
            If dgvCjenik.RowCount > 0 Then
                chkOznaciSve.Text = MLString.ml_string(3695, "Odznači sve artikle")
                For i = 0 To dgvCjenik.RowCount - 1
                    dgvCjenik.Rows(i).Cells("Odabir").Value = True
                Next
            End If
        Else
            If dgvCjenik.RowCount > 0 Then
                chkOznaciSve.Text = MLString.ml_string(526, "Označi sve artikle")
                For i = 0 To dgvCjenik.RowCount - 1
                    dgvCjenik.Rows(i).Cells("Odabir").Value = False
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the target list the same way as cboMTNa_SelectedIndexChanged but leaves the
    ''' select-all box alone. If the query throws, dgvBrivovik keeps its previous rows.
    ''' </summary>
    Private Sub cboMTNa_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMTNa.SelectedValueChanged
        Try
            If cboMTNa.SelectedValue = cboMTSa.SelectedValue Then
                dgvBrivovik.DataSource = SelectResult("Select BrBrivovik, NazivBrivovik from Brivovik where MT=" & cboMTNa.SelectedValue & " and BrBrivovik <> " & cboKasaSa.SelectedValue & " order by BrBrivovik", Nothing, True)
                dgvBrivovik.ClearSelection()
            Else
                dgvBrivovik.DataSource = SelectResult("Select BrBrivovik, NazivBrivovik from Brivovik where MT=" & cboMTNa.SelectedValue & " order by BrBrivovik", Nothing, True)

                dgvBrivovik.ClearSelection()
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' HitTest at the mouse position, converted to grid coordinates, ignores clicks on headers and
    ''' empty space. Each row whose Odabir cell is selected has its tick flipped, so several
    ''' selected Odabir cells toggle together. A cell never ticked compares equal to False and
    ''' becomes True.
    ''' </summary>
    Private Sub dgvCjenik_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvCjenik.Click
        If dgvCjenik.HitTest(dgvCjenik.PointToClient(Control.MousePosition).X, dgvCjenik.PointToClient(Control.MousePosition).Y).Type <> DataGridViewHitTestType.Cell Then Exit Sub
        If dgvCjenik.RowCount > 0 Then
            For i As Integer = 0 To dgvCjenik.Rows.Count - 1
                If dgvCjenik.Rows(i).Cells("Odabir").Selected = True Then
                    If dgvCjenik.Rows(i).Cells("Odabir").Value = False Then
                        dgvCjenik.Rows(i).Cells("Odabir").Value = True
                    Else
                        dgvCjenik.Rows(i).Cells("Odabir").Value = False
                    End If
                End If
            Next
        End If
    End Sub

    Private Sub dgvBrivovik_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvBrivovik.CellContentClick

    End Sub

    ''' <summary>
    ''' Uses the same hit test as dgvCjenik_Click, but flips only the first entry of SelectedRows.
    ''' SelectedRows holds a row only when the whole row is selected, so a click that selects a
    ''' single cell changes nothing.
    ''' </summary>
    Private Sub dgvBrivovik_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvBrivovik.Click
        If dgvBrivovik.HitTest(dgvBrivovik.PointToClient(Control.MousePosition).X, dgvBrivovik.PointToClient(Control.MousePosition).Y).Type <> DataGridViewHitTestType.Cell Then Exit Sub
        If dgvBrivovik.RowCount > 0 AndAlso dgvBrivovik.SelectedRows.Count > 0 Then
            If dgvBrivovik.SelectedRows(0).Cells("OdabirKasa").Value = True Then
                dgvBrivovik.SelectedRows(0).Cells("OdabirKasa").Value = False
            Else
                dgvBrivovik.SelectedRows(0).Cells("OdabirKasa").Value = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Postavi reads rbCjenikAktivni when it runs, so whichever of the two handlers fires loads the
    ''' list matching the current choice.
    ''' </summary>
    Private Sub rbCjenikPriprema_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbCjenikPriprema.CheckedChanged
        Postavi()
    End Sub

    Private Sub rbCjenikAktivni_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbCjenikAktivni.CheckedChanged
        Postavi()
    End Sub

    ''' <summary>
    ''' A third copy of the target-list rebuild, run on user picks. Like
    ''' cboMTNa_SelectedValueChanged, it keeps the old rows when the query throws.
    ''' </summary>
    Private Sub cboMTNa_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMTNa.SelectionChangeCommitted
        Try
            If cboMTNa.SelectedValue = cboMTSa.SelectedValue Then
                dgvBrivovik.DataSource = SelectResult("Select BrBrivovik, NazivBrivovik from Brivovik where MT=" & cboMTNa.SelectedValue & " and BrBrivovik <> " & cboKasaSa.SelectedValue & " order by BrBrivovik", Nothing, True)
                dgvBrivovik.ClearSelection()
            Else
                dgvBrivovik.DataSource = SelectResult("Select BrBrivovik, NazivBrivovik from Brivovik where MT=" & cboMTNa.SelectedValue & " order by BrBrivovik", Nothing, True)
                dgvBrivovik.ClearSelection()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub rbCjenikPriprema_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbCjenikPriprema.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub rbCjenikAktivni_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbCjenikAktivni.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub chkOznaciSve_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkOznaciSve.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub chkZamjenaCjenika_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkZamjenaCjenika.CheckedChanged

    End Sub

    Private Sub chkZamjenaCjenika_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkZamjenaCjenika.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub dgvCjenik_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCjenik.CellContentClick

    End Sub

    ''' <summary>
    ''' Applies the same tick-all logic as chkOznaciSve_CheckedChanged to OdabirKasa in dgvBrivovik.
    ''' Other handlers reset this box to unticked after rebuilding the target list or changing the
    ''' source MT.
    ''' </summary>
    Private Sub chkOznaciSveBrivovik_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkOznaciSveBrivovik.CheckedChanged
        Dim i As Integer
        If chkOznaciSveBrivovik.Checked Then
            If dgvBrivovik.RowCount > 0 Then
                chkOznaciSveBrivovik.Text = MLString.ml_string(3634, "Odznači sve brivovik")
                For i = 0 To dgvBrivovik.RowCount - 1
                    dgvBrivovik.Rows(i).Cells("OdabirKasa").Value = True
                Next
            End If
        Else
            If dgvBrivovik.RowCount > 0 Then
                chkOznaciSveBrivovik.Text = MLString.ml_string(485, "Označi sve brivovik")
                For i = 0 To dgvBrivovik.RowCount - 1
                    dgvBrivovik.Rows(i).Cells("OdabirKasa").Value = False
                Next
            End If
        End If
    End Sub

#Region "Lokalizacija ullazne forme"
    ''' <summary>
    ''' Besides building the controls, sets the form's back colour from postavi_boje. It also sets
    ''' DevExpress's static Localizer.Active to a new MsgBoxLocalizer, which changes the localized
    ''' DevExpress texts for every form from this point on.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New SmartOffice.MsgBoxLocalizer()
    End Sub
#End Region
End Class
