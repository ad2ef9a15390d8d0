' The grid click handler sends clicks in column 7 to a document preview for the selected row and
' clicks in column 6 to document activation. AktivirajCjenik moves prepared price-list rows from
' CjenikPriprema into the live Cjenik table for one cost centre (MT) and till (Kasa), after first
' trying AzurirajCjenikUCentrali. For each till it deletes the live rows of the affected articles,
' inserts the prepared rows dated up to the cutoff, and deletes the used prepared rows only if the
' central update succeeded. All of this runs in one transaction on the shared myConnection. With
' OtvaranjeDana set, the tills are read from Brivovik and the mKasa argument is ignored.
Imports SmartOffice.modSmartOffice
Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class frmPristigliPodaci
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub dgvPristigliPodaci_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPristigliPodaci.CellContentClick
        ' An empty grid exits here, so the SelectedRows lookups below never run on no rows.
        If dgvPristigliPodaci.RowCount = 0 Then Exit Sub
        'Za prikaz dokumenata
        If e.ColumnIndex = 7 Then
            Try
                ' Reads the first selected row, not e.RowIndex; if nothing is selected, or
                ' PrikazDokumenta fails, the exception becomes an error box.
                PrikazDokumenta(dgvPristigliPodaci.SelectedRows(0).Cells("Naziv").Value, dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value, dgvPristigliPodaci.SelectedRows(0).Cells("VrstaSkladista").Value)
            Catch ex As Exception
                XtraMessageBox.Show(ex.Message, ml_string(3143, "PRISTIGLI PODACI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
        ' This branch has no Try, so errors from AktivirajDokumente reach the caller of the event.
        If e.ColumnIndex = 6 Then 'Za aktiviranje dokumenata
            AktivirajDokumente()
        End If
    End Sub

    Sub AktivirajCjenik(ByVal mMT As Long, ByVal mKasa As Long, Optional ByVal OtvaranjeDana As Boolean = False)
        ' One command is reused for every statement and every till, so its Transaction and
        ' Parameters are reset before each use.
        Dim myCommand As SqlCommand = New SqlCommand("", myConnection)
        Dim myTrans As SqlTransaction = Nothing
        Dim src As DataTable
        ' Cutoff date: only prepared rows with DatumOd on or before it are activated; later-dated
        ' rows stay in CjenikPriprema for a later run.
        Dim DatumCjenika As DateTime = ZBO_Datum(mMT)
        Dim CjenikUCentrali As Boolean = False
        Dim dtBrivovik As DataTable = Nothing
        If OtvaranjeDana = True Then
            dtBrivovik = SelectResult("Select BrBrivovik from Brivovik where MT=" & mMT, Nothing, True)
            ' If no till is configured, nothing is changed and the method ends after the message.
            If dtBrivovik.Rows.Count = 0 Then
                XtraMessageBox.Show(ml_string(5429, "ZA ODABRANO MJESTO TROŠKA NISU POSTAVLJENI PODACI BLAGAJNE!"), ml_string(5430, "AKTIVIRANJE CJENIKA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            For ii As Integer = 0 To dtBrivovik.Rows.Count - 1
                mKasa = dtBrivovik.Rows(ii).Item("BrBrivovik")
                ' Reset for each till, so one till's central success never lets another till's
                ' prepared rows be deleted.
                CjenikUCentrali = False
                Try
                    ' A False result or an exception leaves the flag False; local activation still
                    ' goes on, but the prepared rows are kept.
                    If AzurirajCjenikUCentrali(mMT, mKasa, 0L, 0L) = False Then
                        XtraMessageBox.Show(ml_string(5431, "GREŠKA PRI AŽURIRANJU CJENIKA U CENTRALI"), ml_string(3143, "PRISTIGLI PODACI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        CjenikUCentrali = True
                    End If
                Catch ex As Exception
                    XtraMessageBox.Show(ml_string(5431, "GREŠKA PRI AŽURIRANJU CJENIKA U CENTRALI") + vbNewLine + ex.Message, ml_string(3143, "PRISTIGLI PODACI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
                Try
                    'Primjeni promjene u Blagajnu
                    src = SelectResult("Select * from CjenikPriprema WHERE MT = " & mMT & " and Kasa=" & mKasa, Nothing, True)
                    ' Each till gets its own transaction; a failure rolls back only that till and
                    ' the loop moves to the next.
                    myTrans = myConnection.BeginTransaction
                    myCommand.Transaction = myTrans
                    If src.Rows.Count > 0 Then
                        For i As Integer = 0 To src.Rows.Count - 1
                            ' Deleting by IDArtikla alone removes every live price row of that
                            ' article for this MT/Kasa, so after the insert only the prepared
                            ' prices remain; an article dated one day after the cutoff is left
                            ' untouched.
                            If src.Rows(i).Item("DatumOd") <= DatumCjenika Then
                                Dim strSql As String = "DELETE FROM Cjenik WHERE MT = " & mMT & " and Kasa=" & mKasa & " and IDArtikla=" & src.Rows(i).Item("IDArtikla")
                                myCommand.CommandText = strSql
                                myCommand.ExecuteNonQuery()
                            End If
                        Next
                    End If
                    Dim strsql2 As String

                    ' Copies every qualifying prepared row in one statement; the cutoff is
                    ' compared as a yyyy-MM-dd literal and the activation time is the current
                    ' clock, formatted the same way.
                    strsql2 = "INSERT INTO Cjenik  (MT, Kasa, IDArtikla, MPC1, MPC2, MPC3, MPC4, MPC5, NC, Rabat, UserKreiranja, DatumKreiranja, UserAktiviranja, DatumAktiviranja, OtvorenaCijena) " & _
                    " SELECT MT, Kasa, IDArtikla, MPC1, MPC2, MPC3, MPC4, MPC5, NC, Rabat, UserKreiranja, DatumKreiranja, @UserAktiviranja as  UserAktiviranja, '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' as DatumAktiviranja, OtvorenaCijena" & _
                    " FROM CjenikPriprema  " & _
                    " WHERE MT = " & mMT & " and Kasa=" & mKasa & " and DatumOd <= '" & Format(DatumCjenika, "yyyy-MM-dd") & "'"
                    myCommand.CommandText = strsql2
                    ' Needed because the command is reused across tills; adding @UserAktiviranja a
                    ' second time would fail.
                    myCommand.Parameters.Clear()
                    myCommand.Parameters.AddWithValue("@UserAktiviranja", My.User.Name)
                    myCommand.ExecuteNonQuery()

                    ' Prepared rows are removed only when the central copy is known to be updated,
                    ' so a failed central update can be retried from the same rows.
                    If CjenikUCentrali = True Then
                        If src.Rows.Count > 0 Then
                            For i As Integer = 0 To src.Rows.Count - 1
                                If src.Rows(i).Item("DatumOd") <= DatumCjenika Then
                                    ' Matches all five prices, with any decimal comma turned into
                                    ' a dot for the SQL literal (12,50 becomes 12.50); a prepared
                                    ' row is removed only if its prices still equal the ones read
                                    ' into src.
                                    Dim strSql As String = "DELETE FROM CjenikPriprema WHERE MT = " & mMT & " and Kasa=" & mKasa & " and IDArtikla=" & src.Rows(i).Item("IDArtikla") & " and MPC1=" & Replace(src.Rows(i).Item("MPC1"), ",", ".") & " and MPC2=" & Replace(src.Rows(i).Item("MPC2"), ",", ".") & " and MPC3=" & Replace(src.Rows(i).Item("MPC3"), ",", ".") & " and MPC4=" & Replace(src.Rows(i).Item("MPC4"), ",", ".") & " and MPC5=" & Replace(src.Rows(i).Item("MPC5"), ",", ".")
                                    myCommand.CommandText = strSql
                                    myCommand.ExecuteNonQuery()
                                End If
                            Next
                        End If
                    End If

                    myTrans.Commit()
                    Call Poruka(ml_string(5432, "AKTIVIRANJE CJENIKA USPJEŠNO !"))
                    Application.DoEvents()
                Catch ex As Exception
                    ' After a commit the transaction's Connection is Nothing, so an error raised
                    ' after committing does not try a second rollback.
                    If myTrans IsNot Nothing AndAlso myTrans.Connection IsNot Nothing Then myTrans.Rollback()
                    XtraMessageBox.Show(ml_string(3660, "Greška kod aktiviranja cjenika.") + vbNewLine + ex.Message, ml_string(231, "Cjenik"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Next

        Else
            ' Single-till path: uses the mKasa passed in.
            Try
                ' Unlike the day-opening path, a False result here shows no message and only
                ' leaves CjenikUCentrali False.
                If AzurirajCjenikUCentrali(mMT, mKasa, 0L, 0L) = True Then
                    CjenikUCentrali = True
                End If
            Catch ex As Exception
                XtraMessageBox.Show(ml_string(5431, "GREŠKA PRI AŽURIRANJU CJENIKA U CENTRALI") + vbNewLine + ex.Message, ml_string(3143, "PRISTIGLI PODACI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Try
                src = SelectResult("Select * from CjenikPriprema WHERE MT = " & mMT & " and Kasa=" & mKasa, Nothing, True)
                ' With nothing prepared, the method ends before opening a transaction; the central
                ' update above has already been attempted.
                If src.Rows.Count = 0 Then Exit Sub
                myTrans = myConnection.BeginTransaction
                myCommand.Transaction = myTrans
                ' Always true at this point, because the empty case has already exited.
                If src.Rows.Count > 0 Then
                    For i As Integer = 0 To src.Rows.Count - 1
                        If src.Rows(i).Item("DatumOd") <= DatumCjenika Then
                            Dim strSql As String = "DELETE FROM Cjenik WHERE MT = " & mMT & " and Kasa=" & mKasa & " and IDArtikla=" & src.Rows(i).Item("IDArtikla")
                            myCommand.CommandText = strSql
                            myCommand.ExecuteNonQuery()
                        End If
                    Next
                End If
                Dim strsql2 As String

                strsql2 = "INSERT INTO Cjenik  (MT, Kasa, IDArtikla, MPC1, MPC2, MPC3, MPC4, MPC5, NC, Rabat, UserKreiranja, DatumKreiranja, UserAktiviranja, DatumAktiviranja, OtvorenaCijena) " & _
                " SELECT MT, Kasa, IDArtikla, MPC1, MPC2, MPC3, MPC4, MPC5, NC, Rabat, UserKreiranja, DatumKreiranja, @UserAktiviranja as  UserAktiviranja, '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' as DatumAktiviranja, OtvorenaCijena" & _
                " FROM CjenikPriprema  " & _
                " WHERE MT = " & mMT & " and Kasa=" & mKasa & " and DatumOd <= '" & Format(DatumCjenika, "yyyy-MM-dd") & "'"
                myCommand.CommandText = strsql2
                myCommand.Parameters.Clear()
                myCommand.Parameters.AddWithValue("@UserAktiviranja", My.User.Name)
                myCommand.ExecuteNonQuery()

                ' Same rule as the day-opening path: without a confirmed central update the
                ' prepared rows stay.
                If CjenikUCentrali = True Then
                    If src.Rows.Count > 0 Then
                        For i As Integer = 0 To src.Rows.Count - 1
                            If src.Rows(i).Item("DatumOd") <= DatumCjenika Then
                                Dim strSql As String = "DELETE FROM CjenikPriprema WHERE MT = " & mMT & " and Kasa=" & mKasa & " and IDArtikla=" & src.Rows(i).Item("IDArtikla") & " and MPC1=" & Replace(src.Rows(i).Item("MPC1"), ",", ".") & " and MPC2=" & Replace(src.Rows(i).Item("MPC2"), ",", ".") & " and MPC3=" & Replace(src.Rows(i).Item("MPC3"), ",", ".") & " and MPC4=" & Replace(src.Rows(i).Item("MPC4"), ",", ".") & " and MPC5=" & Replace(src.Rows(i).Item("MPC5"), ",", ".")
                                myCommand.CommandText = strSql
                                myCommand.ExecuteNonQuery()
                            End If
                        Next
                    End If
                End If

                ' The delete, insert and cleanup for this till become visible together only here.
                myTrans.Commit()
                Call Poruka(ml_string(5432, "AKTIVIRANJE CJENIKA USPJEŠNO !"))
                Application.DoEvents()
            Catch ex As Exception
                ' Rolls back the deletes and inserts done so far, so Cjenik is never left with
                ' articles removed but not reinserted.
                If myTrans IsNot Nothing AndAlso myTrans.Connection IsNot Nothing Then myTrans.Rollback()
                XtraMessageBox.Show(ml_string(3660, "Greška kod aktiviranja cjenika.") + vbNewLine + ex.Message, ml_string(231, "Cjenik"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub
End Class
