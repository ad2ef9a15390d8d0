' Fills the item-entry controls for a transfer document between a sending location (cboOtpremno)
' and a receiving location (cboDopremno). It also deletes or reverses the whole document and
' reloads its item grid. chkUlaz switches every step between the receiving and the sending side:
' which location is checked, which permissions are needed and how prices and stock are read. Form
' controls act as shared state: nudIDMed identifies the document, nudIDArtikla the current
' article, nudRB the next item number and nudGridIndex the row to reselect after a reload.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports VB = Microsoft.VisualBasic

Partial Public Class frmMedjuskladisnicaTrg
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Resets the entry fields before the next item is entered. Tax ID and tax rate are preset to 4
    ''' and 25 instead of zero, and txtEAN is re-enabled so a new barcode can be typed.
    ''' </summary>
    Private Sub NovaStavka()
        txtEAN.Text = Nothing
        lblNazivArtikla.Text = Nothing
        nudIDArtikla.Value = 0
        nudKolicina.Value = 0
        nudMarza.Value = 0
        nudMarzaP.Value = 0
        nudMPC.Value = 0
        nudNC.Value = 0
        nudPDV.Value = 0
        nudPDVID.Value = 4
        nudPDVP.Value = 25
        nudAmbalaza.Value = 0
        lblZaliha.Text = "0,000"
        txtEAN.Enabled = True
    End Sub

    ''' <summary>
    ''' The article is looked up by nudIDArtikla.Value, so that control must hold the article ID
    ''' before the call. Loads the name, tax, barcode and, on the sending side, the last price and
    ''' optionally the stock. A missing price record ends the method early with focus back on
    ''' txtEAN.
    ''' </summary>
    Private Sub PostaviArtikl(ByVal ID As Long)
        Dim NC As Decimal = 0
        Dim Zaliha As Decimal = 0, MPC As Decimal = 0
        Try
            Dim dt As DataTable = SelectResult("Select * From Artikli where ID=" & nudIDArtikla.Value, Nothing, True), _
                dt1 As DataTable, EAN As Boolean = False
            ' The code is appended only when Sifra is non-empty, giving for example "Naziv ( Sifra
            ' )"; otherwise the name stands alone.
            lblNazivArtikla.Text = dt.Rows(0)!Naziv & VB.IIf(Len(dt.Rows(0)!Sifra) > 0, " ( " & dt.Rows(0)!Sifra & " )", "")

            ' PDV
            nudPDVID.Value = CDec(dt.Rows(0)!Porez)
            ' If the tax ID has no PoreziPDV row, a message is shown and focus returns to txtEAN,
            ' but execution continues and nudPDVP keeps its previous value.
            dt1 = SelectResult("Select * from PoreziPDV where ID=" & nudPDVID.Value, Nothing, True)
            If dt1.Rows.Count = 0 Then
                XtraMessageBox.Show(ml_string(4147, "PDV nije definiran !!!"), ml_string(4148, "Pretraga poreza"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtEAN.Select(0, Len(txtEAN.Text)) : txtEAN.Focus()
            Else
                nudPDVP.Value = CDec(dt1.Rows(0)!Stopa)
            End If
            EAN = False
            ' A row flagged GlavniEAN wins. Without one, the first returned row is used. With no
            ' rows, txtEAN keeps whatever it held.
            dt1 = SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value, Nothing, True)
            If dt1.Rows.Count > 0 Then
                For i As Integer = 0 To dt1.Rows.Count - 1
                    If dt1.Rows(i)!GlavniEAN = True Then
                        txtEAN.Text = dt1.Rows(i)!EAN : EAN = True : Exit For
                    Else
                        EAN = False
                    End If
                Next
                If Not EAN Then txtEAN.Text = dt1.Rows(0)!EAN
            End If
            dt1 = Nothing

            ' On the receiving side pricing comes from ZadnjaKalkulacija. Otherwise the latest
            ' price record of the sending location is read, counting everything up to the end of
            ' the chosen document day.
            If chkUlaz.Checked Then
                ZadnjaKalkulacija()
            Else
                dt1 = ZadnjaMpcTRG(cboOtpremno.SelectedValue, Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59"), nudIDArtikla.Value)
                If Not IsNothing(dt1) Then
                    If dt1.Rows.Count = 0 Then
                        XtraMessageBox.Show(ml_string(3346, "ZA ARTIKL NE POSTOJI KALKULACIJA !"), ml_string(4548, "MEĐUSKLADIŠNICA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                        txtEAN.Select(0, Len(txtEAN.Text)) : txtEAN.Focus() : Exit Sub
                    ElseIf IsDBNull(dt1.Rows(0)!NC) Or IsDBNull(dt1.Rows(0)!MPC) Then
                        XtraMessageBox.Show(ml_string(3346, "ZA ARTIKL NE POSTOJI KALKULACIJA !"), ml_string(4548, "MEĐUSKLADIŠNICA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                        txtEAN.Select(0, Len(txtEAN.Text)) : txtEAN.Focus() : Exit Sub
                    Else
                        NC = dt1.Rows(0)!NC : MPC = dt1.Rows(0)!MPC
                        nudNC.Value = NC
                        ' Margin is the retail price minus the cost price, the packaging amount
                        ' and the tax contained in the retail price for that row's tax ID.
                        nudMarza.Value = dt1.Rows(0)!MPC - dt1.Rows(0)!NC - dt1.Rows(0)!Ambalaza - IznosPoreza(modSmartOffice.PDVStopa(dt1.Rows(0)!PDVID), MPC)
                        ' A zero cost price would divide by zero, so the percentage is forced to
                        ' 0. Otherwise, for example, margin 20 on cost 80 gives 25.
                        If NC = 0 Then nudMarzaP.Value = 0 Else nudMarzaP.Value = (nudMarza.Value / NC) * 100
                        nudPDV.Value = IznosPoreza(modSmartOffice.PDVStopa(dt1.Rows(0)!PDVID), MPC)
                        nudPDVID.Value = dt1.Rows(0)!PDVID
                        nudPDVP.Value = modSmartOffice.PDVStopa(dt1.Rows(0)!PDVID)
                        nudMPC.Value = MPC
                        nudAmbalaza.Value = dt1.Rows(0)!Ambalaza
                        ' Sending a Tab moves focus to the next control once the fields are
                        ' filled.
                        Windows.Forms.SendKeys.Send(vbTab)
                    End If
                Else
                    ' When ZadnjaMpcTRG returns Nothing, the method just returns to the barcode
                    ' field without a message.
                    txtEAN.Select(0, Len(txtEAN.Text)) : txtEAN.Focus() : Exit Sub
                End If
            End If

            ' zaliha
            If Not chkUlaz.Checked Then
                ' Stock is shown only on the sending side and only when the TrenutnaZalihaDok
                ' setting reads "1".
                If GetSetting("Bratenex", "OM", "TrenutnaZalihaDok", "0") = "1" Then
                    Zaliha = ZalihaArtikla(cboOtpremno.SelectedValue, Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59"), nudIDArtikla.Value)
                    lblZaliha.Text = Zaliha
                End If
            End If
        Catch ex As Exception
            ' Any failure is reported with its message. Fields set before the failure keep their
            ' new values.
            Poruka(ml_string(3334, "GREŠKA - ") + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' One button both deletes and reverses the document. The branch depends on the button's
    ''' current caption.
    ''' </summary>
    Private Sub btnBriši_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBriši.Click
        ' DOK_NA_BAZI za dopremno i otpremno
        If Not SmijeDOK_NaBazi(IIf(chkUlaz.Checked, cboDopremno.SelectedValue, cboOtpremno.SelectedValue), IIf(chkUlaz.Checked, "ULAZ", "IZLAZ")) Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!")) : Application.DoEvents() : Exit Sub
        End If

        ' Each mode has its own permission number, and the fiscal day must be open for that side's
        ' location.
        If chkUlaz.Checked Then
            If Not DozvolaOK(75, gUserID, True) Then Exit Sub
            If ZBO_Z(cboDopremno.SelectedValue) = Nothing Then Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !")) : Exit Sub
        Else
            If Not DozvolaOK(85, gUserID, True) Then Exit Sub
            If ZBO_Z(cboOtpremno.SelectedValue) = Nothing Then Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !")) : Exit Sub
        End If

        ' When the caption is the localized "Briši", the document is deleted outright. Any other
        ' caption means a reversal.
        If btnBriši.Text = ml_string(296, "Briši") Then
            If XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(3350, "Brisanje dokumenta"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            ' The initial SELECT text is replaced before any execution. The command only carries
            ' the shared @ID parameter and the transaction.
            Dim cmd As New SqlCommand("Select * from MedjuSklS", myConnection), trans As SqlTransaction, Obrisano As Boolean = False
            Try
                trans = myConnection.BeginTransaction : cmd.Transaction = trans
                cmd.Parameters.AddWithValue("@ID", nudIDMed.Value)
                ' Items, then packaging rows, then the header are deleted inside one transaction,
                ' so a failure before Commit undoes all three.
                cmd.CommandText = "Delete FROM MedjuSklS WHERE IDGlave=@ID" : cmd.ExecuteNonQuery()
                cmd.CommandText = "Delete FROM ambalaza_inventar WHERE vrsta_dokumenta=4 and id_dokumenta=@ID" : cmd.ExecuteNonQuery()
                cmd.CommandText = "Delete FROM MedjuSklG WHERE ID=@ID" : cmd.ExecuteNonQuery()
                trans.Commit() : Obrisano = True
                NovaStavka() : PrikaziMedjuSkl() : PrikaziStavke() : cboOtpremno.Select()
                Poruka(ml_string(4549, "MEĐUSKLADIŠNICA USPJEŠNO OBRISANA"))
            Catch ex As Exception
                ' Obrisano tells a failure after commit, for example during the screen refresh,
                ' apart from a failure during deletion. In the first case success is still
                ' reported and no rollback is tried.
                If Obrisano Then Poruka(ml_string(4549, "MEĐUSKLADIŠNICA USPJEŠNO OBRISANA")) : Exit Sub
                If Not IsNothing(cmd.Transaction) Then cmd.Transaction.Rollback()
                XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !"), ml_string(4550, "BRISANJE MEĐUSKLADIŠNICE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            ' storno dokumenta
            If Not DozvolaOK(77, gUserID, True) Then Exit Sub
            ' Reversal needs both permissions 77 and 87 whichever mode is active.
            If Not DozvolaOK(87, gUserID, True) Then Exit Sub
            If ZBO_Z(IIf(chkUlaz.Checked, cboDopremno.SelectedValue, cboOtpremno.SelectedValue)) = Nothing Then Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !")) : Exit Sub

            ' provjera koji artikli imaju zalihu u minusu ( time i provjera ) -> jedna procedura
            If GetSetting("Bratenex", "OM", "NedozvoljenOdlazakUminus", "0") = "1" Then
                Dim ZalihaArt As Decimal = 0, dtArtZaPrikaz As System.Data.DataTable = Nothing
                Dim dt As New System.Data.DataTable("dt"), _
                    EAN As New DataColumn("EAN", GetType(System.String)), Naziv As New DataColumn("Naziv", GetType(System.String)), _
                    Zaliha As New DataColumn("Zaliha", GetType(System.Decimal)), UnesenaKolicina As New DataColumn("UnesenaKolicina", GetType(System.Decimal)), _
                    r As DataRow, rStorno As DataRow
                dt.Columns.Add(EAN) : dt.Columns.Add(Naziv) : dt.Columns.Add(Zaliha) : dt.Columns.Add(UnesenaKolicina)
                ' Quantities are summed per barcode and article, so repeated lines count once with
                ' their total.
                dtArtZaPrikaz = SelectResult(" Select MedjusklS.EAN, case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, SUM(MedjusklS.Kolicina) as Kolicina,MedjusklS.IDArtikla from MedjusklS inner join Artikli on Artikli.ID = MedjusklS.IDArtikla where MedjusklS.IDGlave = " & nudIDMed.Value & " group by MedjusklS.EAN,Artikli.Naziv,MedjusklS.IDArtikla,Artikli.Sifra order by Artikli.Naziv", Nothing, True)
                For i As Integer = 0 To dtArtZaPrikaz.Rows.Count - 1
                    ZalihaArt = ZalihaArtikla(IIf(chkUlaz.Checked, cboDopremno.SelectedValue, cboOtpremno.SelectedValue), Format(DateTime.Now, "yyyy-MM-dd HH:mm:ss"), CLng(dtArtZaPrikaz.Rows(i)!IDArtikla))
                    If Not chkUlaz.Checked Then
                        ' On the sending side, reversal returns the quantity, so an article is
                        ' listed only if stock plus quantity stays below zero. On the receiving
                        ' side the quantity is removed: stock 3 with quantity 5 gives -2 and is
                        ' listed.
                        If (ZalihaArt + dtArtZaPrikaz.Rows(i)!Kolicina) < 0 Then
                            r = dt.NewRow : r!EAN = dtArtZaPrikaz.Rows(i)!EAN : r!Naziv = dtArtZaPrikaz.Rows(i)!Naziv : r!Zaliha = ZalihaArt : r!UnesenaKolicina = dtArtZaPrikaz.Rows(i)!Kolicina : dt.Rows.Add(r)
                        End If
                    Else
                        If (ZalihaArt - dtArtZaPrikaz.Rows(i)!Kolicina) < 0 Then
                            rStorno = dt.NewRow : rStorno!EAN = dtArtZaPrikaz.Rows(i)!EAN : rStorno!Naziv = dtArtZaPrikaz.Rows(i)!Naziv : rStorno!Zaliha = ZalihaArt : rStorno!UnesenaKolicina = dtArtZaPrikaz.Rows(i)!Kolicina : dt.Rows.Add(rStorno)
                        End If
                    End If
                Next i
                ' Any listed article blocks the reversal. The list is shown in a modal dialog, and
                ' the method exits without asking for confirmation.
                If dt.Rows.Count > 0 Then
                    XtraMessageBox.Show(ml_string(4551, "NE MOŽETE ZAKLJUČITI DOKUMENT ZBOG ARTIKALA KOJI BI NAKON ZAKLJUČENJA MOGLI BITI U MINUSU."), ml_string(4212, "ZAKLJUČENJE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    frmArtikliUMinusu.lblMT.Text = cboOtpremno.Text
                    frmArtikliUMinusu.lblDatumDok.Text = Format(DateTime.Now, "dd.MM.yyyy HH:mm:ss")
                    frmArtikliUMinusu.lblBrojDok.Text = nudBroj.Value
                    If Not chkUlaz.Checked Then frmArtikliUMinusu.lblVrstaDok.Text = ml_string(4552, "STORNO TRGOVAČKOG MEĐUSKLADIŠNOG IZLAZA")
                    If chkUlaz.Checked Then frmArtikliUMinusu.lblVrstaDok.Text = ml_string(4553, "STORNO TRGOVAČKOG MEĐUSKLADIŠNOG ULAZA")
                    frmArtikliUMinusu.dgv.DataSource = dt : frmArtikliUMinusu.ShowDialog()
                    Exit Sub
                End If
            End If

            If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3353, "STORNO DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            poruka_radim(False, "", "") : Application.DoEvents()
            ' Reversal itself is done by ZakljuciMedjuskladisnicu with the konsignacija flag taken
            ' from the checkbox. Only on success is the header list reloaded.
            If ZakljuciMedjuskladisnicu(nudIDMed.Value, False, True, chkKonsignacija.Checked) Then
                poruka_radim(True, "", "") : Application.DoEvents()
                PrikaziMedjuSkl()
            Else
                poruka_radim(True, "", "") : Application.DoEvents()
                XtraMessageBox.Show(ml_string(3354, "GREŠKA PRI STORNIRANJU DOKUMENTA !"), ml_string(3353, "STORNO DOKUMENTA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            ' After reversal, focus goes to the location box of the opposite side.
            txtEAN.Enabled = True : If chkUlaz.Checked Then cboOtpremno.Focus() Else cboDopremno.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Reloads the items of the document in nudIDMed, ordered by item number. Each line's amount is
    ''' computed in SQL as quantity times retail price.
    ''' </summary>
    Public Sub PrikaziStavke()
        Try
            Dim dt As DataTable = Nothing
            dt = SelectResult("SELECT MedjusklS.IDGlave, MedjusklS.BrStavke, MedjusklS.IDArtikla, case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, MedjusklS.Kolicina, MedjusklS.NC, MedjusklS.Marza, MedjusklS.MarzaIznos, MedjusklS.PDVID, MedjusklS.PDVStopa, MedjusklS.PDVIznos, MedjusklS.Ambalaza, MedjusklS.MPC, MedjusklS.Kolicina * MedjusklS.MPC AS Iznos, MedjusklS.EAN FROM Artikli INNER JOIN MedjusklS ON Artikli.ID = MedjusklS.IDArtikla WHERE MedjusklS.IDGlave = " & nudIDMed.Value & " ORDER BY MedjusklS.BrStavke", Nothing, True)
            dgvMedjuskl.DataSource = dt
            If dgvMedjuskl.RowCount > 0 Then
                ' Rows are ordered by BrStavke, so the last row holds the highest number. Items
                ' numbered 1, 2, 5 give 6 as the next number, and an empty grid gives 1.
                nudRB.Value = dgvMedjuskl.Rows(dgvMedjuskl.RowCount - 1).Cells("BrStavke").Value + 1
            Else
                nudRB.Value = dgvMedjuskl.RowCount + 1
            End If
            ' A grid index of -1 means nothing to reselect: no current cell, scrolled to the last
            ' row. Otherwise that row is selected and scrolled to.
            If nudGridIndex.Value = -1 Then
                dgvMedjuskl.CurrentCell = Nothing
                If dgvMedjuskl.RowCount > 1 Then dgvMedjuskl.FirstDisplayedScrollingRowIndex = dgvMedjuskl.RowCount - 1
            Else
                Try
                    dgvMedjuskl.Rows(nudGridIndex.Value).Selected = True
                    If dgvMedjuskl.RowCount > 1 Then dgvMedjuskl.FirstDisplayedScrollingRowIndex = CInt(nudGridIndex.Value)
                Catch ex As Exception
                    ' An index outside the reloaded rows throws, so it is reset to -1 and the grid
                    ' falls back to the no-selection view.
                    nudGridIndex.Value = -1
                    dgvMedjuskl.CurrentCell = Nothing
                    If dgvMedjuskl.RowCount > 1 Then dgvMedjuskl.FirstDisplayedScrollingRowIndex = dgvMedjuskl.RowCount - 1
                End Try
            End If
        Catch ex As Exception
            ' Any failure while loading or binding shows one generic error, leaving the grid as it
            ' was.
            XtraMessageBox.Show(ml_string(4554, "Greška pri prikazu stavki međuskladišnice."), ml_string(4555, "Trgovačka međuskladišnica"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
