' Handles deleting, reversing and closing a stock receipt, and loading it and its item lines into
' the form. PrikaziPrimku looks up the header by cost centre (cboMT), year and number and stores
' its ID in nudIDPrimke. PrikaziStavke, the delete queries and the closing checks all read that
' ID, so PrikaziPrimku must run before them. PrikaziPrimku also sets btnBriši's caption, and
' btnBriši_Click uses that caption to choose its branch: "Briši" deletes the document in one
' transaction, any other caption reverses a closed document through ZakljuciPrimku.
' btnZakljuci_Click validates the document, closes it through the same routine, and then reloads
' the header and items.
Imports System.Data.SqlClient
Imports SmartOffice.modSmartOffice
Imports SmartOffice.MLString

Partial Public Class frmPrimkaUGO
    Inherits DevExpress.XtraEditors.XtraForm


#Region "btnBriši click"

    Private Sub btnBriši_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBriši.Click

        ' The database gate runs before anything else, so neither branch can touch a document kept
        ' on another database.
        If modVI_Postavke.SmijeDOK_NaBazi(CLng(cboMT.SelectedValue), "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        If ZBO_Z(cboMT.SelectedValue) = Nothing Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))

            Exit Sub
        End If

        ' PrikaziPrimku sets the caption to "Briši" for unclosed, locked-period or new documents
        ' and to "STORNO" for closed ones, so the caption selects delete or reversal here.
        If btnBriši.Text = ml_string(296, "Briši") Then

            ' Deleting checks permission 70, while the reversal branch below checks 72.
            If DozvolaOK(70, gUserID, True) = False Then
                Exit Sub
            End If


            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(4038, "BRISANJE DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If

            Dim Naredba2 As System.Data.SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand
            Dim Transakcija As System.Data.SqlClient.SqlTransaction

            ' All three deletes share one transaction, so a failure in any of them rolls back the
            ' other two.
            Try

                Naredba2.Connection = myConnection
                Transakcija = myConnection.BeginTransaction
                Naredba2.Transaction = Transakcija


                ' Item lines and packaging rows are deleted before the header row.
                Naredba2.CommandText = "Delete FROM PrimkeS WHERE IDGlave=" & nudIDPrimke.Value
                Naredba2.ExecuteNonQuery()

                Naredba2.CommandText = "Delete FROM ambalaza_inventar WHERE vrsta_dokumenta=1 and id_dokumenta=@ID"
                Naredba2.Parameters.AddWithValue("@ID", CLng(nudIDPrimke.Value))
                Naredba2.ExecuteNonQuery()
                ' The command object is reused, and clearing its parameters stops @ID from being
                ' carried into the header delete.
                Naredba2.Parameters.Clear()

                Naredba2.CommandText = "Delete FROM PrimkeG WHERE ID=" & nudIDPrimke.Value
                Naredba2.ExecuteNonQuery()

                Transakcija.Commit()

                ' The header row no longer exists, so PrikaziPrimku takes its not-found path and
                ' sets nudIDPrimke to 0. PrikaziStavke then loads an empty grid for ID 0.
                PrikaziPrimku()
                PrikaziStavke()

                txtEAN.Enabled = True
                cboMT.Select()

                Poruka(ml_string(5396, "PRIMKA USPJEŠNO OBRISANA"))

            Catch ex As Exception

                ' Rollback is only attempted while the transaction still has its connection,
                ' because a committed or rolled-back transaction no longer has one.
                If Transakcija IsNot Nothing AndAlso Transakcija.Connection IsNot Nothing Then Transakcija.Rollback()
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !"), ml_string(5397, "BRISANJE PRIMKE"), MessageBoxButtons.OK, MessageBoxIcon.Error)


            End Try
        Else

            If DozvolaOK(72, gUserID, True) = False Then
                Exit Sub
            End If
            If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If

            ' mDT supplies the document's closing date, which is compared with the period lock
            ' below.
            Dim mDT As DataTable = SelectResult("Select Zakljuceno, Storno, DatumZaklj from PrimkeG where ID=" & nudIDPrimke.Value, Nothing, True)
            ' Sorting descending puts the most recent lock date in row 0, and only that row is
            ' checked.
            Dim pomdtET As DataTable = SelectResult("Select LockDatum from Lock where MT=" & cboMT.SelectedValue & " order by LockDatum DESC", Nothing, True)
            If pomdtET.Rows.Count > 0 Then
                ' The document cannot be reversed if the latest lock date is on or after its
                ' closing date. For example, a lock on the 31st blocks a document closed on the
                ' 20th.
                If pomdtET.Rows(0).Item("LockDatum") >= mDT.Rows(0).Item("DatumZaklj") Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5407, "POSLOVNI PERIOD U KOJEM SE PRIMKA NALAZI JE ZAKLJUČAN") & vbNewLine & ml_string(5406, "PRIMKU JE NEMOGUĆE OTKLJUČATI"), ml_string(5403, "OTKLJUČAVANJE PRIMKE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If

            ' This negative-stock check runs only when the NedozvoljenOdlazakUminus setting is
            ' "1". The default is "0", which skips it.
            If GetSetting("Bratenex", "OM", "NedozvoljenOdlazakUminus", "0") = "1" Then
                Dim mZaliha As Decimal = Nothing
                Dim pdtRB As DataTable = Nothing
                ' pdt holds only the offending articles and is shown in frmArtikliUMinusu if it
                ' ends up with any rows.
                Dim pdt As New DataTable("dt")
                Dim dc1 As New DataColumn("EAN", GetType(String))
                Dim dc2 As New DataColumn("Naziv", GetType(String))
                Dim dc3 As New DataColumn("Zaliha", GetType(Decimal))
                Dim dc4 As New DataColumn("UnesenaKolicina", GetType(Decimal))
                pdt.Columns.Add(dc1)
                pdt.Columns.Add(dc2)
                pdt.Columns.Add(dc3)
                pdt.Columns.Add(dc4)

                ' Quantities are summed per article, so an article entered on several lines, under
                ' one EAN or several, is checked once against its total.
                pdtRB = SelectResult(" Select MIN(PrimkeS.EAN) as EAN, case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, SUM(PrimkeS.Kolicina) as Kolicina,PrimkeS.IDArtikla from PrimkeS inner join Artikli on Artikli.ID = PrimkeS.IDArtikla where PrimkeS.IDGlave = " & nudIDPrimke.Value & " group by Artikli.Naziv,PrimkeS.IDArtikla,Artikli.Sifra order by Artikli.Naziv", Nothing, True)
                For i As Integer = 0 To pdtRB.Rows.Count - 1
                    ' Stock is taken as of the current moment, not as of the document date.
                    mZaliha = ZalihaArtikla(cboMT.SelectedValue, Format(Now, "yyyy-MM-dd HH:mm:ss"), pdtRB.Rows(i).Item("IDArtikla"))
                    ' Reversing the receipt takes its quantity back out of stock. With stock 3 and
                    ' a received total of 5, the result is -2 and the article is listed. With
                    ' stock 5 it reaches exactly 0 and is allowed.
                    If mZaliha - pdtRB.Rows(i).Item("Kolicina") < 0 Then
                        Dim dr = pdt.NewRow
                        dr("EAN") = pdtRB.Rows(i).Item("EAN")
                        dr("Naziv") = pdtRB.Rows(i).Item("Naziv")
                        dr("Zaliha") = mZaliha
                        dr("UnesenaKolicina") = pdtRB.Rows(i).Item("Kolicina")
                        pdt.Rows.Add(dr)
                    End If
                Next i
                If pdt.Rows.Count > 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4551, "NE MOŽETE ZAKLJUČITI DOKUMENT ZBOG ARTIKALA KOJI BI NAKON ZAKLJUČENJA MOGLI BITI U MINUSU."), ml_string(4212, "ZAKLJUČENJE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    With frmArtikliUMinusu
                        .lblMT.Text = cboMT.Text
                        .lblDatumDok.Text = Format(Now, "dd.MM.yyyy HH:mm:ss")
                        .lblBrojDok.Text = nudBroj.Value
                        .lblVrstaDok.Text = ml_string(5418, "STORNO UGOSTITELJSKE PRIMKE")
                        .dgv.DataSource = pdt
                        .ShowDialog()
                    End With
                    ' Reversal stops whenever at least one article would go below zero.
                    Exit Sub
                End If
            End If

            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3353, "STORNO DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If


            ' poruka_radim(0) appears to open a busy indicator, and poruka_radim(1) is called on
            ' both the success and failure paths so the indicator never stays open.
            poruka_radim(0, "", "")
            Application.DoEvents()

            ' This is the routine btnZakljuci_Click uses to close a document; only the second
            ' argument differs, True here and False there.
            If ZakljuciPrimku(nudIDPrimke.Value, True, False, False) = True Then

                poruka_radim(1, "", "")
                Application.DoEvents()

                ' Reloading the header makes PrikaziPrimku show the new status and disable
                ' btnBriši once the header is marked reversed.
                PrikaziPrimku()

            Else

                poruka_radim(1, "", "")
                Application.DoEvents()


                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3354, "GREŠKA PRI STORNIRANJU DOKUMENTA !"), ml_string(3353, "STORNO DOKUMENTA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            txtEAN.Enabled = True

        End If
        ' This runs after every path that reaches the end of the handler, whether the delete or
        ' reversal succeeded or failed. The early Exit Sub returns skip it.
        btnNoviUnos.Enabled = True

    End Sub
#End Region

#Region "Prikaz primke"
    Private Sub PrikaziPrimku()
        Try

            Dim dt As New DataTable
            ' Only headers with VrstaSkladista 'U' are matched, together with cost centre, year
            ' and document number. Row 0 is taken as the document.
            dt = SelectResult("Select * from PrimkeG where VrstaSkladista='U' and MT=" & cboMT.SelectedValue & " and Godina=" & nudGodina.Value & " and BrojPrimke=" & nudBroj.Value, Nothing, True)
            If dt.Rows.Count > 0 Then
                txt_dobavljac.Text = dt.Rows(0).Item("PartnerID")
                lbl_dobavljac.Text = modSmartOffice.mNazivTvrtke(txt_dobavljac.Text)
                dtpDatum.Value = dt.Rows(0).Item("Datum")
                nudGodina.Value = dt.Rows(0).Item("Godina")
                nudIDPrimke.Value = dt.Rows(0).Item("ID")
                txtDokument.Text = dt.Rows(0).Item("Otpremnica")
                txtRacun.Text = dt.Rows(0).Item("Racun")

                nudBruttoIznosDokumenta.Value = dt.Rows(0).Item("BruttoIznos")
                nudNettoIznosDokumenta.Value = dt.Rows(0).Item("NettoIznos")
                ' LockPeriod is a form field, so other handlers can read the lock state that is
                ' computed here from the document date.
                LockPeriod = PostojiLock(dt.Rows(0).Item("Datum"), CLng(cboMT.SelectedValue))

                ' A closed document is read-only. It can only be reversed, unless it is already
                ' reversed, in which case btnBriši is disabled as well.
                If dt.Rows(0).Item("Zakljuceno") = True Then
                    btnUpdateGlave.Enabled = False
                    btnSpremi.Enabled = False
                    btnZakljuci.Enabled = False
                    btnBriši.Text = ml_string(3335, "STORNO")
                    If dt.Rows(0).Item("Storno") = True Then
                        btnBriši.Enabled = False
                        lblStatusDok.Text = ml_string(3336, "DOKUMENT STORNIRAN !")
                        btnNoviUnos.Enabled = True
                    Else
                        lblStatusDok.Text = ml_string(3337, "DOKUMENT ZAKLJUČEN !")
                        btnBriši.Enabled = True
                        btnNoviUnos.Enabled = True
                    End If
                Else
                    btnUpdateGlave.Enabled = True
                    btnSpremi.Enabled = True
                    lblStatusDok.Text = ml_string(92, "DOKUMENT NIJE ZAKLJUČEN !")
                    btnZakljuci.Enabled = True
                    btnBriši.Text = ml_string(296, "Briši")
                    btnBriši.Enabled = True
                    btnNoviUnos.Enabled = False
                End If

                ' A locked period overrides the status settings above and disables every editing
                ' button, including delete and reversal.
                If LockPeriod = True Then
                    btnUpdateGlave.Enabled = False
                    btnSpremi.Enabled = False
                    lblStatusDok.Text = lblStatusDok.Text & ml_string(3338, " PERIOD JE ZAKLJUČAN !")
                    btnZakljuci.Enabled = False
                    btnBriši.Text = ml_string(296, "Briši")
                    btnBriši.Enabled = False
                    btnNoviUnos.Enabled = False
                End If
                lblStatusDok.Visible = True

            Else

                ' Nothing matched, so the form is set up for a new document: ID 0, zero amounts,
                ' and editing buttons enabled.
                nudBruttoIznosDokumenta.Value = 0
                nudNettoIznosDokumenta.Value = 0
                lblStatusDok.Visible = False
                nudIDPrimke.Value = 0
                txtDokument.Text = ""
                txtRacun.Text = ""
                btnSpremi.Enabled = True
                lblStatusDok.Text = ""
                btnZakljuci.Enabled = True
                btnBriši.Text = ml_string(296, "Briši")
                btnBriši.Enabled = True
                btnUpdateGlave.Enabled = True
                dtpDatum.Value = DateTime.Now

            End If

            ' The packaging count runs for both the found and not-found cases. With ID 0 it counts
            ' rows stored under document ID 0.
            dt = modSmartOffice.SelectResult("select count(id) uk from ambalaza_inventar where vrsta_dokumenta=1 and id_dokumenta=" & nudIDPrimke.Value, Nothing, True)
            If dt.Rows(0).Item("uk") = 0 Then
                btn_ambalaza.BackColor = btnNoviUnos.BackColor
            Else
                ' Red marks that the document has packaging rows. btnZakljuci_Click reads this
                ' colour to allow closing a document that has packaging but no item lines.
                btn_ambalaza.BackColor = Color.Red
            End If

            dt = Nothing

        Catch exc As Exception
            Poruka(exc.Message)
        End Try

    End Sub
#End Region

#Region "Prikazi Stavke"
    Private Sub PrikaziStavke()

        Dim spom As String

        ' The LEFT JOIN keeps item lines even when their article row is missing; Vrsta is then
        ' empty for those lines.
        spom = " Select BrStavke,IDArtikla,Naziv as NazivArtikla,UnesenaKolicina as Kolicina,Kolicina as KolicinaJMJ,UnesenaCijena as NC, NC as NCJMJ,Rabat,UdioJMJ,NC*Kolicina as Iznos, PDVID, PDVStopa, PDVIznos, EAN as Sifra, Artikli.Vrsta from PrimkeS" & _
               " LEFT Join Artikli on PrimkeS.IDArtikla=Artikli.ID" & _
               " WHERE PrimkeS.IDGlave=" & nudIDPrimke.Value & _
               " ORDER BY BrStavke"

        dgvPrimkaUGO.DataSource = modSmartOffice.SelectResult(spom, Nothing, True)

        If dgvPrimkaUGO.RowCount > 0 Then
            ' Rows are ordered by BrStavke, so the last row carries the highest line number. If it
            ' is 7, the next line number becomes 8. An empty grid gives 1.
            nudRB.Value = dgvPrimkaUGO.Rows(dgvPrimkaUGO.RowCount - 1).Cells("BrStavke").Value + 1
        Else
            nudRB.Value = dgvPrimkaUGO.RowCount + 1
        End If

        ' nudGridIndex -1 means no row should be selected. The grid then scrolls to its last row.
        If nudGridIndex.Value = -1 Then
            dgvPrimkaUGO.CurrentCell = Nothing
            If dgvPrimkaUGO.RowCount > 1 Then

                dgvPrimkaUGO.FirstDisplayedScrollingRowIndex = dgvPrimkaUGO.RowCount - 1

            End If
        Else

            ' A stale index beyond the new row count throws. The handler then falls back to -1 and
            ' scrolls to the end.
            Try
                dgvPrimkaUGO.Rows(nudGridIndex.Value).Selected = True
                If dgvPrimkaUGO.RowCount > 1 Then

                    dgvPrimkaUGO.FirstDisplayedScrollingRowIndex = Convert.ToInt32(nudGridIndex.Value)

                End If
            Catch ex As Exception

                nudGridIndex.Value = -1
                dgvPrimkaUGO.CurrentCell = Nothing
                If dgvPrimkaUGO.RowCount > 1 Then

                    dgvPrimkaUGO.FirstDisplayedScrollingRowIndex = dgvPrimkaUGO.RowCount - 1

                End If

            End Try

        End If


        ''''''bojanje starih artikala
        If dgvPrimkaUGO.RowCount > 0 Then
            For i As Integer = 0 To dgvPrimkaUGO.RowCount - 1
                If dgvPrimkaUGO.Rows(i).Cells("Vrsta").Value = 5 Then
                    dgvPrimkaUGO.Rows(i).DefaultCellStyle.BackColor = Color.Red
                    dgvPrimkaUGO.Rows(i).DefaultCellStyle.ForeColor = Color.White
                End If

            Next
        End If

        ' The entry fields are reset for the next line. The unit share defaults to 1, the VAT id
        ' to 1, and everything else to zero or empty.
        txtEAN.Text = Nothing
        lblNazivArtikla.Text = Nothing
        nudKolicina.Value = 0
        nudUdioJMJ.Value = 1
        nudRabat.Value = 0
        nudCijenaJMJ.Value = 0
        nudIznos.Value = 0
        nudKolicinaJMJ.Value = 0
        nudCijena.Value = 0
        nudPDVID.Value = 1
        nudPDVP.Value = 0
        nudPDV.Value = 0
        nudCijenaSPDV.Value = 0
        nudIDArtikla.Value = 0

        ' Totals are recalculated only after the grid has been reloaded and the entry fields
        ' cleared.
        ZbrojiStavke()


    End Sub
#End Region


#Region "btnZakljući click"
    Private Sub btnZakljuci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZakljuci.Click
        If modVI_Postavke.SmijeDOK_NaBazi(CLng(cboMT.SelectedValue), "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        If DozvolaOK(71, gUserID, True) = False Then
            Exit Sub
        End If


        ' And binds tighter than Or, so closing is refused when there are no item lines and no
        ' packaging rows, or when the document has no ID (0).
        If dgvPrimkaUGO.RowCount = 0 And btn_ambalaza.BackColor <> Color.Red Or nudIDPrimke.Value = Nothing Then

            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3356, "DOKUMENT KOJI NE SADRŽI STAVKE NIJE MOGUĆE ZAKLJUČITI."), ml_string(5393, "PRIMKA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub

        End If


        ' The net amount typed in the header is compared with the item total rounded to 2
        ' decimals. For example, 100.00 against 99.996 rounds to 100.00 and passes silently. A
        ' real mismatch only asks for confirmation and does not block.
        If Not nudNettoIznosDokumenta.Value = Math.Round(nudZbrojStavki.Value, 2) Then
            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5414, "IZNOS DOKUMENTA SE NE SLAŽE SA ZBROJEM UNEŠENIH STAVKI!") &
                                           vbNewLine & vbNewLine & ml_string(5415, "ŽELITE LI ZAKLJUČITI DOKUMENT ?"), ml_string(5416, "PROVJERA UNOSA DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.No Then Exit Sub
        End If


        If ZBO_Z(cboMT.SelectedValue) = Nothing Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))

            Exit Sub
        End If


        If btnZakljuci.Enabled = True Then
            ' An inactive supplier blocks closing and returns focus to the supplier field. This
            ' check runs only while btnZakljuci is enabled.
            If txt_dobavljac.Text <> "" Then If Not ProvjeriPartnera(txt_dobavljac.Text, True) Then DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4279, "Odabrani dobavljač nije aktivan!"), ml_string(4280, "Provjera dobavljača"), MessageBoxButtons.OK, MessageBoxIcon.Information) : txt_dobavljac.Focus() : Exit Sub
        End If


        ' Re-reading the header confirms the ID still exists in the database before closing.
        Dim pomDT As DataTable = SelectResult("select Datum from PrimkeG where ID=" & nudIDPrimke.Value, Nothing, True)
        If pomDT.Rows.Count = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5394, "ID PRIMKE ") & nudIDPrimke.Value & ml_string(3358, " NE POSTOJI U BAZI."), ml_string(5417, "UGO PRIMKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Else
            Dim DatumZBO As Date
            Dim DatumPrimke As Date
            Dim FiskalniDan As Boolean = False

            DatumZBO = ZBO_Datum(cboMT.SelectedValue)

            ' FiskalniDan defaults to "1" when the setting is absent.
            If GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1" Then
                FiskalniDan = True
            Else
                FiskalniDan = False
            End If

            ' The stock-check moment is the open fiscal day from ZBO_Datum when FiskalniDan is on,
            ' otherwise the receipt's own date. In both cases the current time of day is appended.
            DatumPrimke = IIf(FiskalniDan, DatumZBO & " " & Format(Now, "HH:mm:ss"), Format(pomDT.Rows(0).Item("Datum"), "yyyy-MM-dd") & " " & Format(Now, "HH:mm:ss"))

            ' ProvjeraMinusaDokumenta returning False stops the close before the confirmation
            ' prompt appears.
            If Not ProvjeraMinusaDokumenta(cboMT.SelectedValue, Format(DatumPrimke, "yyyy-MM-dd HH:mm:ss"), "PRM", nudIDPrimke.Value, nudBroj.Value, "U") Then Exit Sub

            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3359, "ZAKLJUČENJE DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
            poruka_radim(0, "", "")
            Application.DoEvents()
            If ZakljuciPrimku(nudIDPrimke.Value, False, False, False) = True Then


                poruka_radim(1, "", "")
                Application.DoEvents()

                ' Setting the index to -1 makes PrikaziStavke show the reloaded items with no
                ' selection, scrolled to the last row.
                nudGridIndex.Value = -1
                PrikaziPrimku()

                ' PrikaziStavke runs after PrikaziPrimku so that it reads the nudIDPrimke value
                ' set by the header reload.
                PrikaziStavke()

                btnNoviUnos.Enabled = True
                btnNoviUnos.Focus()


            Else


                poruka_radim(1, "", "")
                Application.DoEvents()

                nudGridIndex.Value = -1

                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3360, "GREŠKA PRI ZAKLJUČENJU DOKUMENTA !"), ml_string(3359, "ZAKLJUČENJE DOKUMENTA"), MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If

            txtEAN.Enabled = True

        End If
    End Sub
#End Region


End Class
