' Activates the ticked rows of the prepared price list in dgvCjenik for the chosen MT and
' register. Each becomes a Cjenik row, any price it displaces is archived in CjenikArhiva, and the
' row leaves CjenikPriprema. With chkZamjenaCjenika ticked, the register's whole current list is
' archived and deleted, then the ticked rows are inserted, all in one transaction. Otherwise each
' ticked row dated no later than ZBO_Datum gets its own transaction, which replaces only that
' article's price. One command and its parameters serve every statement.
Imports DevExpress.XtraEditors

Partial Public Class frmCjenikUgo
    Inherits DevExpress.XtraEditors.XtraForm

    'KALK_TRG
    Private Sub btnAktiviraj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAktiviraj.Click
        ' An empty grid leaves nothing to activate.
        If dgvCjenik.Rows.Count = 0 Then Exit Sub
        ' Stops unless SmijeDOK_NaBazi allows "KALK_TRG" for this MT on this database.
        If Not modVI_Postavke.SmijeDOK_NaBazi(cboMT.SelectedValue, "KALK_TRG") Then modSmartOffice.Poruka(ml_string(3644, "CJENIK SE NE RADI NA OVOJ BAZI PODATAKA!")) : Exit Sub
        Dim cmd As New SqlClient.SqlCommand("", myConnection), tr As SqlClient.SqlTransaction, sSQL As String, BrOdabranih As Integer
        ' @UserName holds the name of the current user from My.User. It is written as the
        ' activating and the deactivating user.
        cmd.Parameters.AddWithValue("@UserName", "" & My.User.Name)
        ' These four start as placeholders. Each path overwrites them before the statement that
        ' reads them.
        cmd.Parameters.AddWithValue("@UserKreiranja", "")
        cmd.Parameters.AddWithValue("@UserAktiviranja", DBNull.Value)
        cmd.Parameters.AddWithValue("@DatumAktiviranja", DBNull.Value)
        cmd.Parameters.AddWithValue("@OtvorenaCijena", DBNull.Value)

        If dgvCjenik.RowCount > 0 Then
            BrOdabranih = 0
            For i As Integer = 0 To dgvCjenik.RowCount - 1
                ' Counts rows whose Odabir cell is True. At least one is required.
                If dgvCjenik.Rows(i).Cells("Odabir").Value = True Then BrOdabranih += 1
            Next
            If BrOdabranih = 0 Then
                XtraMessageBox.Show(ml_string(3652, "Odaberite artikle za aktiviranje"), ml_string(231, "Cjenik"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If

        ' The confirmation text differs by mode, and No is the default button in both.
        If chkZamjenaCjenika.Checked Then
            If XtraMessageBox.Show(ml_string(3653, "Ova procedura zamjeniti će postojeći cjenik novim.") + vbNewLine + _
                                    ml_string(3654, "Trenutno aktivne cijene više neće postojati!") + vbNewLine + vbNewLine + _
                                    ml_string(3655, " Jeste li sigurni da želite nastaviti ?"), ml_string(3656, "Aktivacija cjenika"), _
                                    MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        Else
            If XtraMessageBox.Show(ml_string(3657, "Ova procedura nadopuniti će postojeći cjenik novim.") + vbNewLine + _
                                    ml_string(3658, "Cijene za artikle koji se ne nalaze u novom cjeniku ostaju nepromjenjene!") + vbNewLine + vbNewLine + _
                                    ml_string(3655, " Jeste li sigurni da želite nastaviti ?"), ml_string(3656, "Aktivacija cjenika"), _
                                    MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        End If
        
        ' tr stays Nothing whenever no transaction is open, which is how the Catch blocks know
        ' whether to roll back.
        tr = Nothing

        If chkZamjenaCjenika.Checked Then
            Try
                'SQL - zapis u arhivu 
                tr = myConnection.BeginTransaction
                cmd.Transaction = tr

                ' The inner join to Artikli archives only prices whose article is still in
                ' Artikli. The deactivation time goes in as the current time in "yyyy-MM-dd
                ' HH:mm:ss" text.
                sSQL = "INSERT INTO CjenikArhiva  (MT, Kasa, IDArtikla, MPC1, MPC2, MPC3, MPC4, MPC5, NC, Rabat, UserKreiranja, DatumKreiranja, UserAktiviranja, DatumAktiviranja, UserDeaktiviranja, DatumDeaktiviranja,OtvorenaCijena) " & _
                       " SELECT Cjenik.MT, Cjenik.Kasa, Cjenik.IDArtikla, Cjenik.MPC1, Cjenik.MPC2, Cjenik.MPC3, Cjenik.MPC4, Cjenik.MPC5, Cjenik.NC, Cjenik.Rabat, Cjenik.UserKreiranja, Cjenik.DatumKreiranja, Cjenik.UserAktiviranja, Cjenik.DatumAktiviranja, @UserName AS UserDeaktiviranja, '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' AS DatumDeaktiviranja, Cjenik.OtvorenaCijena FROM Cjenik " & _
                         " inner join Artikli on Artikli.ID = Cjenik.IDArtikla" & _
                       " WHERE Cjenik.MT = " & cboMT.SelectedValue & " AND Cjenik.Kasa = " & cboKasa.SelectedValue

                cmd.CommandText = sSQL : cmd.ExecuteNonQuery()

                'SQL - brisanje cjenika
                sSQL = "DELETE FROM Cjenik where Cjenik.MT = " & cboMT.SelectedValue & " AND Cjenik.Kasa = " & cboKasa.SelectedValue
                ' Deletes the register's whole current price list inside the same transaction as
                ' the archive copy.
                cmd.CommandText = sSQL : cmd.ExecuteNonQuery()

                'SQL 
                For i As Integer = 0 To dgvCjenik.RowCount - 1
                    If dgvCjenik.Rows(i).Cells("Odabir").Value = True Then
                        cmd.Parameters("@UserKreiranja").Value = "" & dgvCjenik.Rows(i).Cells("UserKreiranja").Value
                        ' Prices are inlined with decimal commas turned into points, so a cell
                        ' holding 12,5 is written as 12.5. DatumKreiranja is kept from the
                        ' prepared row, and activation is stamped now with @UserName.
                        ' OtvorenaCijena comes from the checkbox and is the same for every row.
                        sSQL = "INSERT INTO Cjenik (MT, Kasa, IDArtikla, MPC1, MPC2, MPC3, MPC4, MPC5, NC, Rabat, UserKreiranja, DatumKreiranja, UserAktiviranja, DatumAktiviranja, OtvorenaCijena) VALUES (" & cboMT.SelectedValue & "," & cboKasa.SelectedValue & "," & dgvCjenik.Rows(i).Cells("IDArtikla").Value & "," & _
                                Replace(0 + dgvCjenik.Rows(i).Cells("MPC1").Value, ",", ".") & "," & Replace(0 + dgvCjenik.Rows(i).Cells("MPC2").Value, ",", ".") & "," & Replace(0 + dgvCjenik.Rows(i).Cells("MPC3").Value, ",", ".") & "," & Replace(0 + dgvCjenik.Rows(i).Cells("MPC4").Value, ",", ".") & "," & Replace(0 + dgvCjenik.Rows(i).Cells("MPC5").Value, ",", ".") & "," & Replace(0 + dgvCjenik.Rows(i).Cells("NC").Value, ",", ".") & "," & Replace(0 + dgvCjenik.Rows(i).Cells("Rabat").Value, ",", ".") & ",@UserKreiranja,'" & Format(dgvCjenik.Rows(i).Cells("DatumKreiranja").Value, "yyyy-MM-dd HH:mm:ss") & "',@UserName,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & IIf(chkOtvorenaCijena.Checked, 1, 0) & ")"
                        cmd.CommandText = sSQL : cmd.ExecuteNonQuery()

                        'Briše iz tablice CjenikPriprema
                        sSQL = "DELETE FROM CjenikPriprema WHERE MT = " & cboMT.SelectedValue & " AND Kasa = " & cboKasa.SelectedValue & " AND IDArtikla = " & dgvCjenik.Rows(i).Cells("IDArtikla").Value
                        ' The activated article leaves the preparation table within the same
                        ' transaction.
                        cmd.CommandText = sSQL : cmd.ExecuteNonQuery()

                    End If
                Next
                ' Clearing tr after the commit keeps the Catch from rolling back an already
                ' committed transaction if a later step fails.
                tr.Commit() : tr = Nothing : Postavi()

                ProvjeraVrsteAplikacije()
                ' Runs after the commit, so it is not part of the activation. It sets PotrebanInit
                ' on every row of that table.
                If GetSetting("Bratenex", "OM", "Orderman", "0") = "1" Then
                    sSQL = "UPDATE Orderman SET PotrebanInit=1"
                    cmd.CommandText = sSQL : cmd.ExecuteNonQuery()
                End If

                modSmartOffice.Poruka(ml_string(3659, "AKTIVIRANJE USPJEŠNO !"))
            Catch ex As Exception
                If tr IsNot Nothing Then tr.Rollback()
                XtraMessageBox.Show(ml_string(3660, "Greška kod aktiviranja cjenika.") & vbNewLine & ex.Message, ml_string(231, "Cjenik"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        Else
            Try
                For i As Integer = 0 To dgvCjenik.RowCount - 1
                    If dgvCjenik.Rows(i).Cells("Odabir").Value = True Then
                        ' Rows whose DatumOd lies after ZBO_Datum for the MT are skipped and stay
                        ' prepared. A DatumOd equal to that date is activated.
                        If Not (dgvCjenik.Rows(i).Cells("DatumOd").Value > ZBO_Datum(cboMT.SelectedValue)) Then

                            sSQL = "SELECT MT, Kasa, IDArtikla, MPC1, MPC2, MPC3, MPC4, MPC5, NC, Rabat, UserKreiranja, DatumKreiranja, UserAktiviranja, DatumAktiviranja, OtvorenaCijena " & _
                                    " FROM Cjenik WHERE MT = " & cboMT.SelectedValue & " AND Kasa = " & cboKasa.SelectedValue & " AND IDArtikla = " & dgvCjenik.Rows(i).Cells("IDArtikla").Value
                            ' The article's current price, if any, is read before its own
                            ' transaction begins.
                            Dim dt As DataTable = SelectResult(sSQL, Nothing, True)

                            'SQL - zapis u arhivu 
                            tr = myConnection.BeginTransaction
                            ' Each article gets its own transaction, so a failure rolls back only
                            ' the current article. Articles already committed stay activated.
                            cmd.Transaction = tr

                            If dt.Rows.Count > 0 Then
                                ' The old row's nullable values go through parameters, so NULLs
                                ' reach the archive as NULL.
                                cmd.Parameters("@UserKreiranja").Value = "" & dt.Rows(0)("UserKreiranja")
                                cmd.Parameters("@UserAktiviranja").Value = dt.Rows(0)("UserAktiviranja")
                                cmd.Parameters("@DatumAktiviranja").Value = dt.Rows(0)("DatumAktiviranja")
                                cmd.Parameters("@OtvorenaCijena").Value = dt.Rows(0)("OtvorenaCijena")
                                ' Archives the old price with its own creation and activation
                                ' data, marked as deactivated now by @UserName.
                                sSQL = "INSERT INTO CjenikArhiva (MT, Kasa, IDArtikla, MPC1, MPC2, MPC3, MPC4, MPC5, NC, Rabat, UserKreiranja, DatumKreiranja, UserAktiviranja, DatumAktiviranja, UserDeaktiviranja, DatumDeaktiviranja, OtvorenaCijena) VALUES (" & cboMT.SelectedValue & "," & cboKasa.SelectedValue & "," & _
                                        dgvCjenik.Rows(i).Cells("IDArtikla").Value & "," & Replace(dt.Rows(0)("MPC1"), ",", ".") & "," & Replace(dt.Rows(0)("MPC2"), ",", ".") & "," & Replace(dt.Rows(0)("MPC3"), ",", ".") & "," & Replace(dt.Rows(0)("MPC4"), ",", ".") & "," & Replace(dt.Rows(0)("MPC5"), ",", ".") & "," & Replace(dt.Rows(0)("NC"), ",", ".") & "," & Replace(dt.Rows(0)("Rabat"), ",", ".") & ",@UserKreiranja,'" & Format(dt.Rows(0)("DatumKreiranja"), "yyyy-MM-dd HH:mm:ss") & "',@UserAktiviranja,@DatumAktiviranja,@UserName,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "',@OtvorenaCijena)"

                                cmd.CommandText = sSQL : cmd.ExecuteNonQuery()

                                'SQL - brisanje iz Cjenika 
                                sSQL = "DELETE FROM Cjenik WHERE MT = " & cboMT.SelectedValue & " AND Kasa = " & cboKasa.SelectedValue & " AND IDArtikla = " & dgvCjenik.Rows(i).Cells("IDArtikla").Value
                                ' The old price is removed only when one existed. A new article
                                ' goes straight to the insert.
                                cmd.CommandText = sSQL : cmd.ExecuteNonQuery()
                            End If

                            'SQL - aktiviranje
                            cmd.Parameters("@UserKreiranja").Value = "" & dgvCjenik.Rows(i).Cells("UserKreiranja").Value
                            ' Unlike the replace mode, cell values are used without adding 0, and
                            ' DatumKreiranja is converted with Convert.ToDateTime before
                            ' formatting.
                            sSQL = "INSERT INTO Cjenik (MT, Kasa, IDArtikla, MPC1, MPC2, MPC3, MPC4, MPC5, NC, Rabat, UserKreiranja, DatumKreiranja, UserAktiviranja, DatumAktiviranja, OtvorenaCijena) VALUES (" & cboMT.SelectedValue & "," & cboKasa.SelectedValue & "," & _
                                   dgvCjenik.Rows(i).Cells("IDArtikla").Value & "," & Replace(dgvCjenik.Rows(i).Cells("MPC1").Value, ",", ".") & "," & Replace(dgvCjenik.Rows(i).Cells("MPC2").Value, ",", ".") & "," & Replace(dgvCjenik.Rows(i).Cells("MPC3").Value, ",", ".") & "," & Replace(dgvCjenik.Rows(i).Cells("MPC4").Value, ",", ".") & "," & Replace(dgvCjenik.Rows(i).Cells("MPC5").Value, ",", ".") & "," & Replace(dgvCjenik.Rows(i).Cells("NC").Value, ",", ".") & "," & Replace(dgvCjenik.Rows(i).Cells("Rabat").Value, ",", ".") & ",@UserKreiranja,'" & Format(Convert.ToDateTime(dgvCjenik.Rows(i).Cells("DatumKreiranja").Value), "yyyy-MM-dd HH:mm:ss") & "',@UserName,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & IIf(chkOtvorenaCijena.Checked, 1, 0) & ")"
                            cmd.CommandText = sSQL : cmd.ExecuteNonQuery()


                            'Briše iz tablice CjenikPriprema
                            sSQL = "DELETE FROM CjenikPriprema WHERE MT = " & cboMT.SelectedValue & " AND Kasa = " & cboKasa.SelectedValue & " AND IDArtikla = " & dgvCjenik.Rows(i).Cells("IDArtikla").Value
                            cmd.CommandText = sSQL : cmd.ExecuteNonQuery()
                            ' Committed per article. tr is cleared so a later failure does not
                            ' roll this article back.
                            tr.Commit() : tr = Nothing
                        End If
                    End If
                Next

                ' Refreshes the screen once, after all ticked rows are handled.
                Postavi()

                ProvjeraVrsteAplikacije()
                ' The same flag update as in the replace mode, run after all the per-article
                ' commits.
                If GetSetting("Bratenex", "OM", "Orderman", "0") = "1" Then
                    sSQL = "UPDATE Orderman SET PotrebanInit=1"
                    cmd.CommandText = sSQL : cmd.ExecuteNonQuery()
                End If

                modSmartOffice.Poruka(ml_string(3659, "AKTIVIRANJE USPJEŠNO !"))
            Catch ex As Exception
                ' Only the failing article's transaction can still be open here. Articles after it
                ' in the grid are not processed.
                If tr IsNot Nothing Then tr.Rollback()
                XtraMessageBox.Show(ml_string(3660, "Greška kod aktiviranja cjenika.") & vbNewLine & ex.Message, ml_string(231, "Cjenik"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub


End Class
