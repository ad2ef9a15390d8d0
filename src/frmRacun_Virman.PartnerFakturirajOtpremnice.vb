' Loads a partner's header data, numbers new documents and handles line deletion and printing for
' a form that works either as a wholesale invoice or, when chkOtpremnica is checked, as a delivery
' note. That switch decides which header table (VPRGLAVA or OtpremnicaG) and which line tables
' each query reads or changes. Changing nudIDPartner clears mPostaviPartnera and calls
' PostaviPartnera. When the partner has a PovezanaPoduzeca row, that call also fills the Isporuke
' combo and loads the related company's MT list over a remote connection, and the flag stops that
' heavy part from repeating until the partner changes again. Changing the year recomputes the next
' document number as the stored maximum plus one.
Imports DevExpress.XtraEditors

Partial Public Class frmRacun_Virman
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Reads the Adresar row for nudIDPartner and copies name, discount, payment delay and obligor
    ''' type into the header. A zero ID does nothing at all. An ID with no row puts focus back on
    ''' the partner field and leaves the header as it was.
    ''' </summary>
    Private Sub PostaviPartnera()
        Dim dtPodaci As DataTable
        Dim dtPovezanaPoduzeca, dtDrugeDrzave As DataTable
        Dim dtOtpremnica As DataTable
        Dim dtVPR As DataTable
        Try
            If nudIDPartner.Value > 0 Then
                dtPodaci = modSmartOffice.SelectResult("Select * from Adresar where ID=" & nudIDPartner.Value, Nothing, True)
                If dtPodaci.Rows.Count = 0 Then
                    nudIDPartner.Focus()
                    Exit Sub
                End If
                lblKupac.Text = dtPodaci.Rows(0).Item("NazivTvrtke")
                nudRabatPosto.Value = dtPodaci.Rows(0).Item("Rabat")
                nudOdgoda.Value = dtPodaci.Rows(0).Item("Odgoda")

                ' The due date is the document date plus Odgoda days, so 1 March with Odgoda 30
                ' gives 31 March.
                dtpDospijece.Value = dtpDatum.Value.AddDays(dtPodaci.Rows(0).Item("Odgoda"))

                nudVrstaKupca.Value = dtPodaci.Rows(0).Item("VrstaObveznika")

                ' nudIDPartner_ValueChanged clears this flag just before calling here. The
                ' related-company block therefore runs once per partner change, and later calls
                ' made while the flag is set only refresh the header fields.
                If mPostaviPartnera = False Then

                    dtPovezanaPoduzeca = modSmartOffice.SelectResult("select * from PovezanaPoduzeca where idKupac=" & nudIDPartner.Value, Nothing, True)
                    ' Only the first PovezanaPoduzeca row is used: its drzava column filters
                    ' Isporuke and its ID picks the remote connection. A partner without a row
                    ' gets all delivery and remote-MT controls hidden.
                    If dtPovezanaPoduzeca.Rows.Count > 0 Then
                        'ako je PP onda ispunjavamo destination country sa drzave
                        If chkOtpremnica.Checked = True Then
                            ' ako je otpremnica provjeravamo da li je to zadnja otpremnica
                            ' ako jeste zadnja, onda možemo brisati   ----> 29.10.2013 12.10h
                            'Send Via = Status
                            dtOtpremnica = modSmartOffice.SelectResult("Select * from OtpremnicaG where MT=" & cboMT.SelectedValue & " and Godina=" & nudGodina.Value & " and Broj=" & nudBroj.Value & " and VrstaSkladista='" & IIf(Me.chkKonsignacija.Checked = True, "K", "T") & "'", Nothing, True)
                            ' The header is matched on MT, year, number and the storage letter
                            ' chosen by chkKonsignacija. It is the same key that ZadnjaOtpremnica
                            ' numbers by.
                            If dtOtpremnica.Rows.Count > 0 Then
                                ' A locked note lists every delivery of the country, whatever its
                                ' Status. If the first one by Broj is not Status 1, the delete and
                                ' unlock buttons are turned off.
                                If dtOtpremnica.Rows(0).Item("Zakljuceno") = True Then
                                    dtPodaci = modSmartOffice.SelectResult(" Select ID,convert(varchar,Broj) + ' - ' + Opis as Opis,Status from Isporuke where IDDrzave=" & dtPovezanaPoduzeca.Rows(0).Item("drzava") & " order by broj", Nothing, True)
                                    If dtPodaci.Rows(0).Item("Status") <> 1 Then
                                        'ISPORUKA NIJE AKTIVNA, NE MOZE SE BRISATI
                                        btnBriši.Enabled = False
                                        btnOtkljucaj.Enabled = False
                                    End If
                                Else
                                    ' An open note lists only Status 1 deliveries, and so does a
                                    ' note not yet saved.
                                    dtPodaci = modSmartOffice.SelectResult(" Select ID,convert(varchar,Broj) + ' - ' + Opis as Opis from Isporuke where IDDrzave=" & dtPovezanaPoduzeca.Rows(0).Item("drzava") & " and Status=1" & " order by broj", Nothing, True)
                                End If
                            Else
                                dtPodaci = modSmartOffice.SelectResult(" Select ID,convert(varchar,Broj) + ' - ' + Opis as Opis from Isporuke where IDDrzave=" & dtPovezanaPoduzeca.Rows(0).Item("drzava") & " and Status=1" & " order by broj", Nothing, True)
                            End If
                        Else
                            ' Invoice mode checks VPRGLAVA with the same key. A locked invoice
                            ' lists all deliveries. An open or new invoice lists only Status 2
                            ' deliveries, highest Broj first.
                            dtVPR = modSmartOffice.SelectResult("Select * from VPRGLAVA where MT=" & cboMT.SelectedValue & " and Godina=" & nudGodina.Value & " and Broj=" & nudBroj.Value & " and VrstaSkladista='" & IIf(Me.chkKonsignacija.Checked = True, "K", "T") & "'", Nothing, True)
                            If dtVPR.Rows.Count > 0 Then
                                If dtVPR.Rows(0).Item("Zakljuceno") = True Then
                                    dtPodaci = modSmartOffice.SelectResult(" Select ID,convert(varchar,Broj) + ' - ' + Opis as Opis,Status from Isporuke where IDDrzave=" & dtPovezanaPoduzeca.Rows(0).Item("drzava") & " order by broj", Nothing, True)
                                Else
                                    dtPodaci = modSmartOffice.SelectResult(" Select ID,convert(varchar,Broj) + ' - ' + Opis as Opis from Isporuke where IDDrzave=" & dtPovezanaPoduzeca.Rows(0).Item("drzava") & " and Status=2 " & " order by broj desc ", Nothing, True)
                                End If
                            Else
                                dtPodaci = modSmartOffice.SelectResult(" Select ID,convert(varchar,Broj) + ' - ' + Opis as Opis from Isporuke where IDDrzave=" & dtPovezanaPoduzeca.Rows(0).Item("drzava") & " and Status=2 " & " order by broj desc ", Nothing, True)
                            End If
                        End If


                        ' The combo shows the "Broj - Opis" text built in the query and keeps the
                        ' Isporuke ID as its value.
                        cboIsporuka.DataSource = dtPodaci
                        cboIsporuka.DisplayMember = "Opis"
                        cboIsporuka.ValueMember = "ID"

                        ' The flag is set before the remote call and cleared again if the
                        ' connection fails.
                        mPostaviPartnera = True
                        Try
                            ' Shows a busy message before the blocking remote query, and DoEvents
                            ' lets it paint first. The matching poruka_radim(True, ...) runs on
                            ' both the success path and the Catch path.
                            poruka_radim(False, MLString.ml_string(5558, "SPAJAM SE NA UDALJENU LOKACIJU, PRIČEKAJTE..."), "")
                            Application.DoEvents()
                            ' Only active, non-central MT rows of the related company are listed.
                            ' They are shown by NazivMT, with MT as the value.
                            dtDrugeDrzave = modSmartOffice.SelectResultPovezanoPoduzece(dtPovezanaPoduzeca.Rows(0).Item("ID"), "Select * from MT where Aktivan=1 and Centrala=0 order by MT")
                            ' A failed connection is reported by SelectResultPovezanoPoduzece itself, which
                            ' then returns Nothing, so the next call tries again.
                            If dtDrugeDrzave Is Nothing Then mPostaviPartnera = False
                            cboMTDrugeDrzave.DataSource = dtDrugeDrzave
                            cboMTDrugeDrzave.DisplayMember = "NazivMT"
                            cboMTDrugeDrzave.ValueMember = "MT"

                            poruka_radim(True, "", "")
                        Catch ex As Exception
                            ' On an exception the remote combo is emptied and the flag cleared, so
                            ' the next PostaviPartnera call retries. The message then shows the
                            ' exception text.
                            poruka_radim(True, "", "")
                            cboMTDrugeDrzave.DataSource = Nothing
                            mPostaviPartnera = False
                            XtraMessageBox.Show(ex.Message, MLString.ml_string(4855, "GREŠKA PRI UČITAVANJU PODATAKA PARTNERA"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End Try

                        ' Whether the remote MT combo appears also depends on the form's mode, as
                        ' decided in PrikaziZaPovezanaPoduzeca.
                        PrikaziZaPovezanaPoduzeca(True)
                    Else
                        PrikaziZaPovezanaPoduzeca(False)
                    End If
                End If
            End If
        Catch ex As Exception
            ' This outer handler shows only a generic message, with a title that follows the mode.
            ' The exception text is not shown.
            If chkOtpremnica.Checked = False Then
                XtraMessageBox.Show(MLString.ml_string(4855, "GREŠKA PRI UČITAVANJU PODATAKA PARTNERA"), MLString.ml_string(5559, "VP RAČUN"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                XtraMessageBox.Show(MLString.ml_string(4855, "GREŠKA PRI UČITAVANJU PODATAKA PARTNERA"), MLString.ml_string(5518, "OTPREMNICA"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' With True, the delivery combo and its label are shown in both modes, but the remote MT combo
    ''' only in delivery-note mode. In invoice mode its visibility is left as it was. False hides
    ''' all four controls.
    ''' </summary>
    Private Sub PrikaziZaPovezanaPoduzeca(ByVal Prikazi As Boolean)
        If Prikazi Then
            If chkOtpremnica.Checked = True Then
                lblIsporuka.Visible = True
                cboIsporuka.Visible = True
                lblMTDrugeDrzave.Visible = True
                cboMTDrugeDrzave.Visible = True
            Else
                lblIsporuka.Visible = True
                cboIsporuka.Visible = True
            End If
        Else
            lblIsporuka.Visible = False
            cboIsporuka.Visible = False
            lblMTDrugeDrzave.Visible = False
            cboMTDrugeDrzave.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Runs three guarded steps in order. It stops if no partner is set, or if no OtpremnicaG row
    ''' with auto=0 belongs to this partner and MT with VPRID equal to the current document ID. It
    ''' also stops with a message if the document is already saved. Otherwise it looks for locked,
    ''' non-cancelled, unbilled, manually made notes and, if there are any, offers to build the
    ''' invoice from them. An exception in the first query does not stop the later steps.
    ''' </summary>
    Private Sub FakturirajOtpremnice()
        Dim dt, dt1 As DataTable
        If nudIDPartner.Value = 0 Then
            Exit Sub
        End If
        Try
            'ako partner ima neutrošene otpremnice
            dt = modSmartOffice.SelectResult("Select * from OtpremnicaG where auto=0 and PartnerID=" & nudIDPartner.Value & " and MT=" & cboMT.SelectedValue & " and VPRID=" & nudID.Value, Nothing, True)
            If dt.Rows.Count = 0 Then
                Exit Sub
            End If
        Catch ex As Exception
        End Try
        Try
            If nudID.Value <> 0 Then
                XtraMessageBox.Show(MLString.ml_string(5560, "NIJE MOGUĆE NADODATI OTPREMNICU !"), MLString.ml_string(5561, "OTPREMNICA - RAČUN"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Catch ex As Exception
        End Try
        Try
            'Ako ima otpremnica da nije automatski povezana
            dt1 = modSmartOffice.SelectResult("Select * from OtpremnicaG where MT=" & cboMT.SelectedValue & " and PartnerID=" & nudIDPartner.Value & " and Zakljuceno=1 and Storno=0 and VPRID=0 and BrojFakture=0 and Auto=0", Nothing, True)
            If dt1.Rows.Count > 0 Then
                If XtraMessageBox.Show(MLString.ml_string(5562, "ŽELITE LI KREIRATI FAKTURU IZ OTPREMNICE ?"), MLString.ml_string(5559, "VP RAČUN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
                    ' lblFakturaIzOtpremnice works as a "0"/"1" flag. dgvRacuni_KeyDown and the
                    ' year handlers read it.
                    lblFakturaIzOtpremnice.Text = "0"
                    Exit Sub
                Else
                    'SLJEDECE STAVKE IZ OTPREMNICE TREBA SPASITI I VRACI SE U OTPREMNICU PARTNERA
                    lblFakturaIzOtpremnice.Text = "1"
                    ' FindOtpremnice returns the chosen notes as text in lblOtpremnice. "0" means
                    ' nothing was chosen, and then nothing is loaded.
                    lblOtpremnice.Text = frmFindOtpremnica.FindOtpremnice(cboMT.SelectedValue, nudIDPartner.Value)
                    If lblOtpremnice.Text <> "0" Then
                        UcitajOtpremnice()
                    End If
                End If
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub dgvRacuni_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvRacuni.KeyDown
        ' Delete removes the line shown in the fields (nudRB) from the document, as btnBriši does
        ' for the whole document: the invoice lines and, when the note was made with the invoice,
        ' the delivery-note lines too. Lines above it move down by one.
        If e.KeyCode <> Keys.Delete Then Exit Sub
        ' Before anything is deleted, the document must be allowed on this database, still open
        ' (btnZakljuci enabled) and saved (nudID not 0). A line must also be selected and the user
        ' must confirm.
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") = False Then Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!")) : System.Windows.Forms.Application.DoEvents() : Exit Sub
        If btnZakljuci.Enabled = False Or dgvRacuni.RowCount = 0 Or nudID.Value = 0 Then Exit Sub
        If dgvRacuni.SelectedRows.Count = 0 Then Exit Sub
        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3361, "BRISANJE STAVKE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

        ' All deletes and renumbering run in one transaction on myConnection. A failure in any
        ' table rolls back every table, so none is left half renumbered.
        Dim sqlCom As New SqlClient.SqlCommand("", myConnection)
        Dim tr As SqlClient.SqlTransaction = myConnection.BeginTransaction
        sqlCom.Transaction = tr
        Try
            Dim Tablice As New List(Of String())
            If chkOtpremnica.Checked = False Then
                Tablice.Add({"VprNorm", nudID.Value.ToString})
                Tablice.Add({"VprStavke", nudID.Value.ToString})
                Tablice.Add({"VprStavkeValuta", nudID.Value.ToString})
                ' In invoice mode, the linked note's lines (nudIDOtpremnice) go too only when the
                ' invoice was not built from existing notes (flag "0"). Notes brought in through
                ' FakturirajOtpremnice keep their lines.
                If lblFakturaIzOtpremnice.Text = "0" And nudIDOtpremnice.Value <> 0 Then
                    Tablice.Add({"OtpremnicaN", nudIDOtpremnice.Value.ToString})
                    Tablice.Add({"OtpremnicaS", nudIDOtpremnice.Value.ToString})
                End If
            Else
                Tablice.Add({"OtpremnicaN", nudID.Value.ToString})
                Tablice.Add({"OtpremnicaS", nudID.Value.ToString})
            End If
            sqlCom.Parameters.AddWithValue("@BrStavke", CInt(nudRB.Value))
            sqlCom.Parameters.Add("@ID", SqlDbType.BigInt)
            For Each t As String() In Tablice
                ' The same two parameters are reused in every pass. Only @ID's value and the table
                ' name change from table to table.
                sqlCom.Parameters("@ID").Value = CLng(t(1))
                sqlCom.CommandText = "Delete from " & t(0) & " where ID=@ID and BrStavke=@BrStavke"
                sqlCom.ExecuteNonQuery()
                sqlCom.CommandText = "Update " & t(0) & " set BrStavke=BrStavke-1 where ID=@ID and BrStavke>@BrStavke"
                sqlCom.ExecuteNonQuery()
            Next
            tr.Commit()
        Catch ex As Exception
            tr.Rollback()
            XtraMessageBox.Show(ml_string(3361, "BRISANJE STAVKE") & vbCrLf & ex.Message, ml_string(3382, "GREŠKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' The header, lines and entry fields are reloaded whether the delete committed or rolled
        ' back.
        PostaviRacun()
        PrikaziStavke()
        NovaStavka()
    End Sub

    Private Sub dgvRacuni_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvRacuni.LostFocus
        dgvRacuni.CurrentCell = Nothing
    End Sub

    Private Sub dtpDospijece_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDospijece.KeyDown
        ' Sending a Tab turns Enter into a move to the next control in tab order. The other Enter
        ' handlers here do the same, apart from nudRabatIznos.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub txtJMJ_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtJMJ.GotFocus
        ' Selecting the whole text on focus lets typing replace the value at once. nudGodina and
        ' nudTecaj do the same.
        txtJMJ.Select(0, Len(txtJMJ.Text))
    End Sub

    Private Sub txtJMJ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtJMJ.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub nudGodina_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.GotFocus
        nudGodina.Select(0, Len(nudGodina.Text))
    End Sub

    Private Sub nudGodina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudGodina.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(Chr(9))
        End If
    End Sub

    Private Sub nudGodina_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.LostFocus
        ' In invoice mode, numbers are refreshed only while the invoice is not built from notes.
        ' Then both nudBroj and nudBrojOtpremnice get new values. In note mode, only the note
        ' number goes into nudBroj.
        If chkOtpremnica.Checked = False Then
            If lblFakturaIzOtpremnice.Text = "0" Then
                PrikaziBrojDokRacun()
                PrikaziBrojDokOtpremnica()
            End If
        Else
            PrikaziBrojDokOtpremnica()
        End If

    End Sub

    Private Sub nudGodina_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.ValueChanged
        If chkOtpremnica.Checked = False Then
            If lblFakturaIzOtpremnice.Text = "0" Then
                PrikaziBrojDokRacun()
                PrikaziBrojDokOtpremnica()
            End If
        Else
            PrikaziBrojDokOtpremnica()
        End If

        Dim dt As DataTable
        ' Counts ambalaza_inventar rows with vrsta_dokumenta=1 and this document's ID. Any row
        ' turns the button red, and none gives it btnIspis's colour. This runs before the
        ' mFormLoaded check, so it also happens while the form loads.
        dt = modSmartOffice.SelectResult("select count(id) uk from ambalaza_inventar where vrsta_dokumenta=1 and id_dokumenta=" & nudID.Value, Nothing, True)
        If dt.Rows(0).Item("uk") = 0 Then
            btn_ambalaza.BackColor = btnIspis.BackColor
        Else
            btn_ambalaza.BackColor = System.Drawing.Color.Red
        End If
        dt = Nothing

        ' Values set while the form is still loading do not raise the year warnings below.
        If mFormLoaded = False Then
            Exit Sub
        End If
        ' A year other than the current one asks for confirmation. Answering No only returns focus
        ' to the field and keeps the value. The date-and-year check after it only informs.
        If nudGodina.Value <> DateTime.Now.Year Then
            If XtraMessageBox.Show(MLString.ml_string(3328, "Odabrana godina različita je od trenutne !!! ") & vbLf & MLString.ml_string(3329, "Želite li nastaviti ?"), MLString.ml_string(3330, "OPREZ"), MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then
                nudGodina.Select()
                Exit Sub
            End If
        End If

        If Year(dtpDatum.Value) <> nudGodina.Value Then
            XtraMessageBox.Show(MLString.ml_string(3331, "UPISANI DATUM NE ODGOVARA UPISANOJ GODINI!"), MLString.ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub PrikaziBrojDokRacun()
        Try
            ' The next number is the stored maximum plus one. A maximum of 41 gives 42, and an
            ' empty year gives 0 + 1 = 1. On an exception nudBroj keeps its value.
            nudBroj.Value = ZadnjiVPRacun() + 1
        Catch ex As Exception

        End Try
    End Sub

    Private Sub PrikaziBrojDokOtpremnica()
        Try
            If chkOtpremnica.Checked = False Then
                ' An invoice shows the next note number in nudBrojOtpremnice. In note mode the
                ' note's own number goes into nudBroj.
                nudBrojOtpremnice.Value = ZadnjaOtpremnica() + 1
            Else
                nudBroj.Value = ZadnjaOtpremnica() + 1
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns the highest Broj in VPRGlava for the selected MT and nudGodina, or 0 when there are
    ''' no rows (DBNull). A non-numeric MT, or an exception, returns the Long default of 0.
    ''' </summary>
    Private Function ZadnjiVPRacun() As Long
        Dim dt As DataTable
        If Not IsNumeric(cboMT.SelectedValue) Then
            Exit Function
        End If
        Try
            dt = modSmartOffice.SelectResult("Select max(Broj) as Broj from VPRGlava where mt=" & cboMT.SelectedValue & " and Godina=" & nudGodina.Value, Nothing, True)
            If IsDBNull(dt.Rows(0).Item("Broj")) Then
                ZadnjiVPRacun = 0
            Else
                ZadnjiVPRacun = dt.Rows(0).Item("Broj")
            End If

            dt = Nothing
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Works like ZadnjiVPRacun but on OtpremnicaG, and also filters by the storage letter. K and T
    ''' notes are therefore numbered separately within each MT and year.
    ''' </summary>
    Public Function ZadnjaOtpremnica() As Long
        Dim dt As DataTable
        If Not IsNumeric(cboMT.SelectedValue) Then
            Exit Function
        End If
        Try
            dt = modSmartOffice.SelectResult("Select max(Broj) as Broj from OtpremnicaG where mt=" & cboMT.SelectedValue & " and Godina=" & nudGodina.Value & " and VrstaSkladista ='" & IIf(chkKonsignacija.Checked = True, "K", "T") & "'", Nothing, True)
            If IsDBNull(dt.Rows(0).Item("Broj")) Then
                ZadnjaOtpremnica = 0
            Else
                ZadnjaOtpremnica = dt.Rows(0).Item("Broj")
            End If

            dt = Nothing
        Catch ex As Exception

        End Try
    End Function

    Private Sub dgvRacuni_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRacuni.CellContentClick
        ' Opens frmRacun_Virman_Norm for the selected line, and only while the document is open.
        ' The caption passed in is "name x quantity unit", for example "Name x 10 kom". The form
        ' also gets the note ID, article ID, line number, date and MT.
        If e.ColumnIndex = 25 Then

            If Not btnZakljuci.Enabled Then
                Poruka(MLString.ml_string(4196, "DOKUMENT JE ZAKLJUČEN"))
                Application.DoEvents()
                Exit Sub
            End If

            If dgvRacuni.RowCount = 0 Then
                Exit Sub
            End If

            Dim frm As New frmRacun_Virman_Norm(0, nudIDOtpremnice.Value, dgvRacuni.SelectedRows(0).Cells("IDArtikla").Value, dgvRacuni.SelectedRows(0).Cells("BrStavke").Value, dgvRacuni.SelectedRows(0).Cells("NazivArtikla").Value & " x " & dgvRacuni.SelectedRows(0).Cells("Kolicina").Value & " " & dgvRacuni.SelectedRows(0).Cells("JMJ").Value, dtpDatum.Value, cboMT.SelectedValue)
            frm.ShowDialog()
        End If
    End Sub

    Private Sub nudSumaNetto_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudSumaNetto.ValueChanged

    End Sub

    Private Sub nudRabatIznos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudRabatIznos.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter here jumps straight to btnSpremi rather than to the next tab stop.
            btnSpremi.Focus()
        End If
    End Sub

    Private Sub nudRabatIznos_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRabatIznos.LostFocus
        ' Leaving the discount amount recomputes the line through IzracunajStavku1.
        IzracunajStavku1()
    End Sub

    Private Sub nudIDPartner_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudIDPartner.ValueChanged
        mPostaviPartnera = False
        PostaviPartnera()
    End Sub

    Private Sub nudIDArtikla_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudIDArtikla.ValueChanged

    End Sub

    Private Sub cboValuta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboValuta.GotFocus
    End Sub

    Private Sub cboValuta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboValuta.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(Chr(9))
        End If
    End Sub

    Private Sub cboValuta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboValuta.LostFocus
    End Sub

    Private Sub cboValuta_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboValuta.SelectedIndexChanged

    End Sub

    Private Sub cboValuta_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboValuta.SelectedValueChanged
        Try
            ' Currency index 0 fixes the rate at 1 and locks the rate field. Any other currency
            ' unlocks it.
            If cboValuta.SelectedIndex = 0 Then
                nudTecaj.Enabled = False
                nudTecaj.Value = 1
            Else
                nudTecaj.Enabled = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub chkDevizni_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDevizni.CheckedChanged
        ' Both branches reset the currency to index 0, so toggling chkDevizni also resets the rate
        ' to 1. Only the gbIzvoz visibility follows the checkbox.
        If chkDevizni.Checked Then
            cboValuta.SelectedIndex = 0
            gbIzvoz.Visible = True
        Else
            cboValuta.SelectedIndex = 0
            gbIzvoz.Visible = False
        End If
    End Sub

    Private Sub chkDevizni_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkDevizni.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(Chr(9))
        End If
    End Sub

    Private Sub nudTecaj_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudTecaj.GotFocus
        nudTecaj.Select(0, Len(nudTecaj.Text))
    End Sub

    Private Sub nudTecaj_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudTecaj.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(Chr(9))
        End If
    End Sub

    Private Sub nudTecaj_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudTecaj.LostFocus
    End Sub

    Private Sub nudTecaj_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudTecaj.ValueChanged
    End Sub

    Private Sub txtEAN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged

    End Sub

    Private Sub nudRabatIznos_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRabatIznos.ValueChanged
        IzracunatoDevizno1 = False
    End Sub

    Private Sub nudNC_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudNC.ValueChanged
    End Sub

    Private Sub txtNapomena2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNapomena2.GotFocus
    End Sub

    Private Sub txtNapomena2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNapomena2.LostFocus
    End Sub

    Private Sub txtNapomena2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNapomena2.TextChanged
    End Sub

    Private Sub lblZalihaTXT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblZalihaTXT.Click
    End Sub

    Private Sub btnIspisOtpremnice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspisOtpremnice.Click

        Dim dt As DataTable

        If dgvRacuni.RowCount = 0 Then
            Poruka(MLString.ml_string(5563, "OTPREMNICA NEMA STAVAKA"))
            Application.DoEvents()
            Exit Sub
        End If
        ' In invoice mode, when more than one OtpremnicaG row carries this invoice's ID in VPRID,
        ' the list print runs. Otherwise, and always in note mode, the single note print runs.
        dt = modSmartOffice.SelectResult("SELECT COUNT(*) koliko FROM dbo.OtpremnicaG WHERE VPRID=" & nudID.Value, Nothing, True)
        If (dt.Rows.Count > 0) And (dt.Rows(0).Item("koliko") > 1) And (chkOtpremnica.Checked = False) Then
            IspisListeOtpremnica()
        Else
            IspisOtpremnica()
        End If

    End Sub

End Class
