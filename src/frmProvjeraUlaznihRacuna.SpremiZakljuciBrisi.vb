' Saves and deletes a record in UlazniRacuni, and sets or clears the IDULRacuna link on rows of
' PrimkeS and PovratS that are shown in the dgvPrimke and dgvPovrat grids. nudID is the state the
' handlers share: 0 means the record is not saved yet, and any other value is the row's ID. Saving
' inserts or updates the header depending on that value, then writes the header ID into every
' ticked grid row, all in one transaction on myConnection. Deleting removes the header and resets
' every line pointing at it, also in one transaction. Each handler first calls DozvolaOK with
' gUserID and stops if it returns False.
Imports System.Data.SqlClient
Partial Public Class frmProvjeraUlaznihRacuna
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        ' A new record and an existing one are checked against different permission codes before
        ' anything is written.
        If nudID.Value = 0 Then
            If DozvolaOK(124, gUserID, True) = False Then Exit Sub
        Else
            If DozvolaOK(125, gUserID, True) = False Then Exit Sub
        End If

        Dim i As Integer ' index
        ' Captured before saving, because the insert overwrites nudID and the catch block still
        ' needs to know whether this was a new record.
        Dim bNovi As Boolean = (nudID.Value = 0)
        Dim sSQL As String = ""
        Dim cmdSQL As New SqlClient.SqlCommand(sSQL, myConnection)
        Dim dt As DataTable = New DataTable()
        Dim myTrans As SqlClient.SqlTransaction
        Try
            ' These four parameters serve both the INSERT and the UPDATE text, since both refer to
            ' the same names; the insert uses @UserName twice, for UserOrg and UserLast.
            cmdSQL.Parameters.AddWithValue("@BrojULRacuna", Me.txtDokument.Text)
            cmdSQL.Parameters.AddWithValue("@Odobrenje", Me.txtOdobrenje.Text)
            cmdSQL.Parameters.AddWithValue("@Napomena", Me.txtNapomena.Text)
            cmdSQL.Parameters.AddWithValue("@UserName", My.User.Name)
            If nudID.Value = 0 Then
                ' Decimal values pass through Replace(",", ".") so that a culture writing 1234,56
                ' puts 1234.56 into the SQL literal, and dates are written as yyyy-MM-dd text.
                ' Zakljuceno and Storno start at 0 and VrstaSkladista at 'T'. The trailing SELECT
                ' with SCOPE_IDENTITY() returns the inserted row in the same batch.
                sSQL = "INSERT INTO UlazniRacuni (MT,Godina,BrojDok,Datum,OdDatuma,DoDatuma,PartnerID,BrojULRacuna,IznosULRacuna, " & _
                       "IznosPrimka,IznosPovrat,UkupniIznosPrimkaPovrat,IznosOdobrenja,RazlikaZaTemelj, " & _
                       "Odobrenje,Napomena,Zakljuceno,Storno,VrstaSkladista,UserOrg,DatumOrg,UserLast, " & _
                       "DatumLast,UserZaklj,DatumZaklj,UserStorno,DatumStorno,ExportZaklj,ExportStorno,BrojPrimke,DatumKnjizenja,Porez) VALUES (" & _
                       cboMT.SelectedValue & "," & Me.nudGodina.Value & "," & nudBroj.Value & ",'" & Format(Date.Now, "yyyy-MM-dd") & "','" & Format(Me.dtpOdDatuma.Value, "yyyy-MM-dd") & "','" & Format(dtpDoDatuma.Value, "yyyy-MM-dd") & "'," & Me.cboDobavljac.SelectedValue & ",@BrojULRacuna," & Replace(nudIznosRacuna.Value, ",", ".") & "," & _
                       Replace(Me.nudIznosOdabranihPrimki.Value, ",", ".") & "," & Replace(Me.nudIznosOdabranihPovrata.Value, ",", ".") & "," & Replace(Me.nudUkupnoPrimkePovrat.Value, ",", ".") & "," & Replace(Me.nudIznosOdobrenja.Value, ",", ".") & "," & Replace(Me.nudRazlikaZaTemelj.Value, ",", ".") & ",@Odobrenje,@Napomena,0,0,'T',@UserName,'" & Format(DateTime.Now, "yyyy-MM-dd") & "',@UserName,'" & Format(DateTime.Now, "yyyy-MM-dd") & "','',0,'',0,0,0," & nudBrojPrimke.Value & ",'" & Format(Me.dtpDatumKnjzenja.Value, "yyyy-MM-dd") & "'," & Replace(Me.nudPorez.Value, ",", ".") & "); " & _
                       " SELECT ID,MT,Godina,BrojDok,Datum,OdDatuma,DoDatuma,PartnerID,BrojULRacuna,IznosULRacuna,IznosPrimka,IznosPovrat,UkupniIznosPrimkaPovrat,IznosOdobrenja,RazlikaZaTemelj," & _
                       " Odobrenje,Napomena,Zakljuceno,Storno,VrstaSkladista,UserOrg,DatumOrg,UserLast," & _
                       " DatumLast,UserZaklj,DatumZaklj,UserStorno,DatumStorno,ExportZaklj,ExportStorno,BrojPrimke,DatumKnjizenja,Porez FROM UlazniRacuni WHERE (ID = SCOPE_IDENTITY())"
                myTrans = myConnection.BeginTransaction
                cmdSQL.Transaction = myTrans
                cmdSQL.CommandText = sSQL
                ' ExecuteScalar takes the first column of the first row, which is ID from the
                ' trailing SELECT. Storing it in nudID supplies the value written into the grid
                ' rows below and puts the form into existing-record mode.
                Me.nudID.Value = CDec(cmdSQL.ExecuteScalar())

                ' Grid rows are matched to PrimkeS by the composite of IDGlave (the grid's ID
                ' column), BrStavke and IDArtikla; only rows whose OdabirPrimka box is ticked are
                ' linked.
                If dgvPrimke.RowCount > 0 Then
                    For i = 0 To dgvPrimke.RowCount - 1
                        If dgvPrimke.Rows(i).Cells("OdabirPrimka").Value = True Then
                            sSQL = " UPDATE PrimkeS " & _
                                   " SET IDULRacuna = " & Me.nudID.Value & _
                                   " WHERE IDGlave = " & dgvPrimke.Rows(i).Cells("ID").Value & _
                                   " AND BrStavke = " & dgvPrimke.Rows(i).Cells("BrStavke").Value & _
                                   " AND IDArtikla = " & dgvPrimke.Rows(i).Cells("IDArtikla").Value
                            cmdSQL.CommandText = sSQL
                            cmdSQL.ExecuteNonQuery()
                        End If
                    Next
                End If
                ' Same linking for returns, keyed the same way and selected by the OdabirPovrat
                ' column.
                If dgvPovrat.RowCount > 0 Then
                    For i = 0 To dgvPovrat.RowCount - 1
                        If dgvPovrat.Rows(i).Cells("OdabirPovrat").Value = True Then
                            sSQL = " UPDATE PovratS " & _
                                   " SET IDULRacuna = " & Me.nudID.Value & _
                                   " WHERE IDGlave = " & dgvPovrat.Rows(i).Cells("ID").Value & _
                                   " AND BrStavke = " & dgvPovrat.Rows(i).Cells("BrStavke").Value & _
                                   " AND IDArtikla = " & dgvPovrat.Rows(i).Cells("IDArtikla").Value
                            cmdSQL.CommandText = sSQL
                            cmdSQL.ExecuteNonQuery()
                        End If
                    Next
                End If
            Else
                ' Only the amounts, the text fields and the last-change user and date are updated;
                ' MT, Godina, BrojDok, the partner and the date range keep their inserted values.
                sSQL = " UPDATE UlazniRacuni " & _
                       " SET BrojULRacuna = @BrojULRacuna" & _
                       ", IznosULRacuna = " & Replace(nudIznosRacuna.Value, ",", ".") & _
                       ", IznosPrimka = " & Replace(Me.nudIznosOdabranihPrimki.Value, ",", ".") & _
                       ", IznosPovrat = " & Replace(Me.nudIznosOdabranihPovrata.Value, ",", ".") & _
                       ", UkupniIznosPrimkaPovrat = " & Replace(Me.nudUkupnoPrimkePovrat.Value, ",", ".") & _
                       ", IznosOdobrenja = " & Replace(Me.nudIznosOdobrenja.Value, ",", ".") & _
                       ", RazlikaZaTemelj = " & Replace(Me.nudRazlikaZaTemelj.Value, ",", ".") & _
                       ", Odobrenje = @Odobrenje" & _
                       ", Napomena = @Napomena" & _
                       ", UserLast = @UserName" & _
                       ", DatumLast = '" & Format(Date.Now, "yyyy-MM-dd") & "'" & _
                       " where ID = " & Me.nudID.Value
                myTrans = myConnection.BeginTransaction
                cmdSQL.Transaction = myTrans
                cmdSQL.CommandText = sSQL
                cmdSQL.ExecuteNonQuery()

                ' In edit mode every unticked row shown in the grid gets IDULRacuna = 0, releasing
                ' it. Ticked rows are set by the loops after this If block.
                If dgvPrimke.RowCount > 0 Then
                    For i = 0 To dgvPrimke.RowCount - 1
                        If dgvPrimke.Rows(i).Cells("OdabirPrimka").Value = False Then
                            sSQL = " UPDATE PrimkeS " & _
                                   " SET IDULRacuna = 0" & _
                                   " WHERE IDGlave = " & dgvPrimke.Rows(i).Cells("ID").Value & _
                                   " AND BrStavke = " & dgvPrimke.Rows(i).Cells("BrStavke").Value & _
                                   " AND IDArtikla = " & dgvPrimke.Rows(i).Cells("IDArtikla").Value
                            cmdSQL.CommandText = sSQL
                            cmdSQL.ExecuteNonQuery()
                        End If
                    Next
                End If
                ' The same release step for unticked return rows.
                If dgvPovrat.RowCount > 0 Then
                    For i = 0 To dgvPovrat.RowCount - 1
                        If dgvPovrat.Rows(i).Cells("OdabirPovrat").Value = False Then
                            'Update vezu na ULRacuni
                            sSQL = " UPDATE PovratS " & _
                                   " SET IDULRacuna = 0" & _
                                   " WHERE IDGlave = " & dgvPovrat.Rows(i).Cells("ID").Value & _
                                   " AND BrStavke = " & dgvPovrat.Rows(i).Cells("BrStavke").Value & _
                                   " AND IDArtikla = " & dgvPovrat.Rows(i).Cells("IDArtikla").Value
                            cmdSQL.CommandText = sSQL
                            cmdSQL.ExecuteNonQuery()
                        End If
                    Next
                End If
            End If

            'Update u PrimkeS
            If dgvPrimke.RowCount > 0 Then
                ' Runs for both new and edited records, so every ticked row ends up with
                ' IDULRacuna equal to nudID. Example: header ID 57 and a ticked row with ID 12,
                ' BrStavke 3 and IDArtikla 900 give UPDATE PrimkeS SET IDULRacuna = 57 WHERE
                ' IDGlave = 12 AND BrStavke = 3 AND IDArtikla = 900.
                For i = 0 To dgvPrimke.RowCount - 1
                    If dgvPrimke.Rows(i).Cells("OdabirPrimka").Value = True Then
                        sSQL = " UPDATE PrimkeS " & _
                               " SET IDULRacuna = " & Me.nudID.Value & _
                               " WHERE IDGlave = " & dgvPrimke.Rows(i).Cells("ID").Value & _
                               " AND BrStavke = " & dgvPrimke.Rows(i).Cells("BrStavke").Value & _
                               " AND IDArtikla = " & dgvPrimke.Rows(i).Cells("IDArtikla").Value
                        cmdSQL.CommandText = sSQL
                        cmdSQL.ExecuteNonQuery()
                    End If
                Next
            End If
            'Update u PovratS
            If dgvPovrat.RowCount > 0 Then
                ' The same final linking pass for ticked return rows.
                For i = 0 To dgvPovrat.RowCount - 1
                    If dgvPovrat.Rows(i).Cells("OdabirPovrat").Value = True Then
                        sSQL = " UPDATE PovratS " & _
                               " SET IDULRacuna = " & Me.nudID.Value & _
                               " WHERE IDGlave = " & dgvPovrat.Rows(i).Cells("ID").Value & _
                               " AND BrStavke = " & dgvPovrat.Rows(i).Cells("BrStavke").Value & _
                               " AND IDArtikla = " & dgvPovrat.Rows(i).Cells("IDArtikla").Value
                        cmdSQL.CommandText = sSQL
                        cmdSQL.ExecuteNonQuery()
                    End If
                Next
            End If
            ' Commit runs only after every statement has succeeded. Any exception before this
            ' point goes to the catch block, which rolls back the header and all link changes
            ' together.
            cmdSQL.Transaction.Commit()
            Poruka(ml_string(3296, "PODACI SPREMLJENI"))
        Catch ex As Exception
            ' A rolled-back insert leaves no row, so nudID is reset to 0 and the next click
            ' inserts again instead of updating a missing ID. An edited record keeps its ID.
            If bNovi Then Me.nudID.Value = 0
            cmdSQL.Transaction.Rollback()
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbNewLine & ex.Message, ml_string(5513, "PROVJERA ULAZNIH RAČUNA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnZakljuci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZakljuci.Click
        If DozvolaOK(126, gUserID, True) = False Then Exit Sub
    End Sub
    Private Sub btnBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisi.Click
        ' Acts only when the button caption equals the localized "Briši" text and returns silently
        ' otherwise. It then requires permission 125, the same code used for editing, and a Yes to
        ' the confirmation.
        If btnBrisi.Text <> ml_string(296, "Briši") Then Exit Sub
        If DozvolaOK(125, gUserID, True) = False Then Exit Sub
        If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(3350, "Brisanje dokumenta"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Dim sSQL As String = ""
        Dim sSQL2 As String = ""
        Dim sSQL3 As String = ""
        Dim cmdSQL As New SqlClient.SqlCommand(sSQL, myConnection)
        Dim dt As DataTable = New DataTable()
        Dim myTrans As SqlClient.SqlTransaction
        Try
            ' All three statements are keyed by nudID: the header row is deleted, then every
            ' PrimkeS and PovratS row pointing at it is reset to 0. One transaction makes them
            ' succeed or fail together.
            sSQL = "Delete from UlazniRacuni where ID = " & nudID.Value
            sSQL2 = "Update PrimkeS SET IDULRacuna = 0 WHERE IDULRacuna = " & nudID.Value
            sSQL3 = "Update PovratS SET IDULRacuna = 0 WHERE IDULRacuna = " & nudID.Value
            myTrans = myConnection.BeginTransaction
            cmdSQL.Transaction = myTrans
            cmdSQL.CommandText = sSQL
            cmdSQL.ExecuteNonQuery()
            cmdSQL.CommandText = sSQL2
            cmdSQL.ExecuteNonQuery()
            cmdSQL.CommandText = sSQL3
            cmdSQL.ExecuteNonQuery()
            cmdSQL.Transaction.Commit()
            ' After the commit, PrikaziUlazniRacun is called and both grid data sources are
            ' cleared, so the deleted document's rows are no longer shown.
            Call PrikaziUlazniRacun()
            Me.dgvPrimke.DataSource = Nothing
            Me.dgvPovrat.DataSource = Nothing
            Poruka(ml_string(5514, "DOKUMENT OBRISAN"))
        Catch ex As Exception
            ' Undoes whichever of the three statements had already run before the failure.
            cmdSQL.Transaction.Rollback()
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5515, "GREŠKA PRI BRISANJU ULAZNOG RAČUNA !") & vbNewLine & ex.Message, ml_string(5513, "PROVJERA ULAZNIH RAČUNA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
