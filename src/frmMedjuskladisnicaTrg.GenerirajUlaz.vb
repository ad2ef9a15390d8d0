' Holds the warehouse-transfer form's handlers for deleting a line, saving the header and
' generating an incoming document from the current outgoing one, plus the lookup that numbers that
' incoming document. Deleting and saving first ask SmijeDOK_NaBazi whether the document may be
' worked on in this database. They pass the receiving warehouse and "ULAZ" when chkUlaz is ticked,
' and the sending warehouse and "IZLAZ" otherwise. All SQL runs on the shared myConnection, which
' must already be open for ExecuteNonQuery to succeed. Generation gets its sequence number from
' PrikaziBrojDokUlaz and ZadnjaMedjuskladisnicaUlaz, writes the header and lines, and passes the
' new ID to ZakljuciMedjuskladisnicu.
Partial Public Class frmMedjuskladisnicaTrg
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub dgvMedjuskl_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvMedjuskl.KeyDown

        If Not SmijeDOK_NaBazi(IIf(chkUlaz.Checked, cboDopremno.SelectedValue, cboOtpremno.SelectedValue), IIf(chkUlaz.Checked, "ULAZ", "IZLAZ")) Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        If e.KeyCode = Windows.Forms.Keys.Delete Then

            ' Deletion is allowed only while btnZakljuci is enabled, so lines can be removed only
            ' in the same state in which the document can still be closed.
            If Not btnZakljuci.Enabled Then
                Exit Sub
            End If
            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(4183, "Brisanje stavke"), System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            Try
                Dim DeleteQuery As String
                DeleteQuery = "DELETE FROM MedjusklS where IDGlave=" & nudIDMed.Value & " and BrStavke=" & dgvMedjuskl.SelectedRows(0).Cells("BrStavke").Value & ";" & _
                                "UPDATE MedjusklS set BrStavke=BrStavke-1 where IDGlave=" & nudIDMed.Value & " and BrStavke >" & dgvMedjuskl.SelectedRows(0).Cells("BrStavke").Value

                Dim cmDelete As New SqlClient.SqlCommand(DeleteQuery, myConnection)
                cmDelete.CommandText = DeleteQuery
                cmDelete.ExecuteNonQuery()

                ' The grid index is cleared before the lines are reloaded and a blank entry line
                ' is prepared, so the view matches the renumbered rows.
                nudGridIndex.Value = -1
                PrikaziStavke()
                NovaStavka()
                txtEAN.Focus()
            Catch ex As Exception
                Poruka(ml_string(3362, "GREŠKA PRI BRISANJU ! (") & ex.Message & ")")
            End Try

        End If

    End Sub

    Private Sub dgvMedjuskl_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMedjuskl.CellContentClick

    End Sub

    Private Sub btnUpdateGlave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateGlave.Click
        If Not SmijeDOK_NaBazi(IIf(chkUlaz.Checked, cboDopremno.SelectedValue, cboOtpremno.SelectedValue), IIf(chkUlaz.Checked, "ULAZ", "IZLAZ")) Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(4564, "Ažuriranje zaglavlja"), System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            Dim UpdateKomanda As String = ""
            Dim cmUpdateBr As New SqlClient.SqlCommand(UpdateKomanda, myConnection)

            ' Only the warehouse opposite the one chkUlaz points at is rewritten. An incoming
            ' document updates Otpremno, and an outgoing one updates Dopremno, along with the date
            ' and note.
            If chkUlaz.Checked Then
                UpdateKomanda = "Update MedjusklG SET Otpremno=" & cboOtpremno.SelectedValue & " ,Datum='" & Format(dtpDatum.Value, "yyyy-MM-dd") & "' , Napomena=@Napomena where ID=" & nudIDMed.Value
            Else
                UpdateKomanda = "Update MedjusklG SET Dopremno=" & cboDopremno.SelectedValue & " ,Datum='" & Format(dtpDatum.Value, "yyyy-MM-dd") & "' , Napomena=@Napomena where ID=" & nudIDMed.Value
            End If
            cmUpdateBr.CommandText = UpdateKomanda
            ' The note goes in as a parameter, so its free text is never spliced into the SQL
            ' string.
            cmUpdateBr.Parameters.AddWithValue("@Napomena", txtNapomena.Text)
            cmUpdateBr.ExecuteNonQuery()
            nudBroj.Focus()
            Poruka(ml_string(3364, "ZAGLAVLJE DOKUMENTA USPJEŠNO AŽURIRANO"))
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4565, "Greška pri ažuriranju zaglavlja dokumenta."), ml_string(4555, "Trgovačka međuskladišnica"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cboDopremno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDopremno.SelectedIndexChanged

    End Sub

    Private Sub btnGenerirajUlaz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerirajUlaz.Click

        ' GetSetting returns "1" when the setting is missing, so a machine without this setting is
        ' also blocked from manual generation.
        If GetSetting("Bratenex", "OM", "Aplikacija", "1") = "1" Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4566, "MEĐUSKLADIŠNI ULAZ SE GENERIRA AUTOMATSKI.") + vbNewLine + ml_string(4567, "NISTE U MOGUĆNOSTI KREIRATI MEĐUSKLADIŠNI ULAZ."), ml_string(4568, "PROVJERA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Generation stops when ZBO_Z gives no value for the receiving warehouse, because that
        ' value is later written into the header's Z column.
        If ZBO_Z(cboDopremno.SelectedValue) = CStr(Nothing) Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If

        If Not chkKonsignacija.Checked Then
            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4569, "ŽELITE LI GENERIRATI MEĐUSKLADIŠNI ULAZ ?"), ml_string(4570, "TRGOVAČKA MEĐUSKLADIŠNICA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        Else
            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4571, "ŽELITE LI GENERIRATI MEĐUSKLADIŠNI ULAZ KONSIGNACIJA ?"), ml_string(4572, "TRGOVAČKA MEĐUSKLADIŠNICA KONSIGNACIJA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        Dim GlavaBRKomanda As String = ""
        Dim cmBrGlave As New SqlClient.SqlCommand(GlavaBRKomanda, myConnection)

        Dim dtZaglavlje As New DataTable
        Dim dtStavke As New DataTable
        Dim BrojGraske As Long = 0
        Dim Broj As Long = 0
        Dim LongBRDok As Long
        Dim Vrsta As Integer
        Try

            ' The new header stores the source ID in IDOrg, so any existing row with that IDOrg
            ' means an incoming document was already generated from this one.
            dtZaglavlje = SelectResult("Select * from MedjusklG where IDOrg=" & nudIDMed.Value, Nothing, True)

            If dtZaglavlje.Rows.Count > 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4573, "ZA ODABRANI MEĐUSKLADIŠNI IZLAZ VEĆ POSTOJI AUTOMATSKI GENERIRANI ULAZ"), ml_string(4574, "TRGOVAČKI MEĐUSKLADIŠNI IZLAZ"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' nudSpremanje is set only while the number is fetched. The Catch block also clears
            ' it, so it does not stay set if the lookup throws.
            nudSpremanje = True

            BrojGraske = PrikaziBrojDokUlaz()

            nudSpremanje = False

            ' Vrsta becomes one digit of the document ID, and chkKonsignacija also picks
            ' VrstaSkladista 'K' or 'T' in the header and the numbering query.
            If chkKonsignacija.Checked Then
                Vrsta = 2
            Else
                Vrsta = 1
            End If

            Dim PoslovnoGodina As String = nudGodina.Value
            ' The ID joins a 5-digit receiving warehouse, characters 3 and 4 of the year, a fixed
            ' 1, Vrsta, and a 9-digit sequence. With Dopremno 12, year characters "31", Vrsta 1
            ' and sequence 7, this gives "000123111000000007", which converts to the Long
            ' 123111000000007, dropping the leading zeros.
            LongBRDok = cboDopremno.SelectedValue.ToString.PadLeft(5, "0") & _
            Mid(PoslovnoGodina, 3, 2).PadLeft(2, "0") & _
            1 & _
            Vrsta & _
            BrojGraske.ToString.PadLeft(9, "0")

            ' IDENTITY_INSERT lets the composed LongBRDok be stored as the explicit ID. The header
            ' is written as incoming (Ulaz=1), not closed, not cancelled, and stamped with the
            ' current user and time.
            GlavaBRKomanda = "SET IDENTITY_INSERT MedjuSklG ON; INSERT INTO MedjuSklG " & _
            "(ID, Otpremno, Dopremno, Godina, RBMedjuSkl, Datum, Ulaz, Napomena, Zakljuceno, Storno, VrstaSkladista, " & _
            "UserOrg, DatumOrg, Z, ExportZaklj, ExportStorno,IDOrg) " & _
            " VALUES (" & CStr(LongBRDok) & "," & cboOtpremno.SelectedValue & "," & cboDopremno.SelectedValue & "," & nudGodina.Value & "," & BrojGraske & "," & _
            "'" & Format(dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") & "',1," & _
            "@Napomena,0,0,'" & IIf(chkKonsignacija.Checked, "K", "T") & "'," & _
            "@UserOrg,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & _
            ZBO_Z(cboDopremno.SelectedValue) & ",0,0," & nudIDMed.Value & ") ; SET IDENTITY_INSERT MedjuSklG OFF "

            ' The header and the lines below run in one transaction, so a failure leaves no
            ' incomplete document behind.
            Call New SqlClient.SqlCommand("BEGIN TRAN", myConnection).ExecuteNonQuery()
            cmBrGlave.CommandText = GlavaBRKomanda
            cmBrGlave.Parameters.AddWithValue("@Napomena", txtNapomena.Text)
            cmBrGlave.Parameters.AddWithValue("@UserOrg", My.User.Name)
            cmBrGlave.ExecuteNonQuery()

            ' The source lines are read again by the outgoing document's ID. Each line is copied
            ' under the new ID and keeps its BrStavke.
            dtStavke = SelectResult("Select * from MedjusklS where IDGlave=" & nudIDMed.Value, Nothing, True)

            Dim StavkeKomanda As String

            For i As Integer = 0 To dtStavke.Rows.Count - 1
                ' Each article is translated for the receiving warehouse through PretvoreniArtikl,
                ' and the original ID is kept in IDArtiklaUlaz. Decimal values are written with
                ' commas replaced by dots, so a culture-formatted 12,5 becomes the SQL literal
                ' 12.5.
                StavkeKomanda = "INSERT INTO MedjuSklS (IDGlave, BrStavke, IDArtikla, Kolicina, NC, Marza, MarzaIznos, " & _
                    "PDVID, PDVStopa, PDVIznos, Ambalaza, MPC, EAN, IDArtiklaUlaz, VPCInterna " & _
                    ") VALUES (" & CStr(LongBRDok) & "," & dtStavke.Rows(i)("BrStavke") & "," & PretvoreniArtikl(cboDopremno.SelectedValue, dtStavke.Rows(i)("IDArtikla")) & "," & _
                    Replace(dtStavke.Rows(i)("Kolicina"), ",", ".") & "," & Replace(dtStavke.Rows(i)("NC"), ",", ".") & "," & Replace(dtStavke.Rows(i)("Marza"), ",", ".") & "," & _
                    Replace(dtStavke.Rows(i)("MarzaIznos"), ",", ".") & "," & dtStavke.Rows(i)("PDVID") & "," & Replace(dtStavke.Rows(i)("PDVStopa"), ",", ".") & "," & _
                    Replace(dtStavke.Rows(i)("PDVIznos"), ",", ".") & "," & Replace(dtStavke.Rows(i)("Ambalaza"), ",", ".") & "," & Replace(dtStavke.Rows(i)("MPC"), ",", ".") & _
                    ",'" & EANArtikla(PretvoreniArtikl(cboDopremno.SelectedValue, dtStavke.Rows(i)("IDArtikla"))) & _
                    "'," & dtStavke.Rows(i)("IDArtikla") & "," & Replace(dtStavke.Rows(i)("VPCInterna"), ",", ".") & ")"
                cmBrGlave.CommandText = StavkeKomanda
                cmBrGlave.ExecuteNonQuery()
            Next
            ' ZakljuciMedjuskladisnicu runs only after COMMIT, so it works on a header and lines
            ' that are already stored.
            Call New SqlClient.SqlCommand("COMMIT", myConnection).ExecuteNonQuery()
            ZakljuciMedjuskladisnicu(LongBRDok, False, True, chkKonsignacija.Checked)

        Catch ex As Exception
            ' The rollback is guarded by connection state and @@TRANCOUNT. A failure before BEGIN
            ' TRAN therefore has nothing to undo and causes no second error.
            If myConnection.State = ConnectionState.Open Then Call New SqlClient.SqlCommand("IF @@TRANCOUNT > 0 ROLLBACK", myConnection).ExecuteNonQuery()
            nudSpremanje = False
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4575, "GREŠKA PRI KREIRANJU TRGOVAČKOG MEĐUSKLADIŠNOG ULAZA"), ml_string(4570, "TRGOVAČKA MEĐUSKLADIŠNICA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

    ''' <summary>
    ''' Returns the next incoming sequence number, one above the highest already used.
    ''' </summary>
    Private Function PrikaziBrojDokUlaz() As Long
        Try
            ' If the lookup throws, the exception is passed on to the caller.
            Return ZadnjaMedjuskladisnicaUlaz() + 1
        Catch ex As Exception
            Throw
        End Try
    End Function

    Private Function ZadnjaMedjuskladisnicaUlaz() As Long
        Try
            ' The highest RBMedjuskl is taken only among incoming documents of the same kind (K or
            ' T), the same receiving warehouse and the same year, so each such group is numbered
            ' on its own.
            Dim UlazGod As DataTable = SelectResult("Select Max(RBMedjuskl) as Br from MedjusklG where VrstaSkladista = '" & IIf(chkKonsignacija.Checked, "K", "T") & "' and Dopremno = " & cboDopremno.SelectedValue & " And Godina = " & nudGodina.Value & " and Ulaz = 1 ", Nothing, True)

            ' MAX over no rows gives NULL, which is mapped to 0 so that the first document in a
            ' group gets number 1.
            If IsDBNull(UlazGod.Rows(0).Item("Br")) Then
                ZadnjaMedjuskladisnicaUlaz = 0
            Else
                ZadnjaMedjuskladisnicaUlaz = UlazGod.Rows(0).Item("Br")
            End If

            UlazGod = Nothing

        Catch ex As Exception
            Throw
        End Try
    End Function

End Class
