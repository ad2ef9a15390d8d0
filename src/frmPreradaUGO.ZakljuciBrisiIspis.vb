' Runs the closing, deletion or reversal, printing and header update of a production document
' stored as one ProizvodnjaG row, item rows in ProizvodnjaS and ingredient-norm rows in
' ProizvodnjaN, all tied to the id held in nudIDProizvodnje. Every write path first passes
' SmijeDOK_NaBazi for the selected cboMT value and a DozvolaOK permission check, then asks for
' confirmation. Multi-table deletes run on the shared myConnection inside one transaction, and the
' form is refreshed only after commit. Clicking a grid row loads the item and then its norms, in
' that order. Printing joins items with norms into a Crystal Reports data source and shows it in
' frmCR.
Imports System.Data.SqlClient
Partial Public Class frmPreradaUGO
    Inherits DevExpress.XtraEditors.XtraForm

#Region " PopUp Buttons"

    ''' <summary>
    ''' Closes the document. The guards run in a fixed order: the database check, permission 121, at
    ''' least one grid row, a non-Nothing ZBO_Z result, then a Yes/No confirmation. Any failing
    ''' guard exits before anything is written.
    ''' </summary>
    Private Sub btnZakljuci_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnZakljuci.Click
        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") Then Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!")) : Exit Sub
        If Not DozvolaOK(121, gUserID, True) Then Exit Sub
        If dgvArtikli.RowCount = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3356, "DOKUMENT KOJI NE SADRŽI STAVKE NIJE MOGUĆE ZAKLJUČITI."), ml_string(5274, "SASTAVNICA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If ZBO_Z(cboMT.SelectedValue) = Nothing Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If
        If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3359, "ZAKLJUČENJE DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbNo Then Exit Sub
        ' poruka_radim is called with False before the long call and with True on both outcomes,
        ' so the two calls always come in pairs.
        poruka_radim(False, "", "")
        ' The closing call passes False as its second argument. The reversal path in
        ' btnBrisi_Click passes True in the same position, with the same other arguments.
        If ZakljuciSastavnicu(nudIDProizvodnje.Value, False, False, cboMT.SelectedValue) Then
            poruka_radim(True, "", "")
            Call PostaviProizvodnju()
        Else
            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3360, "GREŠKA PRI ZAKLJUČENJU DOKUMENTA !"), ml_string(3359, "ZAKLJUČENJE DOKUMENTA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' Re-enabled on either outcome because a click on dgvArtikli disables it.
        txtEAN.Enabled = True
    End Sub

    ''' <summary>
    ''' One button does two jobs, chosen by its caption. When the text equals the localized "Briši"
    ''' it deletes the whole document. Otherwise it reverses (storno) the document through
    ''' ZakljuciSastavnicu with its second argument set to True. The database and ZBO_Z checks apply
    ''' to both branches; each branch uses its own permission number.
    ''' </summary>
    Private Sub btnBrisi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrisi.Click
        Dim iCmd As SqlCommand
        Dim iTrans As SqlTransaction
        Dim iEx As Exception
        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") Then Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!")) : Exit Sub

        If ZBO_Z(cboMT.SelectedValue) = Nothing Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If

        If btnBrisi.Text = ml_string(296, "Briši") Then
            If Not DozvolaOK(120, gUserID, True) Then Exit Sub
            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(3350, "Brisanje dokumenta"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbNo Then Exit Sub
            ' The three deletes share one transaction, so a failure in any of them commits none.
            ' Norm rows go first, item rows next and the ProizvodnjaG row last.
            iCmd = New SqlCommand
            Try
                iCmd.Connection = myConnection
                iTrans = myConnection.BeginTransaction
                iCmd.Transaction = iTrans
                iCmd.CommandText = "Delete FROM ProizvodnjaN WHERE ID = " & nudIDProizvodnje.Value
                iCmd.ExecuteNonQuery()
                iCmd.CommandText = "Delete FROM ProizvodnjaS WHERE IDGlave = " & nudIDProizvodnje.Value
                iCmd.ExecuteNonQuery()
                iCmd.CommandText = "Delete FROM ProizvodnjaG WHERE ID = " & nudIDProizvodnje.Value
                iCmd.ExecuteNonQuery()
                iTrans.Commit()
                ' The form refresh and the success message run only after Commit, so the screen is
                ' never cleared for a delete that was rolled back.
                Call PostaviProizvodnju()
                Call NovaStavka()
                cboMT.Select()
                Poruka(ml_string(5278, "SASTAVNICA USPJEŠNO OBRISANA"))
            Catch iEx
                ' Rollback runs only when a transaction was started and is still live. An
                ' exception before BeginTransaction leaves iCmd.Transaction as Nothing, and a
                ' committed SqlTransaction reports a Nothing Connection.
                If iCmd.Transaction IsNot Nothing AndAlso iCmd.Transaction.Connection IsNot Nothing Then iCmd.Transaction.Rollback()
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !"), ml_string(5279, "BRISANJE SASTAVNICE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            ' The reversal branch checks permission 122 and then mirrors btnZakljuci_Click,
            ' including the paired poruka_radim calls and re-enabling txtEAN.
            If Not DozvolaOK(122, gUserID, True) Then Exit Sub
            If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If
            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3353, "STORNO DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbNo Then Exit Sub
            poruka_radim(False, "", "")
            If ZakljuciSastavnicu(nudIDProizvodnje.Value, True, False, cboMT.SelectedValue) Then
                poruka_radim(True, "", "")
                Call PostaviProizvodnju()
            Else
                poruka_radim(True, "", "")
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3360, "GREŠKA PRI ZAKLJUČENJU DOKUMENTA !"), ml_string(3359, "ZAKLJUČENJE DOKUMENTA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            txtEAN.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Builds and shows the document printout. The rows come from one query, and the labels,
    ''' company data and document fields are passed as report parameters. Any exception ends the
    ''' busy state and shows the exception message.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Try

            poruka_radim(False, "", "")
        Catch ex As Exception

        End Try
        Dim mSql As String
        Dim mDT As DataTable
        Dim mReport As rptSastavnicaUGO

        Try

            ' The join matches on both the document id and BrStavke, so each norm row carries the
            ' columns of its own item. For example, item 2 with three ingredients yields three
            ' rows that each repeat that item's NazivArtikla, NC and MPC. Columns that exist in
            ' both tables are aliased with an N suffix to keep the two apart.
            mSql = " SELECT ProizvodnjaN.BrStavke, ProizvodnjaN.IDArtikla, " & _
             " ProizvodnjaN.IDSastojka, ProizvodnjaS.NazivArtikla, ProizvodnjaN.NazivSastojka as Naziv, " & _
             " ProizvodnjaN.NormativNetto as NormativNeto, ProizvodnjaN.Kolicina, " & _
             " ProizvodnjaN.NormativBrutto as NormativBruto, ProizvodnjaS.NC, ProizvodnjaS.MarzaIznos, " & _
             " ProizvodnjaS.PDVID, ProizvodnjaS.PDVStopa, ProizvodnjaS.PDVIznos, " & _
             " ProizvodnjaS.Ambalaza, ProizvodnjaS.MPC, " & _
             " ProizvodnjaN.MPC as MPCN, ProizvodnjaN.NC as NCN, ProizvodnjaN.PDVStopa as PDVStopaN, " & _
             " ProizvodnjaN.Ambalaza as AmbalazaN " & _
             " FROM ProizvodnjaN INNER JOIN " & _
             " ProizvodnjaS ON ProizvodnjaN.Id = ProizvodnjaS.IDGlave and ProizvodnjaS.BrStavke=ProizvodnjaN.BrStavke " & _
             " WHERE ProizvodnjaS.IDGlave = " & nudIDProizvodnje.Value

            mDT = SelectResult(mSql, Nothing, True)

            mReport = New rptSastavnicaUGO
            mReport.SetDataSource(mDT)

            ' The viewer gets the report before its parameters are set. The parameters are all
            ' filled before frmCR.Show, which is when the report is displayed.
            frmCR.CrystalReportViewer1.ReportSource = mReport

            mReport.SetParameterValue("NaslovDokumenta", ml_string(6744, "SASTAVNICA UGOSTITELJSKE ROBE"))

            mReport.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            mReport.SetParameterValue("mBrDok", ml_string(2434, "Broj dokumenta:"))
            mReport.SetParameterValue("mDatum", ml_string(96, "Datum:"))
            mReport.SetParameterValue("mDok", ml_string(2522, "Dokument:"))

            mReport.SetParameterValue("mNazivArtikla", ml_string(120, "Naziv artikla"))
            mReport.SetParameterValue("mNazivSastojka", ml_string(872, "Naziv sastojka"))
            mReport.SetParameterValue("mNetoNormativ", ml_string(6745, "Neto normativ"))
            mReport.SetParameterValue("mKolicina", ml_string(446, "Količina"))
            mReport.SetParameterValue("mPDVStopa", ml_string(1477, "PDV Stopa"))
            mReport.SetParameterValue("mAmbalaza", ml_string(90, "Ambalaža"))
            mReport.SetParameterValue("mNC", ml_string(117, "NC"))


            mReport.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            mReport.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            mReport.SetParameterValue("Tel", mTelefon)
            mReport.SetParameterValue("Fax", mFax)
            mReport.SetParameterValue("Ziro", mZiro)
            mReport.SetParameterValue("MB", mOIB)

            mReport.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            mReport.SetParameterValue("mFax", ml_string(23, "Fax:"))
            mReport.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            mReport.SetParameterValue("mMB", ml_string(15, "OIB:"))

            mReport.SetParameterValue("MT", cboMT.Text)

            ' Footer text made of the application version as Major.Minor.Build, the machine name,
            ' the Windows user and the current time as dd.MM.yyyy HH:mm:ss.
            mReport.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Now, "dd.MM.yyyy HH:mm:ss"))
            mReport.SetParameterValue("Datum", dtpDatum.Value)
            ' The number and year are joined with " / ". If nudBroj is 15, the text is "15 / "
            ' followed by the nudGodina value.
            mReport.SetParameterValue("Broj", nudBroj.Value.ToString & " / " & nudGodina.Value.ToString)
            mReport.SetParameterValue("Dokument", txtDokument.Text)
            mReport.SetParameterValue("StatusDokumenta", lblStatusDok.Text)

            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()

            poruka_radim(True, "", "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            Poruka(ex.Message)
        End Try
    End Sub

#End Region

    Private Sub dgvArtikli_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvArtikli.CellContentClick

    End Sub

    ''' <summary>
    ''' txtEAN is locked while an existing item is shown. PrikaziStavku must run before
    ''' PrikaziNormative, because the norm query filters on nudIDArtikla and nudRB, which
    ''' PrikaziStavku sets.
    ''' </summary>
    Private Sub dgvArtikli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvArtikli.Click
        txtEAN.Enabled = False
        PrikaziStavku()
        PrikaziNormative()
    End Sub

    ''' <summary>
    ''' Reloads the selected grid row's ProizvodnjaS record into the edit fields, reading the item
    ''' by document id and BrStavke. The name, quantity and item number come from the grid cells,
    ''' and the prices and tax fields come from the table.
    ''' </summary>
    Private Sub PrikaziStavku()
        Try

            Dim mDT As DataTable
            mDT = SelectResult("Select * From ProizvodnjaS where IDGlave = " & nudIDProizvodnje.Value & " and BrStavke = " & dgvArtikli.SelectedRows.Item(0).Cells("BrStavke").Value, Nothing, True)
            ' If no row matches, every field keeps its previous value. In that case
            ' PrikaziNormative then runs with the old article and item number.
            If mDT.Rows.Count > 0 Then
                nudRB.Value = dgvArtikli.SelectedRows.Item(0).Cells("BrStavke").Value
                txtEAN.Text = mDT.Rows(0).Item("EAN")
                lblNazivArtikla.Text = dgvArtikli.SelectedRows.Item(0).Cells("Naziv").Value
                nudKolicina.Value = dgvArtikli.SelectedRows.Item(0).Cells("Kolicina").Value

                nudIDArtikla.Value = mDT.Rows(0).Item("IDArtiklaStvarni")
                ' Only NC is mapped to 0 when it is DBNull. A DBNull in any other column makes its
                ' assignment throw and ends in the Catch below.
                nudNC.Value = IIf(IsDBNull(mDT.Rows(0).Item("NC")), 0, mDT.Rows(0).Item("NC"))
                nudVPCInterna.Value = mDT.Rows(0).Item("VPCInterna")
                nudVPC.Value = mDT.Rows(0).Item("VPC")
                nudMarzaP.Value = mDT.Rows(0).Item("Marza")
                nudMarza.Value = mDT.Rows(0).Item("MarzaIznos")
                nudPDVID.Value = mDT.Rows(0).Item("PDVID")
                nudPDVP.Value = mDT.Rows(0).Item("PDVStopa")
                nudPDV.Value = mDT.Rows(0).Item("PDVIznos")
                nudAmbalaza.Value = mDT.Rows(0).Item("Ambalaza")
                nudTrosak.Value = mDT.Rows(0).Item("Trosak")
                nudMPC.Value = mDT.Rows(0).Item("MPC")
                chkKeub.Checked = mDT.Rows(0).Item("Keub")
                nudGrupaKeub.Value = mDT.Rows(0).Item("GrupaKeub")
                nudPodgrupaKeub.Value = mDT.Rows(0).Item("PodgrupaKeub")
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4258, "GREŠKA PRI PRIKAZU STAVKE"), ml_string(5273, "UGOSTITELJSKA SASTAVNICA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' After the error message the fields are reset through NovaStavka, which also covers
            ' an empty selection, where SelectedRows.Item(0) throws.
            NovaStavka()
        End Try
    End Sub

    ''' <summary>
    ''' Binds the norm grid to the ProizvodnjaN rows of the current document, article and item
    ''' number. There is no Try here, so a query error propagates to the caller, dgvArtikli_Click.
    ''' </summary>
    Private Sub PrikaziNormative()

        Dim mDT As DataTable
        Dim mSql As String
        mSql = " SELECT ProizvodnjaN.IDArtikla as IDArtiklaSast, " & _
               " ProizvodnjaN.IDSastojka, ProizvodnjaN.NazivSastojka as Naziv, " & _
               " ProizvodnjaN.NormativNetto as NormativNeto, " & _
               " ProizvodnjaN.NormativBrutto as NormativBruto " & _
               " FROM ProizvodnjaN " & _
               " WHERE ProizvodnjaN.ID =" & nudIDProizvodnje.Value & _
               " and ProizvodnjaN.IDArtikla = " & nudIDArtikla.Value & _
               " and ProizvodnjaN.BrStavke = " & nudRB.Value
        mDT = SelectResult(mSql, Nothing, True)

        dgvNormativiProizvodnja.DataSource = mDT

    End Sub

    Private Sub cboMT_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedValueChanged

    End Sub

    ''' <summary>
    ''' Proposes the next document number as ZadnjaProizvodnja plus one; a result of 41 shows 42. If
    ''' that call fails, the exception is swallowed and nudBroj keeps its old value.
    ''' </summary>
    Private Sub PrikaziBrojDok()

        Try
            nudBroj.Value = ZadnjaProizvodnja() + 1
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnUpdateGlave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdateGlave.Click
        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") Then Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!")) : Exit Sub
        If Not DozvolaOK(120, gUserID, True) Then Exit Sub
        Try
            Dim cmd As SqlCommand
            Dim sql As String

            sql = ""
            ' The command is created with empty text and gets its real SQL and parameter before
            ' ExecuteNonQuery.
            cmd = New SqlCommand(sql, myConnection)
            sql = "Update ProizvodnjaG SET Datum='" & Format(dtpDatum.Value, "yyyy-MM-dd") & _
                  "' , Napomena=@Napomena" & _
                  " where ID=" & nudIDProizvodnje.Value

            cmd.CommandText = sql
            cmd.Parameters.AddWithValue("@Napomena", txtDokument.Text)
            cmd.ExecuteNonQuery()

            cboMT.Focus()
            Poruka(ml_string(3364, "ZAGLAVLJE DOKUMENTA USPJEŠNO AŽURIRANO"))

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4565, "Greška pri ažuriranju zaglavlja dokumenta."), ml_string(5283, "Ugostiteljski dokument proizvodnje"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The Delete key removes the selected item. Other keys pass through untouched. Nothing happens
    ''' if btnZakljuci is disabled, the grid is empty or no row is selected.
    ''' </summary>
    Private Sub dgvArtikli_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvArtikli.KeyDown
        If e.KeyCode = Keys.Delete AndAlso Not SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") Then Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!")) : Exit Sub
        If e.KeyCode = Keys.Delete Then
            If Not btnZakljuci.Enabled Or dgvArtikli.RowCount = 0 Or dgvArtikli.SelectedRows.Count = 0 Then Exit Sub
            If Not DozvolaOK(120, gUserID, True) Then Exit Sub
            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3361, "BRISANJE STAVKE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbNo Then Exit Sub
            ' trans is declared outside the Try so the Catch can roll back. It stays Nothing if
            ' the failure happens before BeginTransaction.
            Dim trans As SqlTransaction = Nothing
            Try
                Dim cmd As SqlCommand
                Dim sql As String
                sql = ""
                cmd = New SqlCommand(sql, myConnection)
                trans = myConnection.BeginTransaction
                cmd.Transaction = trans
                'delete ProizvodnjaN
                sql = "DELETE FROM ProizvodnjaN where ID=" & nudIDProizvodnje.Value & _
                    " and BrStavke=" & dgvArtikli.SelectedRows.Item(0).Cells("BrStavke").Value & ";" & _
                    "UPDATE ProizvodnjaN set BrStavke=BrStavke-1 where ID=" & _
                    nudIDProizvodnje.Value & " and BrStavke >" & dgvArtikli.SelectedRows.Item(0).Cells("BrStavke").Value
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()

                'delete ProizvodnjaS
                sql = "DELETE FROM ProizvodnjaS where IDGlave=" & nudIDProizvodnje.Value & _
                    " and BrStavke=" & dgvArtikli.SelectedRows.Item(0).Cells("BrStavke").Value & ";" & _
                    "UPDATE ProizvodnjaS set BrStavke=BrStavke-1 where IDGlave=" & _
                    nudIDProizvodnje.Value & " and BrStavke >" & dgvArtikli.SelectedRows.Item(0).Cells("BrStavke").Value
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
                trans.Commit()

                ' The grid is rebuilt only after the commit, and the cursor returns to txtEAN for
                ' the next entry.
                Call PostaviGrid()
                txtEAN.Enabled = True
                txtEAN.Focus()
            Catch ex As Exception
                If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()
                Poruka(ml_string(3362, "GREŠKA PRI BRISANJU ! (") & ex.Message & ")")
            End Try

        End If
    End Sub

    Private Sub nudPDVP_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudPDVP.ValueChanged

    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub
End Class
