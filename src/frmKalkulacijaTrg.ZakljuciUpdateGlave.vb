' Handles the editing actions of a trade calculation form: deleting a line with the Delete key,
' showing a clicked line with its prices for other countries, saving header fields, and closing
' the whole document. All database work uses the shared myConnection, and the current document and
' line are read from form controls: nudIDKalk, nudRB, nudIDPrimke and nudIDArtikla. When the
' linked-receipt mode is on, line deletions and header updates are repeated on the receipt tables.
' That mode comes from DictPostavkeRadaMT for the selected MT when remote connections exist, and
' from the saved PrimkaKalkulacija setting otherwise. Line deletion and header saving run only
' while btnZakljuci is enabled.
Imports ADODB
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Partial Public Class frmKalkulacijaTrg
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub DataGridView1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dgvKalkulacija.KeyDown
        ' Only the Delete key is blocked when the document may not be made on this database. Other
        ' keys fall through to the checks below.
        If e.KeyCode = Keys.Delete AndAlso Not modVI_Postavke.SmijeDOK_NaBazi(cboMT.SelectedValue, "KALK_TRG") Then
            Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        '================================================================================
        If btnZakljuci.Enabled = False Then
            ' Any key exits here while the close button is disabled, so lines cannot be deleted
            ' from such a document.
            Exit Sub
        End If

        If e.KeyCode = Keys.Delete Then
            If DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3349, "Jeste li sigurni ?"), MLString.ml_string(4183, "Brisanje stavke"),
                                                          MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

            ' The command text given here is set again, unchanged, before the first execute. The
            ' connection must already be open, because BeginTransaction is called on it directly.
            Dim SQLC As New SqlClient.SqlCommand("Delete from KalkulacijeS where ID=" & Me.nudIDKalk.Value & " and RB=" & Me.nudRB.Value, myConnection)
            Dim SQLT As SqlClient.SqlTransaction = Nothing
            Try
                ' Every delete and renumber below runs in this one transaction. If any statement
                ' fails, the rollback in the Catch leaves both the line numbering and the receipt
                ' lines as they were.
                SQLT = myConnection.BeginTransaction
                SQLC.Transaction = SQLT
                SQLC.CommandText = "Delete from KalkulacijeS where ID=" & Me.nudIDKalk.Value & " and RB=" & Me.nudRB.Value
                SQLC.ExecuteNonQuery()

                ' PrimkeS lines are matched by IDGlave equal to the linked receipt ID and BrStavke
                ' equal to RB. The renumbering below relies on that pairing.
                Dim imaPrimku As Boolean = If(OvaBaza.ImaUdaljeneKonekcije, CBool(DictPostavkeRadaMT.Item(cboMT.SelectedValue).MT_PRIMKAKALKULACIJA), GetSetting("Bratenex", "OM", "PrimkaKalkulacija", "0") = "1")
                ' The receipt line is removed only in linked-receipt mode. It is found through the
                ' receipt header ID and a line number equal to the deleted RB.
                If imaPrimku Then
                    SQLC.CommandText = "Delete from PrimkeS where IDGlave=" & Me.nudIDPrimke.Value & " and BrStavke=" & Me.nudRB.Value
                    SQLC.ExecuteNonQuery()
                End If

                SQLC.CommandText = "Update KalkulacijeS SET RB=RB-1 where ID=" & Me.nudIDKalk.Value & " and RB>" & Me.nudRB.Value
                SQLC.ExecuteNonQuery()

                If imaPrimku Then
                    ' The same shift on the receipt lines keeps each BrStavke equal to its
                    ' calculation line's RB.
                    SQLC.CommandText = "Update PrimkeS SET BrStavke=BrStavke-1 where IDGlave=" & Me.nudIDPrimke.Value & " and BrStavke>" & Me.nudRB.Value
                    SQLC.ExecuteNonQuery()
                End If

                ' The line's country prices go with it, and those of the later lines follow their
                ' renumbered lines.
                SQLC.Parameters.AddWithValue("@ID", Me.nudIDKalk.Value)
                SQLC.Parameters.AddWithValue("@RB", Me.nudRB.Value)
                ' The earlier statements are plain text and ignore these parameters. These two
                ' statements use them, again deleting before shifting so no renumbered row is
                ' caught by the delete.
                SQLC.CommandText = "Delete from KalkulacijeS_Drzave where ID=@ID and RB=@RB"
                SQLC.ExecuteNonQuery()
                SQLC.CommandText = "Update KalkulacijeS_Drzave SET RB=RB-1 where ID=@ID and RB>@RB"
                SQLC.ExecuteNonQuery()

                ' The commit goes through SQLC.Transaction, which is the SQLT transaction started
                ' above.
                SQLC.Transaction.Commit()

                SQLC = Nothing
                SQLT = Nothing
                ' Reloads the grid with the same choice as imaPrimku: PrikaziStavke2 in
                ' linked-receipt mode, and PrikaziStavke otherwise.
                If OvaBaza.ImaUdaljeneKonekcije Then
                    If DictPostavkeRadaMT.Item(cboMT.SelectedValue).MT_PRIMKAKALKULACIJA Then
                        PrikaziStavke2() 'ucitaj stavke kalkulacije
                    Else
                        PrikaziStavke() 'ucitaj stavke kalkulacije
                    End If

                Else
                    If GetSetting("Bratenex", "OM", "PrimkaKalkulacija", "0") = "1" Then
                        PrikaziStavke2() 'ucitaj stavke kalkulacije
                    Else
                        PrikaziStavke() 'ucitaj stavke kalkulacije
                    End If

                End If

                ' After the reload, the form is set up for a new line and focus returns to the EAN
                ' box.
                NovaStavka()
                txtEAN.Focus()


            Catch ex As Exception
                ' SQLT is still Nothing if BeginTransaction itself failed, so it is rolled back
                ' only when it exists.
                If SQLT IsNot Nothing Then SQLT.Rollback()
                SQLC = Nothing
                SQLT = Nothing
                DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3453, "GREŠKA !!!") & vbNewLine & ex.Message, MLString.ml_string(4183, "Brisanje stavke"),
                                                           MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try


        End If

    End Sub

    ''' <summary>
    ''' Loads the selected grid line into the edit fields. An empty grid or no selected row leaves
    ''' the fields as they are.
    ''' </summary>
    Private Sub DataGridView1_Click(sender As Object, e As System.EventArgs) Handles dgvKalkulacija.Click
        If dgvKalkulacija.RowCount = 0 Then
            Exit Sub
        End If

        If dgvKalkulacija.SelectedRows.Count = 0 Then
            Exit Sub
        End If

        ' The EAN box stays disabled while an existing line is shown. In this file it is
        ' re-enabled only at the end of btnZakljuci_Click.
        txtEAN.Enabled = False

        PrikaziStavku()

        ' This runs after PrikaziStavku and uses whatever nudIDKalk, nudRB and nudIDArtikla hold
        ' at that point.
        UcitajMPC_DrugeDrzave()

    End Sub

    ''' <summary>
    ''' Fills dgvMPCDrzave with the retail price for each country stored for the current
    ''' calculation, line and item, adding each country's name through the join with Drzave. It then
    ''' clears the grid selection and resets nudMPC2 to 0, so no country price starts out selected.
    ''' If the query fails, a message is shown and the grid keeps its previous source.
    ''' </summary>
    Private Sub UcitajMPC_DrugeDrzave()
        Dim dtD As DataTable = Nothing
        Try
            dtD = SelectResult(" Select KalkulacijeS_Drzave.IDDrzave,Drzave.Drzava,KalkulacijeS_Drzave.MPC as MPC2 " &
                               "from KalkulacijeS_Drzave inner join Drzave on KalkulacijeS_Drzave.IDDrzave=Drzave.ID" &
                               " where KalkulacijeS_Drzave.ID = " & nudIDKalk.Value &
                               " and KalkulacijeS_Drzave.RB = " & nudRB.Value &
                               " and KalkulacijeS_Drzave.IDArtikla = " & nudIDArtikla.Value, Nothing, True)

            dgvMPCDrzave.DataSource = dtD
            dgvMPCDrzave.ClearSelection()
            nudMPC2.Value = 0

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4291, "GREŠKA PRI UČITAVANJU MPC-a DRUGIH DRŽAVA") & vbNewLine & vbNewLine &
                                                      ex.Message,
                                                       MLString.ml_string(4292, "DEVIZNA KALKULACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the header fields from the form back to KalkulacijeG, and in linked-receipt mode also
    ''' to PrimkeG, in one transaction. Nothing is saved when the database check fails, the close
    ''' button is disabled, nudIDKalk is 0, or the user answers No.
    ''' </summary>
    Private Sub btnUpdateGlave_Click(sender As System.Object, e As System.EventArgs) Handles btnUpdateGlave.Click
        If Not modVI_Postavke.SmijeDOK_NaBazi(cboMT.SelectedValue, "KALK_TRG") Then
            Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        If btnZakljuci.Enabled = False Then
            Exit Sub
        End If
        If nudIDKalk.Value = 0 Then Exit Sub
        If DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3349, "Jeste li sigurni ?"), MLString.ml_string(4293, "Ažuriranje glave"),
                                                      MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        ' Datum is written as a date only, while VrijediOd, VrijediDo and DatumLast include the
        ' time. The comma in the invoice amount is replaced with a dot, so under a comma-decimal
        ' culture 123,45 is written as 123.45.
        Dim SQLstr As String = "Update KalkulacijeG SET Dobavljac = " & cboDobavljac.SelectedValue & ", " &
                               "Datum = '" & Format(dtpDatum.Value, "yyyy-MM-dd") & "', " &
                               "VrijediOd = '" & Format(dtpVrijediOd.Value, "yyyy-MM-dd HH:mm:ss") & "', " &
                               "VrijediDo = '" & Format(dtpVrijediDo.Value, "yyyy-MM-dd HH:mm:ss") & "', " &
                               "UserLast = '" & My.User.Name & "', " &
                               "DatumLast = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "', " &
                               "Napomena = @Napomena, " &
                               "IznosRn=" & Replace(nudIznosRacuna.Value, ",", ".") &
                               "WHERE ID = " & nudIDKalk.Value

        Dim SQLC As New SqlClient.SqlCommand(SQLstr, myConnection)
        ' This one @Napomena parameter serves both statements. In the receipt header it fills
        ' Otpremnica.
        SQLC.Parameters.AddWithValue("@Napomena", txtNapomena.Text)
        Dim SQLT As SqlClient.SqlTransaction

        Try
            SQLT = myConnection.BeginTransaction
            SQLC.Transaction = SQLT
            SQLC.CommandText = SQLstr
            SQLC.ExecuteNonQuery()

            ' In linked-receipt mode, the receipt header copies the supplier, the date and the
            ' note. The mode is taken from the same two sources as in the delete handler.
            If OvaBaza.ImaUdaljeneKonekcije Then
                If DictPostavkeRadaMT.Item(cboMT.SelectedValue).MT_PRIMKAKALKULACIJA Then
                    SQLstr = "Update PrimkeG SET PartnerID=" & cboDobavljac.SelectedValue &
                            " , Datum='" & Format(dtpDatum.Value, "yyyy-MM-dd") &
                            "' , Otpremnica=@Napomena" &
                            " where ID=" & nudIDPrimke.Value
                    SQLC.CommandText = SQLstr
                    SQLC.ExecuteNonQuery()
                End If
            Else
                If GetSetting("Bratenex", "OM", "PrimkaKalkulacija", "0") = "1" Then
                    SQLstr = "Update PrimkeG SET PartnerID=" & cboDobavljac.SelectedValue &
                           " , Datum='" & Format(dtpDatum.Value, "yyyy-MM-dd") &
                           "' , Otpremnica=@Napomena" &
                           " where ID=" & nudIDPrimke.Value
                    SQLC.CommandText = SQLstr
                    SQLC.ExecuteNonQuery()
                End If
            End If

            SQLC.Transaction.Commit()


            SQLC = Nothing
            SQLT = Nothing

            ' Focus and the success message come only after the commit.
            cboMT.Focus()
            Poruka(MLString.ml_string(3364, "ZAGLAVLJE DOKUMENTA USPJEŠNO AŽURIRANO"))

        Catch ex As Exception
            ' The rollback goes through the command's transaction, which was set just after
            ' BeginTransaction.
            SQLC.Transaction.Rollback()
            SQLC = Nothing
            SQLT = Nothing
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3365, "GREŠKA PRI AŽURIRANJU ZAGLAVLJA DOKUMENTA."),
                                                       MLString.ml_string(3999, "KALKULACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Closes the calculation after a fixed chain of checks, and any failed check ends the handler.
    ''' The checks are: the database is allowed, permission 56 is granted, the grid has lines, a
    ''' supplier is chosen and active, no earlier open calculation conflicts, ZBO_Z is not empty,
    ''' and the header exists. After that the closing datetime is worked out, then come the
    ''' inventory and minus checks and a confirmation. ZakljuciKalkulaciju does the actual close,
    ''' and on success the document is reloaded with PrikaziKalk.
    ''' </summary>
    Private Sub btnZakljuci_Click(sender As System.Object, e As System.EventArgs) Handles btnZakljuci.Click
        Dim sjecanje As Date
        Dim datum As Date
        Dim dr As DataTable
        Dim dr2 As DataTable
        Dim pom As Boolean
        Dim dtFiskalni As Date

        '==================================================================================================
        If Not modVI_Postavke.SmijeDOK_NaBazi(cboMT.SelectedValue, "KALK_TRG") Then
            Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        '=====================================
        If Not DozvolaOK(56, gUserID, True) Then Exit Sub

        '================================================
        If dgvKalkulacija.RowCount = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3356, "DOKUMENT KOJI NE SADRŽI STAVKE NIJE MOGUĆE ZAKLJUČITI."), MLString.ml_string(3999, "KALKULACIJA"),
                                                       MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        '================================================================================
        If cboDobavljac.SelectedValue = Nothing Then
            Poruka(MLString.ml_string(3951, "ODABERITE DOBAVLJAČA"))
            Exit Sub
        End If

        '================================================================================
        If TypeOf (cboDobavljac.SelectedValue) Is Int64 Then
            ' The active-supplier check runs only when the selected value is an Int64 and not 0.
            ' An inactive supplier resets the combo to 0, so the user must choose again.
            If btnZakljuci.Enabled = True And cboDobavljac.SelectedValue <> 0 Then
                If Not ProvjeriPartnera(cboDobavljac.SelectedValue, True) Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4279, "Odabrani dobavljač nije aktivan!"), MLString.ml_string(4280, "Provjera dobavljača"),
                                                               MessageBoxButtons.OK, MessageBoxIcon.Information)
                    cboDobavljac.SelectedValue = 0
                    cboDobavljac.Focus()
                    Exit Sub
                End If
            End If
        End If
        '================================================================================
        'Provjera da li postoji neka prijasnja kalkulacija sa manjim brojem 
        dr2 = Nothing
        ' Looks for other open calculations of the same MT with a lower Broj and a VrijediOd equal
        ' to the date part of dtpVrijediDo. For example, if the current Broj is 12 and Broj 9 is
        ' still open with that date, closing is refused. Because of the ordering, the lowest
        ' matching Broj is the one reported.
        dr2 = SelectResult("Select Broj,Datum,Godina,VrijediOd from KalkulacijeG where MT=" & cboMT.SelectedValue & " and VrijediOd='" & Format(dtpVrijediDo.Value, "yyyy-MM-dd") & "'" &
                            " and ID <> " & nudIDKalk.Value & " and Zakljuceno=0 and Broj < " & nudBroj.Value & " order by Broj", Nothing, True)
        If dr2.Rows.Count > 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4294, "POSTOJI NEZAKLJUČENA KALKULACIJA S ISTIM VRIJEDI OD.") & vbNewLine &
                                                       MLString.ml_string(4295, "ZAKLJUČITE PRETHODNU KALKULACIJU.") & vbNewLine &
                                                       MLString.ml_string(4296, "BROJ KALKULACIJE: ") & dr2.Rows(0).Item("Broj") & vbNewLine &
                                                       MLString.ml_string(4297, "DATUM KALKULACIJE: ") & Format(dr2.Rows(0).Item("Datum"), "dd.MM.yyyy") & vbNewLine &
                                                       MLString.ml_string(4298, "GODINA KALKULACIJE: ") & dr2.Rows(0).Item("Godina") & vbNewLine &
                                                       MLString.ml_string(4299, "VRIJEDI OD: ") & Format(dr2.Rows(0).Item("VrijediOd"), "dd.MM.yyyy"),
                                                       MLString.ml_string(4300, "PROVJERA KALKULACIJE"),
                                                       MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Exit Sub
        End If


        '================================================================================
        If ZBO_Z(cboMT.SelectedValue) = vbNullString Then
            ' An empty ZBO_Z result for the selected MT stops the close.
            Poruka(MLString.ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If

        ' The stored header date is read instead of the picker, and the read also confirms that
        ' the header row exists.
        dr = SelectResult("select Datum from KalkulacijeG where ID=" & nudIDKalk.Value, Nothing, True)

        If dr.Rows.Count = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4301, "ID KALKULACIJE ") & nudIDKalk.Value & MLString.ml_string(3358, " NE POSTOJI U BAZI."),
                                                       MLString.ml_string(3999, "KALKULACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        sjecanje = ZBO_Datum(cboMT.SelectedValue)
        ' With the FiskalniDan setting at "1", which is the default, the date part comes from
        ' ZBO_Datum. Otherwise it comes from the stored document date. Either way, the current
        ' clock time is added, so at 14:05:30 the result is the chosen day at 14:05:30.
        pom = If(GetSetting("Bratenex", "OM", MLString.ml_string(4302, "FiskalniDan"), "1") = "1", True, False)
        datum = IIf(pom, sjecanje & " " & Format(Date.Now, "HH:mm:ss"), Convert.ToDateTime(dr.Rows(0).Item("Datum")).Date & " " & Format(Date.Now, "HH:mm:ss"))

        ' datum is passed to DatumZakljDok before the inventory and minus checks use it.
        DatumZakljDok(FIN_VarijablaDocID.KALKULACIJE, datum, "T", cboMT.SelectedValue)
        '================================================================================
        mPostojiInventura = PostojiInventura(datum, cboMT.SelectedValue, "T")

        ' The close is refused when PostojiInventura reports an inventory for this datum and MT.
        ' The result is also kept in the mPostojiInventura field.
        If mPostojiInventura Then
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4167, "Datum zaključenja dokumenta ne može biti prije već zaključene inventure!"),
                                                       MLString.ml_string(4168, "Provjera da li postoji zaključena inventura"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        '=================================================
        If Not ProvjeraMinusaDokumenta(cboMT.SelectedValue, Format(datum, "yyyy-MM-dd HH:mm:ss"), "KAL", CLng(nudIDKalk.Value),
                                  nudBroj.Value, "T") Then Exit Sub
        '=================================================
        If DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3359, "ZAKLJUČENJE DOKUMENTA"),
                                                      MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        '=====================================================================       
        poruka_radim(False, "", "")
        ' poruka_radim is called with False before the close and with True after it on both
        ' outcomes. DoEvents lets the screen update around the long call.
        Application.DoEvents()

        ' The second argument is passed as False. The consignment checkbox is passed as the third
        ' argument.
        If ZakljuciKalkulaciju(nudIDKalk.Value, False, chkKonsignacija.Checked) = True Then
            poruka_radim(True, "", "")
            Application.DoEvents()

            ' Only a successful close reloads the document. On failure the form is left as it was
            ' and an error is shown.
            PrikaziKalk()
        Else
            poruka_radim(True, "", "")
            Application.DoEvents()

            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3360, "GREŠKA PRI ZAKLJUČENJU DOKUMENTA !"), MLString.ml_string(3359, "ZAKLJUČENJE DOKUMENTA"),
                                                       MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        ' The EAN box is re-enabled after either outcome, but not on any of the early exits above.
        txtEAN.Enabled = True
        cboMT.Focus()
        '==============================================================================================
    End Sub

    ''' <summary>
    ''' The handler is wired to cboMT but has an empty body, so changing the MT triggers nothing
    ''' here.
    ''' </summary>
    Private Sub cboMT_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles cboMT.SelectedValueChanged

    End Sub
End Class
