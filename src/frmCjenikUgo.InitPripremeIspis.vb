' Handles the price-list form's editing, initialisation and printing. Selecting a grid row copies
' its item, prices and date into the edit controls and looks up the item's EAN and kind.
' Initialising rebuilds the preparation list for the chosen cost place and register. Printing
' loads either the preparation list or the active list for that pair into a report. The
' SelectedValue of cboMT and cboKasa feeds every query, and their Text feeds the report headers
' and the visibility form. Enter on several controls moves focus along the entry order.
Imports DevExpress.XtraEditors

Partial Public Class frmCjenikUgo
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Localizer.Active is a static DevExpress setting, so building this form sets the localizer
    ''' for every DevExpress control in the application.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub dgvCjenik_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvCjenik.SelectionChanged
        Try
            Dim dtTemp As DataTable

            If (dgvCjenik.RowCount > 0) Then
                ' Scans from the top and loads the first row with any listed cell selected. Exit
                ' For stops there, so with several rows selected only the highest one is shown.
                ' Selecting only the IDArtikla or OtvorenaCijena cell loads nothing, because
                ' neither is in the test.
                For i As Integer = 0 To dgvCjenik.Rows.Count - 1

                    If dgvCjenik.Rows(i).Cells("Odabir").Selected = True _
                        Or dgvCjenik.Rows(i).Cells("Naziv").Selected = True _
                        Or dgvCjenik.Rows(i).Cells("MPC1").Selected = True _
                        Or dgvCjenik.Rows(i).Cells("MPC2").Selected = True _
                        Or dgvCjenik.Rows(i).Cells("MPC3").Selected = True _
                        Or dgvCjenik.Rows(i).Cells("MPC4").Selected = True _
                        Or dgvCjenik.Rows(i).Cells("MPC5").Selected = True _
                        Or dgvCjenik.Rows(i).Cells("DatumOd").Selected = True Then

                        ' When an item has several EAN rows, only the first is shown; with none,
                        ' the box is cleared.
                        dtTemp = SelectResult("Select * from EAN where IDArtikla=" & dgvCjenik.Rows(i).Cells("IDArtikla").Value, Nothing, True)

                        If dtTemp.Rows.Count = 0 Then
                            txtEAN.Text = ""
                        Else
                            txtEAN.Text = dtTemp.Rows(0)("EAN")
                        End If

                        dtTemp = SelectResult("Select Vrsta from Artikli where ID=" & dgvCjenik.Rows(i).Cells("IDArtikla").Value, Nothing, True)

                        ' When the item has no Artikli row, the kind and the enabled state of the
                        ' fields stay as the previous selection left them.
                        If dtTemp.Rows.Count > 0 Then
                            nudVrsta.Value = dtTemp.Rows(0).Item("Vrsta")
                            ' Kinds 9 and 96 lock the price, open-price and date fields while
                            ' saving stays enabled; every other kind unlocks them.
                            If dtTemp.Rows(0)("Vrsta") = 9 Or dtTemp.Rows(0)("Vrsta") = 96 Then
                                nudCijena1.Enabled = False
                                nudCijena2.Enabled = False
                                nudCijena3.Enabled = False
                                nudCijena4.Enabled = False
                                nudCijena5.Enabled = False
                                chkOtvorenaCijena.Enabled = False
                                dtpVrijediOd.Enabled = False
                                btnSpremi.Enabled = True
                            Else
                                nudCijena1.Enabled = True
                                nudCijena2.Enabled = True
                                nudCijena3.Enabled = True
                                nudCijena4.Enabled = True
                                nudCijena5.Enabled = True
                                chkOtvorenaCijena.Enabled = True
                                dtpVrijediOd.Enabled = True
                                btnSpremi.Enabled = True
                            End If
                        End If

                        ' Each of these assignments throws if the cell holds DBNull or, for the
                        ' NumericUpDowns, a value outside the control's Minimum and Maximum. The
                        ' catch below then stops here and shows the error; the later fields keep the
                        ' previous row's values. The active list has no DatumOd, so its empty cell
                        ' leaves the date as it is.
                        lblNazivArtikla.Text = dgvCjenik.Rows(i).Cells("Naziv").Value
                        nudIDArtikla.Value = dgvCjenik.Rows(i).Cells("IDArtikla").Value
                        nudCijena1.Value = dgvCjenik.Rows(i).Cells("MPC1").Value
                        nudCijena2.Value = dgvCjenik.Rows(i).Cells("MPC2").Value
                        nudCijena3.Value = dgvCjenik.Rows(i).Cells("MPC3").Value
                        nudCijena4.Value = dgvCjenik.Rows(i).Cells("MPC4").Value
                        nudCijena5.Value = dgvCjenik.Rows(i).Cells("MPC5").Value
                        chkOtvorenaCijena.Checked = dgvCjenik.Rows(i).Cells("OtvorenaCijena").Value
                        If dgvCjenik.Rows(i).Cells("DatumOd").Value IsNot Nothing Then dtpVrijediOd.Value = dgvCjenik.Rows(i).Cells("DatumOd").Value

                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub dgvCjenik_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCjenik.CellContentClick

    End Sub

    Private Sub btnPrikaži_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikaži.Click
        Try
            ' The steps run in order: Postavi, Obrisi_kontrole, then ProvjeraVrsteAplikacije. Any
            ' exception ends the chain with no message, so focus moves to the EAN box only when
            ' all three succeed.
            Postavi()
            Obrisi_kontrole()
            ProvjeraVrsteAplikacije()
            txtEAN.Focus()
        Catch ex As Exception

        End Try
    End Sub


    Private Sub nudCijena1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudCijena1.ValueChanged

    End Sub

    Private Sub btnInitPripreme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInitPripreme.Click
        ' The checks run in this order: database permission for KALK_TRG on the selected cost
        ' place, then non-empty cost place and register lists, then a Yes/No confirmation. Any
        ' failure returns before anything is deleted.
        If ((SmijeDOK_NaBazi(cboMT.SelectedValue, "KALK_TRG") = False)) Then
            Poruka(MLString.ml_string(3644, "CJENIK SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Exit Sub
        End If

        If cboMT.Items.Count = 0 Then
            XtraMessageBox.Show(MLString.ml_string(3678, "NE POSTOJE MJESTA TROŠKA"), MLString.ml_string(3679, "CJENIK PRIPREMA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If cboKasa.Items.Count = 0 Then
            XtraMessageBox.Show(MLString.ml_string(3680, "NE POSTOJE BRIVOVIK"), MLString.ml_string(3679, "CJENIK PRIPREMA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?") & vbNewLine & vbNewLine & _
                               MLString.ml_string(3681, "Podaci koji su trenutno u cjeniku priprema biti će IZBRISANI !") & _
                               "", MLString.ml_string(3679, "CJENIK PRIPREMA"), _
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim dtSve As DataTable = Nothing
        Dim sSQLCmd As String = ""

        ' One command is reused for the delete and every insert; a timeout of 0 lets each
        ' statement run with no time limit.
        Dim myCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("", myConnection)
        myCmd.CommandTimeout = 0

        Try
            poruka_radim(False, "", "")

            ' Only the rows of the selected cost place and register pair are removed. The delete
            ' and the inserts are separate statements with no transaction, so an error midway
            ' leaves the old rows gone and only the items inserted before it.
            sSQLCmd = "Delete CjenikPriprema " & _
                      "where MT = @MT and Kasa = @Kasa"
            myCmd.CommandText = sSQLCmd
            myCmd.Parameters.AddWithValue("@MT", cboMT.SelectedValue)
            myCmd.Parameters.AddWithValue("@Kasa", cboKasa.SelectedValue)
            myCmd.ExecuteNonQuery()

            ' The source items are the active ones of kind 0 or 4, in ID order; for example, 250
            ' such items produce 250 insert statements.
            dtSve = SelectResult("Select ID from Artikli " & _
                                                   "where (Vrsta = 0 or Vrsta = 4) and Aktivan = 1 " & _
                                                   "order by ID", Nothing, True)

            For i As Integer = 0 To dtSve.Rows.Count - 1
                ' Every new row starts with all five prices, NC and Rabat at 0, and Poslano and
                ' OtvorenaCijena at 0. DatumOd is not written.
                sSQLCmd = "INSERT INTO CjenikPriprema (MT, Kasa, IDArtikla, MPC1, MPC2, MPC3, MPC4, MPC5, NC, Rabat, UserKreiranja, DatumKreiranja, Poslano, OtvorenaCijena) " & _
                      "VALUES (@MT,@Kasa,@IDArtikla,0,0,0,0,0,0,0,@UserKreiranja,@DatumKreiranja,0,0)"

                myCmd.CommandText = sSQLCmd
                ' Clearing is needed because the delete left @MT and @Kasa in the collection, and
                ' each pass would otherwise add another copy of every parameter.
                myCmd.Parameters.Clear()
                myCmd.Parameters.AddWithValue("@MT", cboMT.SelectedValue)
                myCmd.Parameters.AddWithValue("@Kasa", cboKasa.SelectedValue)
                myCmd.Parameters.AddWithValue("@IDArtikla", dtSve.Rows(i).Item("ID"))
                myCmd.Parameters.AddWithValue("@UserKreiranja", My.User.Name)
                ' The timestamp is taken per row as text in yyyy-MM-dd HH:mm:ss form, so the rows
                ' of one run can differ by the seconds the loop takes.
                myCmd.Parameters.AddWithValue("@DatumKreiranja", Format(Date.Now, "yyyy-MM-dd HH:mm:ss"))
                myCmd.ExecuteNonQuery()
            Next

            ' poruka_radim is called with True on both the success path and the error path,
            ' pairing the False call made before the work.
            poruka_radim(True, "", "")

            XtraMessageBox.Show(MLString.ml_string(3682, "POČETNO KREIRANJE CJENIKA U PRIPREMI JE USPJEŠNO ZAVRŠENO !"), MLString.ml_string(3679, "CJENIK PRIPREMA"), MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' Postavi runs only after a successful rebuild.
            Postavi()
        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(MLString.ml_string(3683, "GREŠKA PRI KREIRANJU POČETNOG CJENIKA U PRIPREMI !") & vbNewLine & vbNewLine & ex.Message, _
                                MLString.ml_string(3679, "CJENIK PRIPREMA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub dgvCjenik_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvCjenik.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key stops the grid from moving to the next row. The row whose values
            ' were just loaded stays current while nudCijena1 gets focus with its first 20
            ' characters selected.
            e.SuppressKeyPress = True
            nudCijena1.Select(0, 20)
            nudCijena1.Focus()
        End If
    End Sub

    Private Sub nudCijena5_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudCijena5.ValueChanged

    End Sub

    Private Sub chkOtvorenaCijena_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOtvorenaCijena.CheckedChanged

    End Sub

    Private Sub chkOtvorenaCijena_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkOtvorenaCijena.KeyDown
        ' Sending Tab moves focus to the next control in tab order, so Enter advances through the
        ' entry fields.
        If e.KeyCode = Keys.Enter Then Windows.Forms.SendKeys.Send(vbTab)
    End Sub

    Private Sub dtpVrijediOd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpVrijediOd.KeyDown
        If e.KeyCode = Keys.Enter Then Windows.Forms.SendKeys.Send(vbTab)
    End Sub

    Private Sub dtpVrijediOd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpVrijediOd.ValueChanged

    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        ' An empty grid means nothing to print, so the method returns before any query.
        If dgvCjenik.Rows.Count = 0 Then Exit Sub

        Dim dt As DataTable = Nothing

        Try
            ' This call has its own empty catch, so a failure here does not stop the report.
            poruka_radim(False, "", "")
        Catch ex As Exception

        End Try

        Try
            ' The radio button chooses between the preparation table, which has a real DatumOd,
            ' and the active table, which supplies an empty DatumOd so both queries return the
            ' same columns. Both queries map OtvorenaCijena 1 to DA and anything else to NE, and
            ' sort by Artikli.Odjel, then Naziv.
            If rbCjenikPriprema.Checked = True Then
                dt = SelectResult("Select Artikli.Naziv as NazivArtikla,CjenikPriprema.MPC1,CjenikPriprema.MPC2,CjenikPriprema.MPC3, " & _
                                               "CjenikPriprema.MPC4,CjenikPriprema.MPC5,CjenikPriprema.DatumOd, case when CjenikPriprema.OtvorenaCijena = 1 then 'DA' else 'NE' end as OtvorenaCijena " & _
                                               "from CjenikPriprema inner join Artikli on Artikli.ID = CjenikPriprema.IDArtikla " & _
                                               "where CjenikPriprema.MT = " & cboMT.SelectedValue & " and CjenikPriprema.Kasa = " & cboKasa.SelectedValue & _
                                               " order by Artikli.Odjel, Artikli.Naziv", Nothing, True)
            Else
                dt = SelectResult("Select Artikli.Naziv as NazivArtikla,Cjenik.MPC1,Cjenik.MPC2,Cjenik.MPC3, " & _
                                              "Cjenik.MPC4,Cjenik.MPC5, '' as DatumOd, case when Cjenik.OtvorenaCijena = 1 then 'DA' else 'NE' end as OtvorenaCijena " & _
                                              "from Cjenik inner join Artikli on Artikli.ID = Cjenik.IDArtikla " & _
                                              "where Cjenik.MT = " & cboMT.SelectedValue & " and Cjenik.Kasa = " & cboKasa.SelectedValue & _
                                              " order by Artikli.Odjel, Artikli.Naziv", Nothing, True)
            End If

            ' The report title follows the same radio choice, and the combo texts, not their IDs,
            ' go to the report.
            dx_ispis("dx_rpt_cjenik", dt, Nothing, Nothing, IIf(rbCjenikPriprema.Checked = True, MLString.ml_string(3684, "CJENIK U PRIPREMI"), MLString.ml_string(3685, "AKTIVNI CJENIK")), cboMT.Text, cboKasa.Text, "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btn_vidljivost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_vidljivost.Click
        ' Works on the default instance of frm_artikli_podbrojkase. The names go into the visible
        ' labels and the IDs into lbl_mt.Tag and lbl_kasa.Tag, then the form opens modeless, so
        ' this form stays usable.
        frm_artikli_podbrojkase.lbl_mt_naziv.Text = cboMT.Text
        frm_artikli_podbrojkase.lbl_kasa_naziv.Text = cboKasa.Text
        frm_artikli_podbrojkase.lbl_mt.Tag = cboMT.SelectedValue
        frm_artikli_podbrojkase.lbl_kasa.Tag = cboKasa.SelectedValue
        frm_artikli_podbrojkase.Show()
    End Sub

End Class
