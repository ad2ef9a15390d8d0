' This partial form class handles a hospitality goods receipt. It copies a selected grid row into
' the edit fields, deletes or swaps line items directly in PrimkeS, rewrites the PrimkeG header,
' unlocks a closed receipt after a chain of checks, and recomputes the unit price from an entered
' amount. Data flows from dgvPrimkaUGO into the editors through PrikaziStavku. Changes go straight
' to the database over the shared myConnection. After a line change, nudGridIndex is set to -1 and
' PrikaziStavke reloads the grid. Several handlers first call SmijeDOK_NaBazi for the location in
' cboMT and stop when it returns False; nudIDPrimke identifies the header row they act on.
Imports SmartOffice.modSmartOffice
Imports SmartOffice.modVI_Postavke
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports SmartOffice.modVI_Postavke.ArtikliDataTable
Imports SmartOffice.modVI_Postavke.PrimkeGDataTable
Imports SmartOffice.modVI_Postavke.PrimkeSDataTable
Imports SmartOffice.modVI_Postavke.InventuraSDataTable
Imports SmartOffice.modVI_Postavke.Matichni_brojDataTable

Partial Public Class frmPrimkaUGO_DEV
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Reads each editor value from SelectedRows(0) by column name, so the grid's data source must
    ''' expose exactly these column names.
    ''' </summary>
    Private Sub PrikaziStavku()

        ' A failure on a selected row is shown; the fields assigned before it keep their new values
        ' while the rest stay as they were.
        Try

            nudRB.Value = dgvPrimkaUGO.SelectedRows(0).Cells("BrStavke").Value
            txtEAN.Text = dgvPrimkaUGO.SelectedRows(0).Cells("Sifra").Value
            lblNazivArtikla.Text = dgvPrimkaUGO.SelectedRows(0).Cells("NazivArtikla").Value
            nudKolicina.Value = dgvPrimkaUGO.SelectedRows(0).Cells("Kolicina").Value
            nudKolicinaJMJ.Value = dgvPrimkaUGO.SelectedRows(0).Cells("KolicinaJMJ").Value
            nudIDArtikla.Value = dgvPrimkaUGO.SelectedRows(0).Cells("IDArtikla").Value

            nudCijena.Value = dgvPrimkaUGO.SelectedRows(0).Cells("NC").Value
            nudCijenaJMJ.Value = dgvPrimkaUGO.SelectedRows(0).Cells("NCJMJ").Value
            nudRabat.Value = dgvPrimkaUGO.SelectedRows(0).Cells("Rabat").Value
            nudUdioJMJ.Value = dgvPrimkaUGO.SelectedRows(0).Cells("UdioJMJ").Value
            nudPDVID.Value = dgvPrimkaUGO.SelectedRows(0).Cells("PDVID").Value
            nudPDVP.Value = dgvPrimkaUGO.SelectedRows(0).Cells("PDVStopa").Value
            nudPDV.Value = dgvPrimkaUGO.SelectedRows(0).Cells("PDVIznos").Value
            nudIznos.Value = dgvPrimkaUGO.SelectedRows(0).Cells("Iznos").Value

            nudCijena_Valuta.Value = dgvPrimkaUGO.SelectedRows(0).Cells("nc_valuta").Value


            ' The gross price is filled only for a positive net price. For example, net 10 at a
            ' rate of 25 gives 10 * 1.25 = 12.5. Otherwise nudCijenaSPDV keeps whatever it showed
            ' before.
            If nudCijena.Value > 0 Then
                nudCijenaSPDV.Value = nudCijena.Value * (1 + nudPDVP.Value / 100)
            End If

            ' Stock is shown only when the "TrenutnaZalihaDok" setting is "1"; the default "0"
            ' skips it. Stock is taken at the end of the document date (23:59:59) for the selected
            ' location and article.
            If GetSetting("Bratenex", "OM", "TrenutnaZalihaDok", "0") = "1" Then
                Dim zaliha As Decimal = 0
                zaliha = ZalihaArtikla(cboMT.SelectedValue, Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59"), nudIDArtikla.Value)
                lblZaliha.Text = zaliha
            End If

        Catch ex As Exception
            ' The message appears only when a row is selected, so a failure caused by having no
            ' selection passes silently.
            If dgvPrimkaUGO.SelectedRows.Count > 0 Then XtraMessageBox.Show(ex.Message, ml_string(5423, "UGOSTITELJSKA PRIMKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Delete asks for confirmation before calling BrišiStavku, and only after the database check
    ''' passes.
    ''' </summary>
    Private Sub dgvPrimkaUGO_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvPrimkaUGO.KeyDown
        If e.KeyCode = Keys.Delete Then
            If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
                Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
                System.Windows.Forms.Application.DoEvents()
                Exit Sub
            End If
            If XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(4183, "Brisanje stavke"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
            BrišiStavku()
        End If

    End Sub

    Public Sub BrišiStavku()

        ' Nothing happens while btnZakljuci is disabled, the grid is empty or no row is selected.
        ' Or evaluates all three operands, which is harmless here because each is a plain property
        ' read.
        If btnZakljuci.Enabled = False Or dgvPrimkaUGO.RowCount = 0 Or dgvPrimkaUGO.SelectedRows.Count = 0 Then Exit Sub
        Try
            Dim SqlCmd As SqlCommand
            Dim sSQL As String

            sSQL = "DELETE FROM PrimkeS where IDGlave=" & nudIDPrimke.Value & " and BrStavke=" & dgvPrimkaUGO.SelectedRows(0).Cells("BrStavke").Value & ";" & _
            "UPDATE PrimkeS set BrStavke=BrStavke-1 where IDGlave=" & nudIDPrimke.Value & " and BrStavke >" & dgvPrimkaUGO.SelectedRows(0).Cells("BrStavke").Value

            SqlCmd = New System.Data.SqlClient.SqlCommand(sSQL, myConnection)
            SqlCmd.CommandText = sSQL
            SqlCmd.ExecuteNonQuery()

            ' Clears the remembered row index (set in dgvPrimkaUGO_Click) before PrikaziStavke
            ' reloads the lines.
            nudGridIndex.Value = -1

            PrikaziStavke()

            ' Re-enables barcode entry, which a grid click disables.
            txtEAN.Enabled = True
            txtEAN.Focus()
        Catch ex As Exception
            Poruka(ml_string(3362, "GREŠKA PRI BRISANJU ! (") & ex.Message & ")")
        End Try

    End Sub

    Private Sub btnIspis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnIspis.Click

        IspisDokumenta(nudIDPrimke.Value, 1, False, False)

    End Sub

    ''' <summary>
    ''' Clicking a row disables barcode entry, shows the row's values and stores its index. A
    ''' failure while reading the index is ignored.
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

    Private Sub PrikaziBrojDok()

        Try
            ' The proposed number is the last hospitality receipt number plus one. On any error
            ' nudBroj keeps its value.
            nudBroj.Value = ZadnjaUGOPrimka() + 1
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnUpdateGlave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdateGlave.Click

        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            System.Windows.Forms.Application.DoEvents()
            Exit Sub
        End If

        Try

            Dim LockDatum As DateTime = ZadnjiLockDatum(cboMT.SelectedValue)

            ' The comparison uses >=, so a lock date equal to the document date also blocks the
            ' header change.
            If LockDatum >= dtpDatum.Value Then
                Poruka(ml_string(5419, "PERIOD JE PROKNJIŽEN !") & ControlChars.NewLine & ControlChars.NewLine & ml_string(5420, "NIJE MOGUĆA PROMJENA PODATAKA !"))
                System.Windows.Forms.Application.DoEvents()
                Exit Sub
            End If

            If XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(4564, "Ažuriranje zaglavlja"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

            Dim SqlCmd As SqlCommand
            Dim sSQL As String

            sSQL = ""
            ' The command starts with empty text. The real SQL and the two parameters are attached
            ' just before execution.
            SqlCmd = New System.Data.SqlClient.SqlCommand(sSQL, myConnection)

            ' Decimal amounts go through CStr, which follows the current culture, and then have
            ' any comma replaced by a dot, so 1234,56 becomes 1234.56 for SQL. Only the two text
            ' fields go through parameters; the rest is concatenated into the statement.
            sSQL = "Update PrimkeG SET " & _
            "PartnerID=" & cboDobavljac.SelectedValue & " , " & _
            "Datum='" & Format(dtpDatum.Value, "yyyy-MM-dd") & "' , " & _
            "Otpremnica=@Otpremnica, " & _
            "Nettoiznos =" & Replace(CStr(nudNettoIznosDokumenta.Value), ",", ".") & ", " & _
            "BruttoIznos = " & Replace(CStr(nudBruttoIznosDokumenta.Value), ",", ".") & ", " & _
            "Tecaj = " & Replace(CStr(nudTecaj.Value), ",", ".") & ", " & _
            "Valuta = @Valuta" & _
            " where ID=" & nudIDPrimke.Value

            SqlCmd.CommandText = sSQL
            SqlCmd.Parameters.AddWithValue("@Otpremnica", txtDokument.Text)
            SqlCmd.Parameters.AddWithValue("@Valuta", txtValuta.Text)
            SqlCmd.ExecuteNonQuery()

            nudBroj.Focus()
            Poruka(ml_string(3364, "ZAGLAVLJE DOKUMENTA USPJEŠNO AŽURIRANO"))
        Catch ex As Exception
            ' Any failure shows a fixed message without the exception text, and the header stays
            ' unchanged unless ExecuteNonQuery already ran.
            XtraMessageBox.Show(ml_string(4565, "Greška pri ažuriranju zaglavlja dokumenta."), ml_string(5421, "Ugostiteljska primka"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged


    End Sub

    Private Sub txtEAN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged

    End Sub

    Private Sub dgvPrimkaUGO_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPrimkaUGO.CellContentClick

    End Sub

    Private Sub btnOtkljucaj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOtkljucaj.Click

        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            System.Windows.Forms.Application.DoEvents()
            Exit Sub
        End If

        Try
            ' The checks run in this order: permission 266, open fiscal day, receipt exists,
            ' receipt closed, receipt not cancelled, inventory count, period lock. Only then does
            ' the user confirm. Each failed check exits without changing anything.
            If DozvolaOK(266, gUserID, True) = False Then Exit Sub

            If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If

            Dim DatumZaklj As Long = 0

            '' provjeri postoji li barem jedna zaključena neprenesena inventura
            Dim Rez As DataTable
            ' One query fetches the closed and cancelled flags and the closing timestamp. The
            ' later inventory and lock checks compare against that timestamp.
            Rez = modSmartOffice.SelectResult("Select Zakljuceno, Storno, DatumZaklj from PrimkeG where ID=" & nudIDPrimke.Value, Nothing, True)
            If Rez.Rows.Count = 0 Then
                XtraMessageBox.Show(ml_string(5402, "PRIMKA NE POSTOJI"), ml_string(5403, "OTKLJUČAVANJE PRIMKE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' Only a closed receipt can be unlocked; an open one is rejected here.
            If Rez.Rows(0).Item("Zakljuceno") = False Then
                XtraMessageBox.Show(ml_string(5404, "NE ZAKLJUČENU PRIMKU NE MOŽETE OTKLJUČATI"), ml_string(5403, "OTKLJUČAVANJE PRIMKE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If Rez.Rows(0).Item("Storno") = True Then
                XtraMessageBox.Show(ml_string(5405, "STORNIRANU PRIMKU NE MOŽETE OTKLJUČATI"), ml_string(5403, "OTKLJUČAVANJE PRIMKE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            Dim RezInv As DataTable
            ' Counts this location's closed, non-cancelled inventories of storage type 'U' and
            ' inventory type 1 that were closed at or after the receipt's closing time.
            RezInv = modSmartOffice.SelectResult(" Select ID, DatumZaklj from InventuraG where MT=" & cboMT.SelectedValue & " and VrstaSkladista='U' and VrstaInventure=1 and Zakljuceno=1 and Storno=0 " & _
                                                 " and DatumZaklj >= '" & Format(Rez.Rows(0).Item("DatumZaklj"), "yyyy-MM-dd HH:mm:ss") & "'", Nothing, True)

            ' Zero or one such inventory lets the unlock continue; two or more block it.
            If RezInv.Rows.Count > 1 Then
                XtraMessageBox.Show(ml_string(4136, "POSTOJI VIŠE OD JEDNA INVENTURA !") & ControlChars.NewLine & ml_string(5406, "PRIMKU JE NEMOGUĆE OTKLJUČATI"), ml_string(5403, "OTKLJUČAVANJE PRIMKE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If


            '' // provjeri postoji li zaključani período kojem primka pripada


            Dim RezLock As DataTable
            ' Rows are ordered by LockDatum descending, so only the latest lock is compared. With
            ' no lock rows the check is skipped.
            RezLock = modSmartOffice.SelectResult("Select LockDatum from Lock where MT=" & cboMT.SelectedValue & " order by LockDatum DESC", Nothing, True)
            If RezLock.Rows.Count > 0 Then
                ' A lock on or after the receipt's closing time means the receipt lies in a locked
                ' period.
                If RezLock.Rows(0).Item("LockDatum") >= Rez.Rows(0).Item("DatumZaklj") Then
                    XtraMessageBox.Show(ml_string(5407, "POSLOVNI PERIOD U KOJEM SE PRIMKA NALAZI JE ZAKLJUČAN") & ControlChars.NewLine & ml_string(5406, "PRIMKU JE NEMOGUĆE OTKLJUČATI"), ml_string(5403, "OTKLJUČAVANJE PRIMKE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If

            If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3367, "OTKLJUČAVANJE DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
            If OtkljucajPrimku(nudIDPrimke.Value) = True Then
                Poruka(ml_string(5408, "PRIMKA USPJEŠNO OTKLJUČANA"))
            Else
                Poruka(ml_string(5409, "PRIMKA NIJE USPJEŠNO OTKLJUČANA"))
            End If

            Rez = Nothing
            RezInv = Nothing
            RezLock = Nothing
            ' The receipt is reloaded whether or not OtkljucajPrimku reported success, so the form
            ' shows the current database state.
            PrikaziPrimku()
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(5410, "GREŠKA PRI OTKLJUČAVANJU PRIMKE"), ml_string(5411, "DOKUMENT PRIMKE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub nudIznos_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudIznos.GotFocus
        ' Selects the whole text on focus so typing replaces the old amount.
        nudIznos.Select(0, Len(nudIznos.Text))
    End Sub

    Private Sub nudIznos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudIznos.KeyDown
        ' Enter acts as Tab and moves focus on, which raises LostFocus and the recalculation.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub nudIznos_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudIznos.LostFocus
        ' Recalculates from the amount and then disables the field. No shown code enables it
        ' again.
        IzracunajPoIznosu()
        nudIznos.Enabled = False
    End Sub

    ''' <summary>
    ''' Works backwards from the line total. Example: Kolicina 2 and UdioJMJ 6 give KolicinaJMJ 12.
    ''' Iznos 90 at a 10% discount gives 90 / 0.9 = 100 before discount, which is 100 / 12 = 8.3333
    ''' per base unit and 8.3333 * 6 = 50 per entered unit. CijenaJMJ is then 50 / 6 = 8.3333, and
    ''' PDV is computed on that base-unit price.
    ''' </summary>
    Private Sub IzracunajPoIznosu()

        ' A zero KolicinaJMJ or UdioJMJ, a 100% discount, or a result outside an editor's range
        ' throws here. The error is shown, and any fields assigned before the failure keep their
        ' new values.
        Try
            nudKolicinaJMJ.Value = nudKolicina.Value * nudUdioJMJ.Value
            nudCijena.Value = (((nudIznos.Value / (1 - (nudRabat.Value / 100)))) / nudKolicinaJMJ.Value) * nudUdioJMJ.Value
            nudCijenaJMJ.Value = nudCijena.Value / nudUdioJMJ.Value
            nudPDV.Value = IznosPoreza(nudPDVP.Value, nudCijenaJMJ.Value)
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(5422, "GREŠKA PRI IZRAČUNU !") & ControlChars.NewLine & ex.Message, ml_string(5423, "UGOSTITELJSKA PRIMKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub nudUdioJMJ_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudUdioJMJ.ValueChanged

    End Sub

    Private Sub nudIznos_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudIznos.ValueChanged

    End Sub



    Private Sub nudCijena_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudCijena.ValueChanged

    End Sub

    Private Sub btnRabatNaRabat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRabatNaRabat.Click
        Try
            ' The discount comes from the compound-discount form. Any error, such as a value the
            ' editor rejects, is ignored and leaves nudRabat unchanged.
            nudRabat.Value = My.Forms.frmRabatNaRabat.IzracunajRabat()
            nudRabat.Select(0, Len(nudRabat.Text))
            nudRabat.Focus()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnNoviUnos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNoviUnos.Click
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            System.Windows.Forms.Application.DoEvents()
            Exit Sub
        End If

        ' Clearing the form for new entry is allowed only after the database check passes.
        Prazni()
    End Sub

    Private Sub Prazni()

        Dim sSQL As String

        ' IDGlave=-1 returns an empty table with the same columns, so the grid keeps its column
        ' layout but shows no lines.
        sSQL = "Select BrStavke,IDArtikla,Naziv as NazivArtikla,UnesenaKolicina as Kolicina,Kolicina as KolicinaJMJ,UnesenaCijena as NC,NC as NCJMJ,Rabat,UdioJMJ,NC*Kolicina as Iznos, PDVID, PDVStopa, PDVIznos, EAN as Sifra from PrimkeS LEFT Join Artikli on PrimkeS.IDArtikla=Artikli.ID WHERE PrimkeS.IDGlave=-1 ORDER BY BrStavke"
        dgvPrimkaUGO.DataSource = modSmartOffice.SelectResult(sSQL, Nothing, True)
        ' The line number is the grid's RowCount plus one.
        nudRB.Value = dgvPrimkaUGO.RowCount + 1
        txtEAN.Clear()

        nudKolicina.Value = 0
        nudCijena.Value = 0
        nudKolicinaJMJ.Value = 0
        nudCijenaJMJ.Value = 0
        ' UdioJMJ resets to 1 rather than 0, so the division by it in IzracunajPoIznosu stays
        ' defined.
        nudUdioJMJ.Value = 1
        nudRabat.Value = 0
        nudIznos.Value = 0
        nudPDV.Value = 0
        lblNazivArtikla.Text = Nothing
        nudIDArtikla.Value = 0
        txtDokument.Clear()
        nudCijenaSPDV.Value = 0
        lblStatusDok.Visible = False
        ' Clearing CurrentCell removes the highlighted cell from the emptied grid.
        dgvPrimkaUGO.CurrentCell = Nothing
        cboMT.Focus()
    End Sub

    Private Sub txtDokument_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDokument.TextChanged

    End Sub


    ''' <summary>
    ''' The handler names refer to IznosDokumenta, but they are wired to nudNettoIznosDokumenta and
    ''' give it the same select-all and Enter-as-Tab behaviour.
    ''' </summary>
    Private Sub nudIznosDokumenta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudNettoIznosDokumenta.GotFocus
        nudNettoIznosDokumenta.Select(0, Len(nudNettoIznosDokumenta.Text))
    End Sub

    Private Sub nudIznosDokumenta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudNettoIznosDokumenta.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub nudIznosDokumenta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudNettoIznosDokumenta.LostFocus
    End Sub


    Private Sub ObrišiArtiklToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ObrišiArtiklToolStripMenuItem.Click
        ' The context-menu delete calls BrišiStavku directly, without the database check or the
        ' confirmation that the Delete key uses.
        BrišiStavku()
    End Sub


    Public Sub ZamijeniStavku()
        ' Uses the same guard as BrišiStavku: the line must be editable and selected.
        If btnZakljuci.Enabled = False Or dgvPrimkaUGO.RowCount = 0 Or dgvPrimkaUGO.SelectedRows.Count = 0 Then Exit Sub
        ' A result of 0 from the article finder means nothing was chosen, and the method returns
        ' without changes.
        Dim SelIDArtikla As Long = My.Forms.frmFindPLU.FindPLU(2, 999, 999, 0, 999, 999, 999, 0, False, 999, Nothing)
        Dim SelPDVID As Integer = 0
        Dim SelPDVStopa As Integer = 0
        Dim dt As DataTable = Nothing
        Dim sSQL As String = ""
        If SelIDArtikla = 0 Then Exit Sub

        Try
            ' Reads the new article's tax ID and rate. If the article has no matching PoreziPDV
            ' row, Rows(0) throws and the catch shows the error.
            dt = SelectResult("select Artikli.Porez, PoreziPDV.Stopa from Artikli inner join PoreziPDV on Artikli.Porez=PoreziPDV.ID where Artikli.ID=" & SelIDArtikla, Nothing, True)

            SelPDVID = dt.Rows(0).Item("Porez")
            SelPDVStopa = dt.Rows(0).Item("Stopa")

            ' Only the article and its tax fields change; quantity and prices stay. PDVIznos is
            ' recomputed from the stored NC, so NC 8 at rate 25 gives 8 * 25 / 100.0 = 2. The ".0"
            ' makes SQL divide in decimals instead of integers.
            sSQL = "Update PrimkeS set IDArtikla=" & SelIDArtikla & _
                           ", PDVID=" & SelPDVID & ", PDVStopa=" & Replace(SelPDVStopa, ",", ".") & _
                           ", PDVIznos = NC*" & SelPDVStopa & "/100.0" & _
                           " where IDGlave=" & nudIDPrimke.Value & " and BrStavke=" & dgvPrimkaUGO.SelectedRows(0).Cells("BrStavke").Value

            Dim SqlCmd As SqlCommand
            SqlCmd = New System.Data.SqlClient.SqlCommand(sSQL, myConnection)
            SqlCmd.CommandText = sSQL
            SqlCmd.ExecuteNonQuery()
            ' As after a delete, the remembered index is cleared, the lines are reloaded, and
            ' focus returns to barcode entry.
            nudGridIndex.Value = -1
            PrikaziStavke()
            txtEAN.Enabled = True
            txtEAN.Focus()

        Catch ex As Exception
            Poruka(ml_string(3362, "GREŠKA PRI BRISANJU ! (") & ex.Message & ")")
        End Try



    End Sub

    Private Sub ZamijeniArtiklToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ZamijeniArtiklToolStripMenuItem.Click
        ZamijeniStavku()
    End Sub

    Private Sub nudKolicina_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudKolicina.ValueChanged

    End Sub

    Private Sub nudKolicinaJMJ_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudKolicinaJMJ.ValueChanged

    End Sub
End Class
