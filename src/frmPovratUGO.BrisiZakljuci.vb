' Handles deleting, reversing and closing a return document on this form, along with deleting
' single item rows and reloading the item grid. nudIDPov holds the document being worked on.
' nudGridIndex carries the selected grid row between the grid handlers and PrikaziStavke, with -1
' meaning no row selected. Each action first checks that this document kind may be worked on the
' selected location's database and that the user holds the needed permission. Closing and reversal
' can both be stopped by a negative-stock check that lists the failing articles in
' frmArtikliUMinusu. After that, they hand the work to ZakljuciPovrat and reload the header
' through PrikaziPovrat.
Imports DevExpress.XtraEditors
Partial Public Class frmPovratUGO
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Shared checks run first: the database rule, permission 100, and the fiscal day. The button
    ''' caption then picks the action. With the localized "Briši" caption, the whole return is
    ''' deleted; with any other caption, the document is reversed.
    ''' </summary>
    Private Sub btnBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisi.Click
        ' When SmijeDOK_NaBazi refuses the "ULAZ" kind for the selected location, nothing else
        ' runs. DoEvents lets the message paint before returning.
        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        If Not DozvolaOK(100, gUserID, True) Then
            Exit Sub
        End If

        ' GetSetting reads the Bratenex/OM registry section. The fiscal-day check is skipped
        ' whenever Lorraren is anything other than "0". A Nothing result from ZBO_Z is treated as
        ' no open fiscal day.
        If GetSetting("Bratenex", "OM", "Lorraren", "0") = "0" Then
            If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If
        End If

        ' The caption is compared through the same ml_string call that produces it, so the test
        ' holds in every language.
        If btnBrisi.Text = ml_string(296, "Briši") Then
            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), _
                                                          ml_string(3350, "Brisanje dokumenta"), MessageBoxButtons.YesNo, MessageBoxIcon.Question _
                                                          ) = MsgBoxResult.No Then Exit Sub

            Dim sSQL As String = ""

            Dim cmdTemp As New SqlClient.SqlCommand("", myConnection)

            Try
                ' Items are removed before their header, and the same @IDGlave parameter is reused
                ' by the statements after it.
                cmdTemp.CommandText = "Delete FROM PovratS WHERE IDGlave=@IDGlave"
                cmdTemp.Parameters.AddWithValue("@IDGlave", nudIDPov.Value)
                cmdTemp.ExecuteNonQuery()

                ' The vrsta_dokumenta=2 filter limits the delete to ambalaza_inventar rows booked
                ' for this document kind. Rows of other document kinds that share the same
                ' id_dokumenta are left alone.
                cmdTemp.CommandText = "Delete FROM ambalaza_inventar WHERE vrsta_dokumenta=2 and id_dokumenta=@IDGlave"
                cmdTemp.ExecuteNonQuery()

                cmdTemp.CommandText = "Delete FROM PovratG WHERE ID=@IDGlave"
                cmdTemp.ExecuteNonQuery()

                ' Once the header is gone, the entry fields are reset and both the header and the
                ' now empty item grid are reloaded.
                NovaStavka()
                PrikaziPovrat()
                PrikaziStavke()

                cboMT.Select()

                Poruka(ml_string(4930, "POVRATNICA USPJEŠNO OBRISANA"))

            Catch ex As Exception
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !"), _
                                                           ml_string(4931, "BRISANJE POVRATNICE"), MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try

        Else ' STORNIRANJE  

            ' Reversal needs permission 102, on top of permission 100 checked at the start of the
            ' handler.
            If Not DozvolaOK(102, gUserID, True) Then
                Exit Sub
            End If

            ' Reversal checks the fiscal day whatever the Lorraren setting is.
            If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If
            ' The stock check runs only when NedozvoljenOdlazakUminus is "1". dt collects the
            ' articles that fail the check and is later shown to the user.
            If GetSetting("Bratenex", "OM", "NedozvoljenOdlazakUminus", "0") = "1" Then
                Dim Zaliha As Decimal = 0
                Dim dt As New DataTable("dt")
                Dim dtArtikli As DataTable = Nothing

                Dim dcEAN As DataColumn = New DataColumn("EAN", GetType(String))
                Dim dcNaziv As DataColumn = New DataColumn("Naziv", GetType(String))
                Dim dcZaliha As DataColumn = New DataColumn("Zaliha", GetType(Decimal))
                Dim dcUnesenaKolicina As DataColumn = New DataColumn("UnesenaKolicina", GetType(Decimal))

                dt.Columns.Add(dcEAN)
                dt.Columns.Add(dcNaziv)
                dt.Columns.Add(dcZaliha)
                dt.Columns.Add(dcUnesenaKolicina)

                dtArtikli = SelectResult(" Select PovratS.EAN, case when Artikli.Sifra <> '' " & _
                                         "then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, " & _
                                         "SUM(PovratS.Kolicina) as Kolicina,PovratS.IDArtikla" & _
                                         " from PovratS inner join Artikli on Artikli.ID = PovratS.IDArtikla where PovratS.IDGlave = " & nudIDPov.Value & _
                                         " group by PovratS.EAN,Artikli.Naziv,PovratS.IDArtikla,Artikli.Sifra order by Artikli.Naziv", Nothing, True)


                ' Rows are grouped by EAN as well as article, so an article entered under two EANs
                ' gives two rows. Each row is checked with the article's quantity summed over all
                ' its rows.
                For i As Integer = 0 To dtArtikli.Rows.Count - 1
                    ' Stock is read at the current moment here, whereas closing reads it at
                    ' DatumZaUmanji.
                    Zaliha = ZalihaArtikla(cboMT.SelectedValue, Format(Date.Now, "yyyy-MM-dd HH:mm:ss"), dtArtikli.Rows(i).Item("IDArtikla"))
                    Dim UkupnaKolicina As Decimal = CDec(dtArtikli.Compute("SUM(Kolicina)", "IDArtikla = " & dtArtikli.Rows(i).Item("IDArtikla")))
                    ' A reversal adds the returned quantity back to stock. Stock of -5 with items
                    ' totalling 3 gives -2, so the row is listed. Stock of -1 with 3 gives 2,
                    ' which passes.
                    If Zaliha + UkupnaKolicina < 0 Then
                        Dim drNew As DataRow = dt.NewRow
                        drNew("EAN") = dtArtikli.Rows(i).Item("EAN")
                        drNew("Naziv") = dtArtikli.Rows(i).Item("Naziv")
                        drNew("Zaliha") = Zaliha
                        ' The listed quantity is this EAN row's own sum, while the test above used
                        ' the article's total.
                        drNew("UnesenaKolicina") = dtArtikli.Rows(i).Item("Kolicina")
                        dt.Rows.Add(drNew)
                    End If
                Next
                ' A single failing row stops the reversal. frmArtikliUMinusu is shown modally,
                ' labelled with the location, the current time and the document number.
                If dt.Rows.Count > 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4551, _
                                                               "NE MOŽETE ZAKLJUČITI DOKUMENT ZBOG ARTIKALA KOJI BI NAKON ZAKLJUČENJA MOGLI BITI U MINUSU."), _
                                                               ml_string(4212, "ZAKLJUČENJE"), MessageBoxButtons.OK, _
                                                               MessageBoxIcon.Information)
                    frmArtikliUMinusu.lblMT.Text = cboMT.Text
                    frmArtikliUMinusu.lblDatumDok.Text = Format(Date.Now, "dd.MM.yyyy HH:mm:ss")
                    frmArtikliUMinusu.lblBrojDok.Text = CStr(nudBroj.Value)
                    frmArtikliUMinusu.lblVrstaDok.Text = ml_string(4950, "STORNO UGOSTITELJSKOG POVRATA")
                    frmArtikliUMinusu.dgv.DataSource = dt
                    frmArtikliUMinusu.ShowDialog()
                    Exit Sub
                End If
            End If


            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), _
                                                          ml_string(3353, "STORNO DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question _
                                                          ) = MsgBoxResult.No Then Exit Sub

            ' The busy indicator is called with False before the long call and with True after it,
            ' on both outcomes. DoEvents lets each change repaint.
            poruka_radim(False, "", "")
            Application.DoEvents()

            ' Passing True as the second argument makes ZakljuciPovrat reverse the document; the
            ' close handler passes False.
            If ZakljuciPovrat(nudIDPov.Value, True, False, False) Then
                poruka_radim(True, "", "")
                Application.DoEvents()

                ' The header is reloaded only on success. On failure, the form keeps what it
                ' currently shows.
                PrikaziPovrat()
            Else
                poruka_radim(True, "", "")
                Application.DoEvents()
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3354, "GREŠKA PRI STORNIRANJU DOKUMENTA !"), _
                                                           ml_string(3353, "STORNO DOKUMENTA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            ' txtEAN is re-enabled on both outcomes, undoing the disable applied by a grid click.
            txtEAN.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Reloads the item rows of nudIDPov into the grid and sets the next item number. It then
    ''' restores either the remembered selection or a scroll to the end, and clears the entry
    ''' fields.
    ''' </summary>
    Private Sub PrikaziStavke()
        ' Iznos uses the stored Kolicina and NC, which are shown as KolicinaJMJ and NCJMJ, not the
        ' entered values. For example, NC 10, Kolicina 3 and Rabat 20 give 10*3*0.8 = 24.
        Dim sSQL As String = " Select BrStavke,IDArtikla,Naziv as NazivArtikla,UnesenaKolicina as Kolicina,Kolicina as KolicinaJMJ,UnesenaCijena as NC, " & _
        " NC as NCJMJ,Rabat,UdioJMJ,NC*Kolicina*(1-Rabat/100) as Iznos, PDVID, PDVStopa, PDVIznos, EAN as Sifra, KolicinaNesukladno" & _
        " from PovratS " & _
        " LEFT Join Artikli on PovratS.IDArtikla=Artikli.ID" & _
        " WHERE PovratS.IDGlave =" & nudIDPov.Value & " ORDER BY BrStavke"

        dgvPovratUGO.DataSource = SelectResult(sSQL, Nothing, True)

        ' Rows are ordered by BrStavke, so the last row holds the highest number. A last BrStavke
        ' of 7 gives 8, and an empty grid gives 0+1 = 1.
        If dgvPovratUGO.RowCount > 0 Then
            nudRB.Value = dgvPovratUGO.Rows(dgvPovratUGO.RowCount - 1).Cells("BrStavke").Value + 1
        Else
            nudRB.Value = dgvPovratUGO.RowCount + 1
        End If

        ' -1 means no row is selected and the grid scrolls to the newest item. Any other value
        ' re-selects the row the user clicked before the reload.
        If nudGridIndex.Value = -1 Then
            dgvPovratUGO.CurrentCell = Nothing
            If dgvPovratUGO.RowCount > 1 Then
                dgvPovratUGO.FirstDisplayedScrollingRowIndex = (dgvPovratUGO.RowCount - 1)
            End If
        Else
            ' Callers reset nudGridIndex to -1 after a row is deleted, so the stored index never
            ' points past the reloaded rows.
            dgvPovratUGO.Rows(CInt(nudGridIndex.Value)).Selected = True
            If dgvPovratUGO.RowCount > 1 Then
                dgvPovratUGO.FirstDisplayedScrollingRowIndex = CInt(nudGridIndex.Value)
            End If
        End If

        txtEAN.Text = Nothing
        lblNazivArtikla.Text = Nothing
        nudKolicina.Value = 0
        nudKolicinaJMJ.Value = 0
        nudCijena.Value = 0
        nudCijenaJMJ.Value = 0
        ' The unit ratio defaults to 1 while every other entry field returns to empty or zero.
        nudUdioJMJ.Value = 1
        nudPDVID.Value = 0
        nudPDVP.Value = 0
        nudPDV.Value = 0
        nudIznos.Value = 0

    End Sub

    ''' <summary>
    ''' Closing checks, in order: database rule, permission 101, item presence, fiscal day, header
    ''' existence, closed inventory, and negative stock. Only then does it ask for confirmation and
    ''' call ZakljuciPovrat in close mode.
    ''' </summary>
    Private Sub btnZakljuci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZakljuci.Click
        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If


        If Not DozvolaOK(101, gUserID, True) Then
            Exit Sub
        End If


        ' A document with no item rows can still be closed while btn_ambalaza is red. A document
        ' with ID 0 is always refused.
        If (dgvPovratUGO.RowCount = 0 And btn_ambalaza.BackColor <> Color.Red) Or nudIDPov.Value = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3356, "DOKUMENT KOJI NE SADRŽI STAVKE NIJE MOGUĆE ZAKLJUČITI."), _
                                                       ml_string(4933, "POVRATNICA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The open fiscal day is required only while the Lorraren setting is "0".
        If GetSetting("Bratenex", "OM", "Lorraren", "0") = "0" Then
            If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If
        End If

        Dim zboDatum As Date = ZBO_Datum(cboMT.SelectedValue)
        ' FiskalniDan defaults to True when the setting is missing.
        Dim FiskalniDan As Boolean = IIf(GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1", True, False)

        ' The header must exist because its Datum feeds DatumZaUmanji below.
        Dim dtPov As DataTable = SelectResult("select Datum from PovratG where ID=" & nudIDPov.Value, Nothing, True)
        If dtPov.Rows.Count = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4934, "ID POVRATA ") & nudIDPov.Value & _
                                                       ml_string(3358, " NE POSTOJI U BAZI."), _
                                                       ml_string(4951, "UGO POVRAT"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' With FiskalniDan set, the fiscal-day date is joined to the current clock time; otherwise
        ' the header's Datum date gets that time. The resulting string is converted back to Date.
        ' IIf evaluates both branches, so dtPov must have a row, which the check above ensures.
        Dim DatumZaUmanji As Date = IIf(FiskalniDan = True, zboDatum & " " & Format(Date.Now, "HH:mm:ss"), Format(dtPov.Rows(0).Item("Datum"), "yyyy-MM-dd") & " " & Format(Date.Now, "HH:mm:ss"))

        ' The result is kept in the form-level mPostojiInventura field, not in a local variable.
        ' Closing is refused when an inventory already closed covers DatumZaUmanji.
        mPostojiInventura = PostojiInventura(DatumZaUmanji, cboMT.SelectedValue, "U")
        If mPostojiInventura = True Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4167, "Datum zaključenja dokumenta ne može biti prije već zaključene inventure!"), _
                                                       ml_string(4168, "Provjera da li postoji zaključena inventura"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If GetSetting("Bratenex", "OM", "NedozvoljenOdlazakUminus", "0") = "1" Then
            Dim Zaliha As Decimal = 0
            Dim dt As New DataTable("dt")
            Dim dtArtikli As DataTable = Nothing

            Dim dcEAN As DataColumn = New DataColumn("EAN", GetType(String))
            Dim dcNaziv As DataColumn = New DataColumn("Naziv", GetType(String))
            Dim dcZaliha As DataColumn = New DataColumn("Zaliha", GetType(Decimal))
            Dim dcUnesenaKolicina As DataColumn = New DataColumn("UnesenaKolicina", GetType(Decimal))

            dt.Columns.Add(dcEAN)
            dt.Columns.Add(dcNaziv)
            dt.Columns.Add(dcZaliha)
            dt.Columns.Add(dcUnesenaKolicina)

            dtArtikli = SelectResult(" Select PovratS.EAN, case when Artikli.Sifra <> '' " & _
                                     "then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, " & _
                                     "SUM(PovratS.Kolicina) as Kolicina,PovratS.IDArtikla" & _
                                     " from PovratS inner join Artikli on Artikli.ID = PovratS.IDArtikla where PovratS.IDGlave = " & nudIDPov.Value & _
                                     " group by PovratS.EAN,Artikli.Naziv,PovratS.IDArtikla,Artikli.Sifra order by Artikli.Naziv", Nothing, True)


            For i As Integer = 0 To dtArtikli.Rows.Count - 1
                ' Stock is read at DatumZaUmanji, the same moment the close will be booked.
                Zaliha = ZalihaArtikla(cboMT.SelectedValue, Format(DatumZaUmanji, "yyyy-MM-dd HH:mm:ss"), dtArtikli.Rows(i).Item("IDArtikla"))
                Dim UkupnaKolicina As Decimal = CDec(dtArtikli.Compute("SUM(Kolicina)", "IDArtikla = " & dtArtikli.Rows(i).Item("IDArtikla")))
                ' Closing a return takes the quantity out of stock. Stock of 5 with items
                ' totalling 7 gives -2, so the row is listed; stock of 7 gives 0, which passes.
                If Zaliha - UkupnaKolicina < 0 Then
                    Dim drNew As DataRow = dt.NewRow
                    drNew("EAN") = dtArtikli.Rows(i).Item("EAN")
                    drNew("Naziv") = dtArtikli.Rows(i).Item("Naziv")
                    drNew("Zaliha") = Zaliha
                    drNew("UnesenaKolicina") = dtArtikli.Rows(i).Item("Kolicina")
                    dt.Rows.Add(drNew)
                End If
            Next
            If dt.Rows.Count > 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4551, _
                                                               "NE MOŽETE ZAKLJUČITI DOKUMENT ZBOG ARTIKALA KOJI BI NAKON ZAKLJUČENJA MOGLI BITI U MINUSU."), _
                                                               ml_string(4212, "ZAKLJUČENJE"), MessageBoxButtons.OK, _
                                                               MessageBoxIcon.Information)
                frmArtikliUMinusu.lblMT.Text = cboMT.Text
                ' The date label shows dtpDatum rather than DatumZaUmanji.
                frmArtikliUMinusu.lblDatumDok.Text = Format(dtpDatum.Value, "dd.MM.yyyy HH:mm:ss")
                frmArtikliUMinusu.lblBrojDok.Text = CStr(nudBroj.Value)
                frmArtikliUMinusu.lblVrstaDok.Text = ml_string(4952, "UGOSTITELJSKI POVRAT")
                frmArtikliUMinusu.dgv.DataSource = dt
                frmArtikliUMinusu.ShowDialog()
                Exit Sub
            End If
        End If

        If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), _
                                                      ml_string(3359, "ZAKLJUČENJE DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question _
                                                      ) = MsgBoxResult.No Then Exit Sub


        poruka_radim(False, "", "")
        Application.DoEvents()

        ' False as the second argument means close rather than reverse.
        If ZakljuciPovrat(nudIDPov.Value, False, False, False) Then
            poruka_radim(True, "", "")
            Application.DoEvents()
            ' The index is reset on both outcomes so the next grid reload scrolls to the newest
            ' item instead of re-selecting an old row.
            nudGridIndex.Value = -1
            PrikaziPovrat()
        Else
            poruka_radim(True, "", "")
            Application.DoEvents()
            nudGridIndex.Value = -1
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3360, "GREŠKA PRI ZAKLJUČENJU DOKUMENTA !"), _
                                                       ml_string(3359, "ZAKLJUČENJE DOKUMENTA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        txtEAN.Enabled = True

    End Sub

    ''' <summary>
    ''' A click loads the clicked item into the entry fields through PrikaziStavku and disables
    ''' txtEAN, so the shown item cannot be swapped for another article. It also remembers the row
    ''' for PrikaziStavke.
    ''' </summary>
    Private Sub dgvPovratUGO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvPovratUGO.Click
        If dgvPovratUGO.RowCount = 0 Then Exit Sub

        txtEAN.Enabled = False

        PrikaziStavku()

        ' SelectedRows(0) relies on the grid having selected the clicked row.
        nudGridIndex.Value = dgvPovratUGO.SelectedRows(0).Index
    End Sub

    Private Sub dgvPovratUGO_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvPovratUGO.KeyDown
        ' AndAlso limits the database check to the Delete key; other keys skip it entirely.
        If e.KeyCode = Keys.Delete AndAlso Not SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        If e.KeyCode = Keys.Delete Then


            ' Deletion is allowed only while btnZakljuci is enabled and a row is selected.
            If Not btnZakljuci.Enabled = True Or dgvPovratUGO.RowCount = 0 Or dgvPovratUGO.SelectedRows.Count = 0 Then Exit Sub

            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), _
                                                          ml_string(4183, "Brisanje stavke"), MessageBoxButtons.YesNo, MessageBoxIcon.Question _
                                                          ) = MsgBoxResult.No Then Exit Sub

            Try
                ' Both statements run as one batch, and the rows after the deleted one are
                ' renumbered. Deleting item 3 of 5 turns items 4 and 5 into 3 and 4, which keeps
                ' the next-number rule in PrikaziStavke correct.
                Dim sSQL As String = "DELETE FROM PovratS where IDGlave=@IDGlave and BrStavke=@BrStavke;" & _
                                     "UPDATE PovratS set BrStavke=BrStavke-1 where IDGlave=@IDGlave and BrStavke >@BrStavke"

                Dim cmdTemp As New SqlClient.SqlCommand(sSQL, myConnection)
                cmdTemp.CommandText = sSQL
                cmdTemp.Parameters.AddWithValue("@IDGlave", nudIDPov.Value)
                cmdTemp.Parameters.AddWithValue("@BrStavke", dgvPovratUGO.SelectedRows(0).Cells("BrStavke").Value)
                cmdTemp.ExecuteNonQuery()

                ' The deleted row's index may no longer exist, so the reload is told to select
                ' nothing.
                nudGridIndex.Value = -1

                PrikaziStavke()

                txtEAN.Enabled = True

                txtEAN.Focus()

            Catch ex As Exception

                ' The database error text is appended to the fixed message.
                Poruka(ml_string(3362, "GREŠKA PRI BRISANJU ! (") & ex.Message & ")")

            End Try

        End If
    End Sub

End Class
