' Loads a selected grid row into the edit controls, deletes or replaces a saved item, updates the
' receipt header, unlocks a closed receipt and works prices back from an entered total. Most
' actions first call SmijeDOK_NaBazi for the selected MT and stop with a message when it fails.
' Item changes are written straight to PrimkeS through myConnection, without a transaction. After
' a change, nudGridIndex is set to -1 and PrikaziStavke reloads the grid. The save routine calls
' PrikaziBrojDok to get the next receipt number before it builds the receipt ID, and Prazni resets
' the controls for a new entry.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors


Partial Public Class frmPrimkaUGO
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Stavke"

    ''' <summary>
    ''' Copies the first selected grid row into the edit controls. The cell names match the aliases
    ''' in Prazni's query, where NC is the entered price (UnesenaCijena) and NCJMJ is the stored
    ''' per-JMJ price. Any failure, including having no selected row, is caught, and the message is
    ''' shown only when a row is selected, so a click with no selection stays silent.
    ''' </summary>
    Private Sub PrikaziStavku()
        Try
            nudRB.Value = dgvPrimkaUGO.SelectedRows(0).Cells.Item("BrStavke").Value
            txtEAN.Text = dgvPrimkaUGO.SelectedRows(0).Cells.Item("Sifra").Value
            lblNazivArtikla.Text = dgvPrimkaUGO.SelectedRows(0).Cells.Item("NazivArtikla").Value
            nudKolicina.Value = dgvPrimkaUGO.SelectedRows(0).Cells.Item("Kolicina").Value
            nudKolicinaJMJ.Value = dgvPrimkaUGO.SelectedRows(0).Cells.Item("KolicinaJMJ").Value
            nudIDArtikla.Value = dgvPrimkaUGO.SelectedRows(0).Cells.Item("IDArtikla").Value
            nudCijena.Value = dgvPrimkaUGO.SelectedRows(0).Cells.Item("NC").Value
            nudCijenaJMJ.Value = dgvPrimkaUGO.SelectedRows(0).Cells.Item("NCJMJ").Value
            nudRabat.Value = dgvPrimkaUGO.SelectedRows(0).Cells.Item("Rabat").Value
            nudUdioJMJ.Value = dgvPrimkaUGO.SelectedRows(0).Cells.Item("UdioJMJ").Value
            nudPDVID.Value = dgvPrimkaUGO.SelectedRows(0).Cells.Item("PDVID").Value
            nudPDVP.Value = dgvPrimkaUGO.SelectedRows(0).Cells.Item("PDVStopa").Value
            nudPDV.Value = dgvPrimkaUGO.SelectedRows(0).Cells.Item("PDVIznos").Value
            nudIznos.Value = dgvPrimkaUGO.SelectedRows(0).Cells.Item("Iznos").Value

            ' The price with VAT is recomputed only for a positive price; otherwise nudCijenaSPDV
            ' keeps its old value. When mSUSPDV is not 0, a price of 10.00 at 25 % gives 12.50;
            ' when it is 0, the net price is copied.
            If nudCijena.Value > 0 Then
                If mSUSPDV = 0 Then
                    nudCijenaSPDV.Value = nudCijena.Value
                Else
                    nudCijenaSPDV.Value = nudCijena.Value * (1 + (nudPDVP.Value / 100))
                End If
            End If

            ' Stock is looked up only when the TrenutnaZalihaDok registry setting is "1". It is
            ' taken at 23:59:59 of the document date, so movements later that same day are
            ' counted.
            If GetSetting("Bratenex", "OM", "TrenutnaZalihaDok", "0") = "1" Then
                Dim Zaliha As Decimal = 0

                Zaliha = ZalihaArtikla(cboMT.SelectedValue, CDate(Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59")), nudIDArtikla.Value)

                lblZaliha.Text = Zaliha
            End If
        Catch ex As Exception
            If dgvPrimkaUGO.SelectedRows.Count > 0 Then XtraMessageBox.Show(ex.Message, ml_string(5423, "UGOSTITELJSKA PRIMKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub dgvPrimkaUGO_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvPrimkaUGO.KeyDown
        ' Delete removes the selected item only when btnBriši is enabled, the database check
        ' passes and the user confirms.
        If e.KeyCode = Keys.Delete = True And btnBriši.Enabled = True Then
            If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
                Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
                Application.DoEvents()
                Exit Sub
            End If
            If XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(4183, "Brisanje stavke"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Exit Sub
            BrišiStavku()
        End If
    End Sub

    ''' <summary>
    ''' Works only when btnZakljuci is enabled and a row is selected. The batch deletes the item and
    ''' then moves every later BrStavke down by one, so deleting item 3 of 5 turns items 4 and 5
    ''' into 3 and 4. Both statements run in one command with no transaction around them.
    ''' </summary>
    Public Sub BrišiStavku()
        If btnZakljuci.Enabled = False Or dgvPrimkaUGO.RowCount = 0 Or dgvPrimkaUGO.SelectedRows.Count = 0 Then Exit Sub
        Dim cmdSQL As SqlClient.SqlCommand
        Try
            Dim SqlCMDText As String
            SqlCMDText = "DELETE FROM PrimkeS where IDGlave=" & nudIDPrimke.Value & " and BrStavke=" & dgvPrimkaUGO.SelectedRows(0).Cells.Item("BrStavke").Value & ";" & _
                        "UPDATE PrimkeS set BrStavke=BrStavke-1 where IDGlave=" & nudIDPrimke.Value & " and BrStavke >" & dgvPrimkaUGO.SelectedRows(0).Cells.Item("BrStavke").Value

            cmdSQL = New SqlCommand(SqlCMDText, myConnection)
            cmdSQL.CommandText = SqlCMDText
            cmdSQL.ExecuteNonQuery()
            nudGridIndex.Value = -1
            PrikaziStavke()
            ' txtEAN was disabled when the row was clicked, so it is enabled again here for the
            ' next entry.
            txtEAN.Enabled = True

            txtEAN.Focus()
        Catch ex As Exception
            Poruka(ml_string(3362, "GREŠKA PRI BRISANJU ! (") & ex.Message & ")")
        End Try
    End Sub

#End Region

    Private Sub btnIspis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        IspisDokumenta(nudIDPrimke.Value, 1, False, False)
    End Sub

    ''' <summary>
    ''' Loading an existing item disables txtEAN. Saving, deleting or replacing an item enables it
    ''' again. If the selected index cannot be read, the error is ignored and nudGridIndex keeps its
    ''' old value.
    ''' </summary>
    Private Sub dgvPrimkaUGO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvPrimkaUGO.Click
        If dgvPrimkaUGO.RowCount = 0 Then Exit Sub
        txtEAN.Enabled = False
        PrikaziStavku()
        Try
            nudGridIndex.Value = dgvPrimkaUGO.SelectedRows(0).Index
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The next number is the last UGO receipt number plus one, for example 344 gives 345. On any
    ''' error, nudBroj silently keeps its previous value.
    ''' </summary>
    Private Sub PrikaziBrojDok()
        Try
            nudBroj.Value = ZadnjaUGOPrimka() + 1
        Catch ex As Exception
        End Try
    End Sub

#Region "Glava"
    Private Sub btnUpdateGlave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdateGlave.Click
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        Try
            ' Editing is refused when the latest lock date is on or after the document date.
            Dim ZadnjiLock As Date = ZadnjiLockDatum(cboMT.SelectedValue)
            If ZadnjiLock >= dtpDatum.Value Then
                Poruka(ml_string(5419, "PERIOD JE PROKNJIŽEN !") & vbCrLf & vbCrLf & ml_string(5420, "NIJE MOGUĆA PROMJENA PODATAKA !"))
                Application.DoEvents()
                Exit Sub
            End If

            If XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(4564, "Ažuriranje zaglavlja"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            Dim cmdSQL As SqlClient.SqlCommand
            Dim SqlCMDText As String = ""
            cmdSQL = New SqlCommand(SqlCMDText, myConnection)

            ' Only partner, date, delivery note, amounts and invoice are changed. MT, year and
            ' number stay the same, so the ID built from them stays consistent. Commas in decimals
            ' are replaced with dots because the decimal text follows the current culture and SQL
            ' needs a dot.
            SqlCMDText = "Update PrimkeG SET PartnerID=" & 0 + txt_dobavljac.Text & " , Datum='" & Format(dtpDatum.Value, "yyyy-MM-dd") & "' , Otpremnica='" & Replace(Me.txtDokument.Text, "'", "''") & "',  Nettoiznos =" & Replace(nudNettoIznosDokumenta.Value, ",", ".") & ", BruttoIznos = " & Replace(nudBruttoIznosDokumenta.Value, ",", ".") & ", Racun='" & Replace(txtRacun.Text, "'", "''") & "' where ID=" & nudIDPrimke.Value
            cmdSQL.CommandText = SqlCMDText

            cmdSQL.ExecuteNonQuery()
            nudBroj.Focus()
            Poruka(ml_string(3364, "ZAGLAVLJE DOKUMENTA USPJEŠNO AŽURIRANO"))
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(4565, "Greška pri ažuriranju zaglavlja dokumenta."), ml_string(5421, "Ugostiteljska primka"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region


    Private Sub cboMT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
    End Sub

    Private Sub txtEAN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged

    End Sub


    Private Sub dgvPrimkaUGO_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPrimkaUGO.CellContentClick

    End Sub

    ''' <summary>
    ''' The checks run in this order: permission 266, an open fiscal day, the receipt exists, it is
    ''' closed, it is not cancelled, it has at most one later inventory, and its period is not
    ''' locked. Only then is the user asked to confirm, and OtkljucajPrimku does the unlock.
    ''' </summary>
    Private Sub btnOtkljucaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOtkljucaj.Click
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        Try
            If DozvolaOK(266, gUserID, True) = False Then Exit Sub 'Nema ovlast za otključavanje
            ' In VB, comparing a string with Nothing also matches an empty string, so this is the
            ' same test as the save routine's vbNullString check.
            If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If

            Dim IDInventure As Long = 0
            'Prvo se provjerava da li je primka u sustavu zaključena da bi se uopće ušlo u otključavanje
            Dim dtTemp As DataTable = SelectResult("Select Zakljuceno, Storno, DatumZaklj from PrimkeG where ID=" & nudIDPrimke.Value, Nothing, True)
            If dtTemp.Rows.Count = 0 Then
                XtraMessageBox.Show(ml_string(5402, "PRIMKA NE POSTOJI"), ml_string(5403, "OTKLJUČAVANJE PRIMKE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            'Ako nije zakljucena onda je ne mozemo otljucavati
            If dtTemp.Rows(0).Item("Zakljuceno") = False Then
                XtraMessageBox.Show(ml_string(5404, "NE ZAKLJUČENU PRIMKU NE MOŽETE OTKLJUČATI"), ml_string(5403, "OTKLJUČAVANJE PRIMKE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            'Ako je storno onda se ne može otljucati
            If dtTemp.Rows(0).Item("Storno") = True Then
                XtraMessageBox.Show(ml_string(5405, "STORNIRANU PRIMKU NE MOŽETE OTKLJUČATI"), ml_string(5403, "OTKLJUČAVANJE PRIMKE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' Counts closed, non-cancelled inventories of type 1 for storage 'U' in this MT that
            ' were closed on or after the receipt's close date. Exactly one such inventory is
            ' allowed; two or more block the unlock.
            Dim dtInventure As DataTable = SelectResult(" Select ID, DatumZaklj from InventuraG where MT=" & cboMT.SelectedValue & " and VrstaSkladista='U' and VrstaInventure=1 and Zakljuceno=1 and Storno=0 " & _
                                                       " and DatumZaklj >= '" & Format(dtTemp.Rows(0).Item("DatumZaklj"), "yyyy-MM-dd HH:mm:ss") & "'", Nothing, True)

            If dtInventure.Rows.Count > 1 Then
                'Pronadjeno je vise inventura nakon zakljucavanja primke
                XtraMessageBox.Show(ml_string(4136, "POSTOJI VIŠE OD JEDNA INVENTURA !") & vbNewLine & ml_string(5406, "PRIMKU JE NEMOGUĆE OTKLJUČATI"), ml_string(5403, "OTKLJUČAVANJE PRIMKE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' Because the dates are sorted in descending order, only the newest lock date is
            ' compared with the receipt's close date.
            Dim dtLock As DataTable = SelectResult("Select LockDatum from Lock where MT=" & cboMT.SelectedValue & " order by LockDatum DESC", Nothing, True)
            If dtLock.Rows.Count > 0 Then
                If dtLock.Rows(0).Item("LockDatum") >= dtTemp.Rows(0).Item("DatumZaklj") Then
                    'Zakljucano je period gdje se nalazi ovaj dokument
                    XtraMessageBox.Show(ml_string(5407, "POSLOVNI PERIOD U KOJEM SE PRIMKA NALAZI JE ZAKLJUČAN") & vbNewLine & ml_string(5406, "PRIMKU JE NEMOGUĆE OTKLJUČATI"), ml_string(5403, "OTKLJUČAVANJE PRIMKE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If

            If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3367, "OTKLJUČAVANJE DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

            If OtkljucajPrimku(nudIDPrimke.Value) = True Then
                Poruka(ml_string(5408, "PRIMKA USPJEŠNO OTKLJUČANA"))
            Else
                Poruka(ml_string(5409, "PRIMKA NIJE USPJEŠNO OTKLJUČANA"))
            End If
            ' The header is reloaded whether or not the unlock succeeded.
            dtTemp = Nothing
            dtInventure = Nothing
            dtLock = Nothing
            PrikaziPrimku()
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(5410, "GREŠKA PRI OTKLJUČAVANJU PRIMKE"), ml_string(5411, "DOKUMENT PRIMKE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#Region "Rabat"
    Private Sub nudIznos_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudIznos.GotFocus
        nudIznos.Select(0, Len(nudIznos.Text))
    End Sub
    Private Sub nudIznos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudIznos.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnSpremi.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Leaving the total field recalculates the line from it and then disables the field.
    ''' </summary>
    Private Sub nudIznos_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudIznos.LostFocus
        IzracunajPoIznosu()
        nudIznos.Enabled = False
    End Sub

    ''' <summary>
    ''' Works the prices back from the after-discount total. With quantity 2, UdioJMJ 0.5, discount
    ''' 10 % and total 90: KolicinaJMJ becomes 1, 90 / 0.9 = 100, nudCijena becomes 100 / 1 × 0.5 =
    ''' 50, and nudCijenaJMJ becomes 50 / 0.5 = 100. A 100 % discount or a zero quantity makes the
    ''' division throw, and the error is shown in the message box.
    ''' </summary>
    Private Sub IzracunajPoIznosu()
        If nudKolicinaJMJ.Value = 0 Or nudUdioJMJ.Value = 0 Then Exit Sub

        Try
            nudKolicinaJMJ.Value = nudKolicina.Value * nudUdioJMJ.Value
            nudCijena.Value = (nudIznos.Value / (1 - (nudRabat.Value / 100)) / nudKolicinaJMJ.Value) * nudUdioJMJ.Value
            nudCijenaJMJ.Value = nudCijena.Value / nudUdioJMJ.Value
            ' VAT is computed from the per-JMJ price, not from the entered unit price.
            nudPDV.Value = IznosPoreza(nudPDVP.Value, nudCijenaJMJ.Value)
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5422, "GREŠKA PRI IZRAČUNU !") & vbNewLine & ex.Message, ml_string(5423, "UGOSTITELJSKA PRIMKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub nudUdioJMJ_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudUdioJMJ.ValueChanged
    End Sub

    Private Sub nudIznos_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudIznos.ValueChanged

    End Sub

    ''' <summary>
    ''' Returns True when the supplier in txt_dobavljac has a VrstaObveznika other than 1. A missing
    ''' Adresar row or any other error gives False.
    ''' </summary>
    Private Function _dobavljac_r2(ByVal id_dobavljaca) As Boolean
        Try
            Dim db As DataTable = SelectResult("select VrstaObveznika from Adresar where id=" & 0 + txt_dobavljac.Text, Nothing, True)

            If db.Rows(0).Item("VrstaObveznika") <> 1 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
#End Region

    ''' <summary>
    ''' The discount comes from frmRabatNaRabat.IzracunajRabat. On any error, the discount is left
    ''' unchanged without a message.
    ''' </summary>
    Private Sub btnRabatNaRabat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRabatNaRabat.Click
        Try
            nudRabat.Value = frmRabatNaRabat.IzracunajRabat()
            nudRabat.Select(0, Len(nudRabat.Text))
            nudRabat.Focus()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnNoviUnos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoviUnos.Click
        Prazni()
    End Sub

    Private Sub Prazni()
        ' IDGlave -1 returns no rows but gives the grid the column layout that PrikaziStavku
        ' reads.
        Dim sSQL As String = " Select BrStavke,IDArtikla,Naziv as NazivArtikla,UnesenaKolicina as Kolicina,Kolicina as KolicinaJMJ,UnesenaCijena as NC, NC as NCJMJ,Rabat,UdioJMJ,NC*Kolicina as Iznos, PDVID, PDVStopa, PDVIznos, EAN as Sifra, Artikli.Vrsta " & _
            "from PrimkeS LEFT Join Artikli on PrimkeS.IDArtikla=Artikli.ID WHERE PrimkeS.IDGlave=-1 ORDER BY BrStavke"

        Dim dtStavke As DataTable = SelectResult(sSQL, Nothing, True)
        dgvPrimkaUGO.DataSource = dtStavke

        ' With the grid just emptied, this normally sets the item number back to 1.
        nudRB.Value = dgvPrimkaUGO.RowCount + 1
        txtEAN.Clear()
        nudKolicina.Value = 0
        nudCijena.Value = 0
        nudKolicinaJMJ.Value = 0
        nudCijenaJMJ.Value = 0
        ' UdioJMJ is reset to 1 rather than 0 because saving rejects a zero value.
        nudUdioJMJ.Value = 1
        nudRabat.Value = 0
        nudIznos.Value = 0
        nudPDV.Value = 0
        lblNazivArtikla.Text = Nothing
        nudIDArtikla.Value = 0
        txtDokument.Clear()
        txtRacun.Clear()
        nudCijenaSPDV.Value = 0
        lblStatusDok.Visible = False
        dgvPrimkaUGO.CurrentCell = Nothing
        cboMT.Focus()
    End Sub

#Region "Iznos"

    Private Sub nudIznosDokumenta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudNettoIznosDokumenta.GotFocus
        nudNettoIznosDokumenta.Select(0, Len(nudNettoIznosDokumenta.Text))
    End Sub
    Private Sub nudIznosDokumenta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudNettoIznosDokumenta.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter is turned into Tab so that focus moves to the next control.
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudIznosDokumenta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudNettoIznosDokumenta.LostFocus
    End Sub

#End Region

    Private Sub ObrišiArtiklToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ObrišiArtiklToolStripMenuItem.Click
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        ' The delete menu works only while btnSpremi is enabled, and BrišiStavku applies its own
        ' further checks.
        If btnSpremi.Enabled = True Then
            BrišiStavku()
        End If

    End Sub

    ''' <summary>
    ''' Replaces the article of the selected item but keeps its quantity and prices. FindPLU
    ''' returning 0 cancels, because a Long compared with Nothing is compared with 0.
    ''' </summary>
    Public Sub ZamijeniStavku()
        If btnZakljuci.Enabled = False Or dgvPrimkaUGO.RowCount = 0 Or dgvPrimkaUGO.SelectedRows.Count = 0 Then Exit Sub

        Dim IDArtikla As Long = frmFindPLU.FindPLU(2, 999, 999, 0, 999, 999, 999, 0, False, 999, Nothing)
        Dim Porez As Integer = 0
        Dim Stopa As Integer = 0

        If IDArtikla = Nothing Then
            Exit Sub
        End If

        Dim cmdSQL As SqlClient.SqlCommand
        Dim dtArtikl As DataTable = Nothing
        Dim SqlCMDText As String = ""

        Try
            dtArtikl = SelectResult("select Artikli.Porez, PoreziPDV.Stopa from Artikli inner join PoreziPDV on Artikli.Porez=PoreziPDV.ID where Artikli.ID=" & IDArtikla, Nothing, True)
            Porez = dtArtikl.Rows(0).Item("Porez")
            Stopa = dtArtikl.Rows(0).Item("Stopa")

            ' The article's VAT ID and rate are copied, and PDVIznos is recomputed in SQL as NC ×
            ' rate / 100.0, so NC 8.00 at 25 gives 2.00. The .0 makes SQL divide as decimals
            ' instead of integers.
            SqlCMDText = "Update PrimkeS set IDArtikla=" & IDArtikla & ", PDVID=" & Porez & ", PDVStopa=" & Replace(Stopa, ",", ".") & ", PDVIznos = NC*" & Stopa & "/100.0 where IDGlave=" & nudIDPrimke.Value & " and BrStavke=" & dgvPrimkaUGO.SelectedRows(0).Cells.Item("BrStavke").Value

            cmdSQL = New SqlCommand(SqlCMDText, myConnection)
            cmdSQL.CommandText = SqlCMDText

            cmdSQL.ExecuteNonQuery()
            nudGridIndex.Value = -1
            PrikaziStavke()
            txtEAN.Enabled = True

            txtEAN.Focus()
        Catch ex As Exception
            Poruka(ml_string(3362, "GREŠKA PRI BRISANJU ! (") & ex.Message & ")")
        End Try
    End Sub

    Private Sub ZamijeniArtiklToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZamijeniArtiklToolStripMenuItem.Click
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        ' As with deleting, replacing an item is allowed only while btnSpremi is enabled.
        If btnSpremi.Enabled = True Then
            ZamijeniStavku()
        End If
    End Sub

    Private Sub nudKolicina_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKolicina.ValueChanged

    End Sub

    Private Sub nudKolicinaJMJ_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKolicinaJMJ.ValueChanged

    End Sub
End Class
