' Edits the rows of the VrstePlacanja table. A grid lists every row, clicking a row loads it into
' the editors, and Save writes the editors back with an INSERT or an UPDATE. The choice between
' INSERT and UPDATE depends only on nudID.Enabled: enabled means a new row whose ID the user can
' still change, and disabled means a loaded row whose ID is locked. An optional picture is handled
' apart from the other columns, because lblSlika holds the chosen file path until SpremanjeSlike
' writes the bytes. Registry values read with GetSetting decide whether the editing buttons are
' offered, whether the external numbers are required, and whether saved rows are copied to other
' databases.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Drawing.Image
Imports DevExpress.XtraEditors

Public Class frmVrstePlacanja

    ''' <summary>
    ''' Selecting the whole text on focus lets a typed number replace the old one. The other
    ''' GotFocus handlers follow the same pattern.
    ''' </summary>
    Private Sub nudID_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudID.GotFocus
        nudID.Select(0, Len(nudID.Text))
    End Sub

    Private Sub nudID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudID.KeyDown
        ' Enter copies the typed ID into the external number and then sends Tab. Moving focus away
        ' fires nudID_LostFocus, which looks the ID up.
        If e.KeyCode = Keys.Enter Then
            nudIDPlacanjaVanjski.Value = nudID.Value
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' Runs when the user leaves the ID field. If a row with this ID exists, the row is loaded into
    ''' every editor and the ID is locked, so the next save becomes an UPDATE. If no row exists, the
    ''' form stays in insert mode and the external number mirrors the ID. Example: typing 4 when row
    ''' 4 exists fills the editors and disables nudID, while typing 9 when there is no row 9 only
    ''' sets nudIDPlacanjaVanjski to 9.
    ''' </summary>
    Private Sub nudID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudID.LostFocus
        Dim dt As New DataTable

        Dim SQL As String

        Try
            SQL = "SELECT * from VrstePlacanja where ID = " & nudID.Value

            dt = SelectResult(SQL, Nothing, True)

            ' No matching row means this is a new ID, so the typed values stay and nudID remains
            ' enabled.
            If dt.Rows.Count = 0 Then
                dt = Nothing
                nudIDPlacanjaVanjski.Value = nudID.Value
                Exit Sub
            End If

            ' Assigning the ID raises nudID_ValueChanged, which copies the ID into
            ' nudIDPlacanjaVanjski. The stored external number is assigned four lines later so
            ' that it overwrites that copy. If the two assignments were swapped, the field would
            ' show the ID instead.
            nudID.Value = dt.Rows(0)("ID")
            txtNaziv.Text = dt.Rows(0)("Naziv")
            nudPopust.Value = dt.Rows(0)("Popust")
            chkAktivno.Checked = dt.Rows(0)("Aktivno")
            nudIDPlacanjaVanjski.Value = dt.Rows(0)("IDPlacanjaVanjski")
            txtVanjskiID.Text = dt.Rows(0)("VanjskiID")
            ' Vrsta is stored as the combo index itself, so a stored value outside the item range
            ' throws and ends up in the Catch below. Setting the index also runs
            ' cboVrsta_SelectedIndexChanged, which shows or hides chkNaknadnoFakturiranje.
            cboVrsta.SelectedIndex = dt.Rows(0)("Vrsta")
            chkIdentifikacija.Checked = dt.Rows(0)("ObaveznaIdentifikacija")
            txtNazivEFT.Text = dt.Rows(0)("NazivEFT")
            txtGrupa.Text = dt.Rows(0)("Grupa")
            chkSlanjeUPU.Checked = dt.Rows(0)("SlanjeUPU")
            chkMultiPlusCard.Checked = dt.Rows(0)("MultiPlusCard")
            chkNaknadnoFakturiranje.Checked = dt.Rows(0)("naknadno_fakturiranje")
            txtKonto.Text = dt.Rows(0)("konto")
            ' For indexes 0 and 1, SlanjeUPU always shows as checked, whatever the stored column
            ' holds. chkSlanjeUPU_CheckedChanged and cboVrsta_LostFocus enforce the same rule.
            If cboVrsta.SelectedIndex = 0 Or cboVrsta.SelectedIndex = 1 Then chkSlanjeUPU.Checked = True
            ' Locking the ID is what makes btnSpremi_Click choose UPDATE for this row.
            nudID.Enabled = False
        Catch ex As Exception
            ' A NULL in any column read above fails its conversion and lands here. Editors
            ' assigned before the failing line keep their new values, and nudID stays enabled.
            Poruka(MLString.ml_string(5837, "GREŠKA PRI PRIKAZU VRSTE PLAĆANJA !"))
        End Try

        dt = Nothing
        SQL = Nothing
    End Sub

    ''' <summary>
    ''' Keeps the external number equal to the ID whenever the ID changes, including changes made by
    ''' code. Any code that loads or resets a row must therefore set nudIDPlacanjaVanjski after
    ''' nudID.
    ''' </summary>
    Private Sub nudID_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudID.ValueChanged
        nudIDPlacanjaVanjski.Value = nudID.Value
    End Sub

    Private Sub txtNaziv_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNaziv.GotFocus
        txtNaziv.Select(0, Len(txtNaziv.Text))
    End Sub

    ''' <summary>
    ''' Enter behaves like Tab here and in the other KeyDown handlers, moving focus to the next
    ''' control in tab order.
    ''' </summary>
    Private Sub txtNaziv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNaziv.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtNaziv_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNaziv.LostFocus

    End Sub

    Private Sub txtNaziv_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNaziv.TextChanged

    End Sub

    Private Sub nudPopust_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPopust.GotFocus
        nudPopust.Select(0, Len(nudPopust.Text))
    End Sub

    Private Sub nudPopust_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudPopust.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudPopust_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPopust.LostFocus

    End Sub

    Private Sub nudPopust_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPopust.ValueChanged

    End Sub

    Private Sub chkAktivno_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAktivno.CheckedChanged

    End Sub

    Private Sub chkAktivno_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAktivno.GotFocus

    End Sub

    Private Sub nudIDPlacanjaVanjski_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudIDPlacanjaVanjski.GotFocus
        nudIDPlacanjaVanjski.Select(0, Len(nudIDPlacanjaVanjski.Text))
    End Sub

    Private Sub nudIDPlacanjaVanjski_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudIDPlacanjaVanjski.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudIDPlacanjaVanjski_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudIDPlacanjaVanjski.LostFocus

    End Sub

    Private Sub nudIDPlacanjaVanjski_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudIDPlacanjaVanjski.ValueChanged

    End Sub

    Private Sub chkAktivno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkAktivno.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub chkAktivno_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAktivno.LostFocus

    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebinds the grid to a fresh query of all rows ordered by ID. It is called on load and after
    ''' each successful save, so the grid shows the values just written.
    ''' </summary>
    Private Sub NapuniVrstePlacanja()

        dgvVrstePlacanja.DataSource = SelectResult("Select * from VrstePlacanja order by ID", Nothing, True)
    End Sub

    ''' <summary>
    ''' Returns the form to idle after a save: only New and Cancel stay enabled, and focus goes to
    ''' New. It clears the ID, name, discount, identification flag and both external numbers, and
    ''' re-checks Aktivno. The combo, EFT name, group, konto, the other check boxes and the picture
    ''' keep their values.
    ''' </summary>
    Private Sub PostaviNakonSpremanja()

        btnSpremi.Enabled = False
        btnNoviUnos.Enabled = True
        btnBrisi.Enabled = False
        btnOdustani.Enabled = True

        btnNoviUnos.Select()

        nudID.Value = 0
        txtNaziv.Clear()

        nudPopust.Value = 0
        chkAktivno.Checked = True
        chkIdentifikacija.Checked = False
        nudIDPlacanjaVanjski.Value = 0
        txtVanjskiID.Clear()

    End Sub

    ''' <summary>
    ''' Enables the editors for a loaded row or a new entry. txtKonto and chkNaknadnoFakturiranje
    ''' are not part of this set or of DisableKontrole. The combo index controls whether
    ''' chkNaknadnoFakturiranje is visible.
    ''' </summary>
    Private Sub EnableKontrole()

        nudID.Enabled = True
        txtNaziv.Enabled = True
        nudPopust.Enabled = True
        nudIDPlacanjaVanjski.Enabled = True
        chkAktivno.Enabled = True

        chkIdentifikacija.Enabled = True
        gbSlika.Enabled = True

        cboVrsta.Enabled = True
        txtNazivEFT.Enabled = True
        txtGrupa.Enabled = True
        txtVanjskiID.Enabled = True
        chkSlanjeUPU.Enabled = True
        chkMultiPlusCard.Enabled = True

    End Sub

    ''' <summary>
    ''' Covers the same controls as EnableKontrole. After this call, txtNaziv.Enabled is False, and
    ''' the Escape handler uses that to tell browsing from editing.
    ''' </summary>
    Private Sub DisableKontrole()

        nudID.Enabled = False
        txtNaziv.Enabled = False

        nudPopust.Enabled = False
        nudIDPlacanjaVanjski.Enabled = False
        chkAktivno.Enabled = False

        chkIdentifikacija.Enabled = False
        gbSlika.Enabled = False

        cboVrsta.Enabled = False
        txtNazivEFT.Enabled = False
        txtGrupa.Enabled = False
        txtVanjskiID.Enabled = False
        chkSlanjeUPU.Enabled = False
        chkMultiPlusCard.Enabled = False
    End Sub

    ''' <summary>
    ''' Validates the editors and writes them to VrstePlacanja. The steps run in this order:
    ''' main-database check, rights check, a Yes/No confirmation, the optional external-number
    ''' rules, and the SlanjeUPU confirmation for combo indexes above 1. Then it runs an INSERT or
    ''' an UPDATE, optionally copies the row to other databases, refreshes the grid and resets the
    ''' editors. An early Exit Sub leaves the editors and the mode as they were, except that some
    ''' declined SlanjeUPU confirmations clear that checkbox.
    ''' </summary>
    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        ' Master data can only be changed when OvaBaza.IsGlavna is True. The other data-changing
        ' button handlers begin with the same guard.
        If OvaBaza.IsGlavna = False Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        Else

            If nudID.Enabled = True Then
                ' A new record checks one right, and an existing record checks the other, before
                ' anything is written.
                If DozvolaOK(36, gUserID, True) = False Then
                    Exit Sub
                End If

            Else
                If DozvolaOK(37, gUserID, True) = False Then
                    Exit Sub
                End If
            End If

            ' Answering No stops the save before any validation runs.
            If XtraMessageBox.Show(MLString.ml_string(5838, "JESTE LI SIGURNI DA ŽELITE SNIMITI PODATKE ZA VRSTE PLAĆANJA ?"), MLString.ml_string(5839, "VRSTE PLAĆANJA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            Dim strSQL As String = ""
            ' The command is created on myConnection with empty text. Its text and parameters are
            ' filled in only after every check passes, in whichever branch runs.
            Dim sqlComm As New SqlCommand(strSQL, myConnection)
            ' When ObavezanIDPlacanjaVanjski is 1, both external identifiers become required and
            ' must be unique. The default "0" skips this whole block, including the uniqueness
            ' queries.
            If GetSetting("Bratenex", "OM", "ObavezanIDPlacanjaVanjski", "0") = "1" Then
                If nudIDPlacanjaVanjski.Value = 0 Then
                    XtraMessageBox.Show(MLString.ml_string(5840, "UPIŠITE BROJ PLAĆANJA VANJSKI"), MLString.ml_string(5839, "VRSTE PLAĆANJA"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    nudIDPlacanjaVanjski.Select(0, Len(nudIDPlacanjaVanjski.Text))
                    nudIDPlacanjaVanjski.Focus()
                    Exit Sub
                End If
                If Len(txtVanjskiID.Text) = 0 Then
                    XtraMessageBox.Show(MLString.ml_string(5841, "UPIŠITE VANJSKI ID"), MLString.ml_string(5839, "VRSTE PLAĆANJA"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    txtVanjskiID.Select(0, Len(txtVanjskiID.Text))
                    txtVanjskiID.Focus()
                    Exit Sub
                End If
                ' The ID <> filter leaves out the row being saved, so an existing row may keep its
                ' own number. Example: saving row 5 with external number 20 passes when only row 5
                ' has 20, and fails when row 7 also has 20.
                Dim dtk As DataTable = SelectResult("Select IDPlacanjaVanjski from VrstePlacanja where IDPlacanjaVanjski = " & nudIDPlacanjaVanjski.Value & " and ID <> " & nudID.Value, Nothing, True)
                If dtk.Rows.Count > 0 Then
                    XtraMessageBox.Show(MLString.ml_string(5842, "Vrsta plaćanja sa upisanim vanjskim brojem plaćanja već postoji!"), MLString.ml_string(545, "Vrste plaćanja"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    nudIDPlacanjaVanjski.Select(0, Len(nudIDPlacanjaVanjski.Text))
                    nudIDPlacanjaVanjski.Focus()
                    Exit Sub
                End If
                ' Applies the same uniqueness rule to the text VanjskiID. Single quotes are
                ' doubled, so a value such as O'B stays inside the string literal.
                dtk = SelectResult("Select VanjskiID from VrstePlacanja where VanjskiID = '" & Replace(txtVanjskiID.Text, "'", "''") & "' and ID <> " & nudID.Value, Nothing, True)
                If dtk.Rows.Count > 0 Then
                    XtraMessageBox.Show(MLString.ml_string(5842, "Vrsta plaćanja sa upisanim vanjskim brojem plaćanja već postoji!"), MLString.ml_string(545, "Vrste plaćanja"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    txtVanjskiID.Select(0, Len(txtVanjskiID.Text))
                    txtVanjskiID.Focus()
                    Exit Sub
                End If
            End If

            ' Indexes 0 and 1 skip this block because SlanjeUPU is forced on for them. For any
            ' higher index, the user must answer Yes to two dialogs about the SlanjeUPU choice and
            ' then type the exact bracketed word from the prompt, with matching case.
            If cboVrsta.SelectedIndex > 1 Then
                If chkSlanjeUPU.Checked Then
                    If XtraMessageBox.Show(MLString.ml_string(5843, "ODABRANA VRSTA PLAĆANJA ĆE SE SLATI U POREZNU UPRAVU !") & vbCrLf & vbCrLf & MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(5844, "OPREZ! VRSTE PLAĆANJA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        If XtraMessageBox.Show(MLString.ml_string(5843, "ODABRANA VRSTA PLAĆANJA ĆE SE SLATI U POREZNU UPRAVU !") & vbCrLf & vbCrLf & MLString.ml_string(5845, "UKOLIKO STE STVARNO SIGURNI PRITISNITE TIPKU ( DA )."), MLString.ml_string(5844, "OPREZ! VRSTE PLAĆANJA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            If InputBox(MLString.ml_string(5846, "UPIŠITE TEKST KOJI SE NALAZI UNUTAR ZAGRADA,") & vbCrLf & MLString.ml_string(5847, "PAZITE NA MALA I VELIKA SLOVA.") & vbCrLf & vbCrLf & "( PoTVrDa )", MLString.ml_string(5844, "OPREZ! VRSTE PLAĆANJA")) = "PoTVrDa" Then
                            Else
                                ' A wrong word unchecks SlanjeUPU, so the next Save attempt goes
                                ' through the unchecked branch below.
                                chkSlanjeUPU.Checked = False
                                Poruka(MLString.ml_string(5848, "KRIVI UNOS TEKSTA"))
                                Application.DoEvents()
                                Exit Sub
                            End If
                        Else
                            ' Declining the second dialog also clears the checkbox and stops
                            ' without writing the row.
                            chkSlanjeUPU.Checked = False
                            Exit Sub
                        End If
                    Else
                        chkSlanjeUPU.Checked = False
                        Exit Sub
                    End If

                Else
                    ' With SlanjeUPU unchecked, the same two dialogs and the same typed word are
                    ' required. Declining here leaves the checkbox unchanged.
                    If XtraMessageBox.Show(MLString.ml_string(5849, "ODABRANA VRSTA PLAĆANJA SE NEĆE SLATI U POREZNU UPRAVU !") & vbCrLf & vbCrLf & MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(5844, "OPREZ! VRSTE PLAĆANJA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        If XtraMessageBox.Show(MLString.ml_string(5849, "ODABRANA VRSTA PLAĆANJA SE NEĆE SLATI U POREZNU UPRAVU !") & vbCrLf & vbCrLf & MLString.ml_string(5845, "UKOLIKO STE STVARNO SIGURNI PRITISNITE TIPKU ( DA )."), MLString.ml_string(5844, "OPREZ! VRSTE PLAĆANJA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            If InputBox(MLString.ml_string(5846, "UPIŠITE TEKST KOJI SE NALAZI UNUTAR ZAGRADA,") & vbCrLf & MLString.ml_string(5847, "PAZITE NA MALA I VELIKA SLOVA.") & vbCrLf & vbCrLf & "( PoTVrDa )", MLString.ml_string(5844, "OPREZ! VRSTE PLAĆANJA")) = "PoTVrDa" Then
                            Else
                                Poruka(MLString.ml_string(5848, "KRIVI UNOS TEKSTA"))
                                Application.DoEvents()
                                Exit Sub
                            End If
                        Else
                            Exit Sub
                        End If

                    Else
                        Exit Sub
                    End If
                End If

            End If

            ' nudID is enabled when PostaviNoviUnos started a new entry or nudID_LostFocus found
            ' no row. It is disabled when a row was loaded.
            If nudID.Enabled = True Then
                Try
                    'Insert Vrsta Placanja
                    strSQL = " INSERT INTO VrstePlacanja ( " & _
                    "ID,Naziv,Popust,Aktivno,IDPlacanjaVanjski,Vrsta,ObaveznaIdentifikacija,NazivEFT,Grupa,VanjskiID,SlanjeUPU,DatumLast,UserLast,MultiPlusCard,Konto,naknadno_fakturiranje) " & _
                    " VALUES (" & _
                    " " & nudID.Value & "," & _
                    "@Naziv," & _
                    "" & Replace(nudPopust.Value, ",", ".") & "," & _
                    "" & IIf(chkAktivno.Checked, 1, 0) & "," & _
                    "" & nudIDPlacanjaVanjski.Value & "," & _
                    "" & cboVrsta.SelectedIndex & "," & _
                    "" & IIf(chkIdentifikacija.Checked, 1, 0) & "," & _
                    "@NazivEFT," & _
                    "@Grupa," & _
                    "@VanjskiID," & _
                    "" & IIf(chkSlanjeUPU.Checked, 1, 0) & ",'" & _
                    "" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & _
                    "@UserLast," & _
                    "" & IIf(chkMultiPlusCard.Checked, 1, 0) & "," & _
                    "@Konto," & _
                    "" & IIf(chkNaknadnoFakturiranje.Checked, 1, 0) & ")"

                    ' Text columns are passed as parameters, while numbers and flags are
                    ' concatenated. IIf turns each checkbox into 1 or 0. The discount's comma is
                    ' replaced by a point, so a culture that formats 12.5 as 12,5 still produces
                    ' the SQL literal 12.5. DatumLast is the local time written as a yyyy-MM-dd
                    ' HH:mm:ss literal.
                    sqlComm.CommandText = strSQL
                    sqlComm.Parameters.AddWithValue("@Naziv", txtNaziv.Text)
                    ' NazivEFT is kept only for combo index 1. Every other index stores an empty
                    ' string, whatever the text box holds.
                    sqlComm.Parameters.AddWithValue("@NazivEFT", IIf(cboVrsta.SelectedIndex <> 1, "", txtNazivEFT.Text))
                    sqlComm.Parameters.AddWithValue("@Grupa", txtGrupa.Text)
                    sqlComm.Parameters.AddWithValue("@VanjskiID", txtVanjskiID.Text)
                    ' Concatenating with an empty string turns a Nothing user name into an empty
                    ' string for the parameter.
                    sqlComm.Parameters.AddWithValue("@UserLast", "" & gUserName)
                    sqlComm.Parameters.AddWithValue("@Konto", txtKonto.Text)
                    'Execute Query
                    sqlComm.ExecuteNonQuery()
                    ' When a picture is chosen before the first save, btnPostaviSliku_Click only
                    ' stores its path in lblSlika, because it writes at once only for locked IDs.
                    ' The picture is written here, now that the row exists.
                    If Len(lblSlika.Text) > 0 Then SpremanjeSlike(nudID.Value)

                    ' When KopirajMaticnePodatke is 1, the new row is also pushed to the other
                    ' databases. A failure there is reported but does not undo the local insert.
                    If GetSetting("Bratenex", "OM", "KopirajMaticnePodatke", "0") = "1" Then
                        poruka_radim(True, "", "")
                        poruka_radim(False, MLString.ml_string(3297, "AŽURIRAM UDALJENU LOKACIJU !"), "")
                        Application.DoEvents()
                        If KopirajMaticnePodatkeUDrugeBaze(9, Convert.ToInt64(nudID.Value)) = False Then
                            Poruka(MLString.ml_string(3298, "GREŠKA PRI SPREMANJU PODATAKA !"))
                            Application.DoEvents()
                        Else
                            Poruka(MLString.ml_string(3299, "PODACI USPJEŠNO KOPIRANI NA UDALJENE LOKACIJE !"))
                            Application.DoEvents()
                        End If
                        poruka_radim(True, "", "")
                    End If

                    ' The grid is refreshed first so it shows the new row, and then
                    ' PostaviNakonSpremanja clears the editors.
                    NapuniVrstePlacanja()
                    PostaviNakonSpremanja()

                    Poruka(MLString.ml_string(5850, "PODACI VRSTA PLAĆANJA SNIMLJENI !"))

                Catch ex As Exception
                    ' Any failure from the insert onward lands here. The refresh and reset above
                    ' are then skipped, so the editors keep the values the user entered.
                    XtraMessageBox.Show(MLString.ml_string(5851, "GREŠKA PRI SNIMANJU VRSTA PLAĆANJA !"), MLString.ml_string(545, "Vrste plaćanja"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
            Else

                Try
                    ' Handles the columns the same way as the INSERT, keyed on the locked ID. No
                    ' picture is written here, because for a loaded row btnPostaviSliku_Click has
                    ' already stored it.
                    strSQL = " UPDATE VrstePlacanja  SET" & _
                    " Naziv = @Naziv," & _
                    " Popust = " & Replace(nudPopust.Value, ",", ".") & "," & _
                    " Aktivno = " & IIf(chkAktivno.Checked, 1, 0) & "," & _
                    " IDPlacanjaVanjski = " & nudIDPlacanjaVanjski.Value & "," & _
                    " Vrsta = " & cboVrsta.SelectedIndex & "," & _
                    " ObaveznaIdentifikacija = " & IIf(chkIdentifikacija.Checked, 1, 0) & "," & _
                    " NazivEFT = @NazivEFT," & _
                    " Grupa = @Grupa," & _
                    " VanjskiID= @VanjskiID," & _
                    " SlanjeUPU=" & IIf(chkSlanjeUPU.Checked, 1, 0) & "," & _
                    " DatumLast='" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & _
                    " UserLast=@UserLast," & _
                    " MultiPlusCard=" & IIf(chkMultiPlusCard.Checked, 1, 0) & "," & _
                    " naknadno_fakturiranje=" & IIf(chkNaknadnoFakturiranje.Checked, 1, 0) & "," & _
                    " Konto = @Konto " & _
                    " where ID = " & nudID.Value

                    'Execute Query
                    sqlComm.CommandText = strSQL
                    sqlComm.Parameters.AddWithValue("@Naziv", txtNaziv.Text)
                    sqlComm.Parameters.AddWithValue("@NazivEFT", IIf(cboVrsta.SelectedIndex <> 1, "", txtNazivEFT.Text))
                    sqlComm.Parameters.AddWithValue("@Grupa", txtGrupa.Text)
                    sqlComm.Parameters.AddWithValue("@VanjskiID", txtVanjskiID.Text)
                    sqlComm.Parameters.AddWithValue("@UserLast", "" & gUserName)
                    sqlComm.Parameters.AddWithValue("@Konto", txtKonto.Text)
                    sqlComm.ExecuteNonQuery()

                    ' Copying to other databases follows the same rule as after an insert.
                    If GetSetting("Bratenex", "OM", "KopirajMaticnePodatke", "0") = "1" Then
                        poruka_radim(True, "", "")
                        poruka_radim(False, MLString.ml_string(3297, "AŽURIRAM UDALJENU LOKACIJU !"), "")
                        Application.DoEvents()
                        If KopirajMaticnePodatkeUDrugeBaze(9, Convert.ToInt64(nudID.Value)) = False Then
                            Poruka(MLString.ml_string(3298, "GREŠKA PRI SPREMANJU PODATAKA !"))
                            Application.DoEvents()
                        Else
                            Poruka(MLString.ml_string(3299, "PODACI USPJEŠNO KOPIRANI NA UDALJENE LOKACIJE !"))
                            Application.DoEvents()
                        End If
                        poruka_radim(True, "", "")
                    End If

                    NapuniVrstePlacanja()
                    PostaviNakonSpremanja()

                    Poruka(MLString.ml_string(5852, "PODACI VRSTE PLAĆANJA SNIMLJENI !"))

                Catch ex As Exception
                    XtraMessageBox.Show(MLString.ml_string(5853, "GREŠKA PRI SNIMANJU PROMJENE VRSTE PLAĆANJA !"), MLString.ml_string(545, "Vrste plaćanja"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
            End If



            ' This runs after either branch, whether the write succeeded or its error was shown,
            ' so the editors are locked again after every confirmed save attempt.
            DisableKontrole()
        End If
    End Sub

    Private Sub dgvVrstePlacanja_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvVrstePlacanja.CellContentClick

    End Sub

    ''' <summary>
    ''' Re-queries the selected grid row by the ID cell of its first selected row and loads it into
    ''' the editors. It then locks the ID, so a save becomes an UPDATE, and shows the row's picture.
    ''' </summary>
    Private Sub dgvVrstePlacanja_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvVrstePlacanja.Click

        If dgvVrstePlacanja.RowCount > 0 Then

            EnableKontrole()
            Dim dt As DataTable

            dt = SelectResult("Select * from VrstePlacanja where ID=" & dgvVrstePlacanja.SelectedRows(0).Cells("ID").Value, Nothing, True)
            ' Setting the ID copies it into nudIDPlacanjaVanjski through nudID_ValueChanged. The
            ' stored external number assigned a few lines below replaces that copy.
            nudID.Value = dt.Rows(0)("ID")

            txtNaziv.Text = dt.Rows(0)("Naziv")
            nudPopust.Value = dt.Rows(0)("Popust")
            chkAktivno.Checked = dt.Rows(0)("Aktivno")
            ' Setting the index here also decides the visibility of chkNaknadnoFakturiranje,
            ' through cboVrsta_SelectedIndexChanged.
            cboVrsta.SelectedIndex = dt.Rows(0)("Vrsta")
            nudIDPlacanjaVanjski.Value = dt.Rows(0)("IDPlacanjaVanjski")

            chkIdentifikacija.Checked = dt.Rows(0)("ObaveznaIdentifikacija")
            txtNazivEFT.Text = dt.Rows(0)("NazivEFT")
            txtGrupa.Text = dt.Rows(0)("Grupa")
            txtVanjskiID.Text = dt.Rows(0)("VanjskiID")
            chkSlanjeUPU.Checked = dt.Rows(0)("SlanjeUPU")
            chkMultiPlusCard.Checked = dt.Rows(0)("MultiPlusCard")
            chkNaknadnoFakturiranje.Checked = dt.Rows(0)("naknadno_fakturiranje")
            txtKonto.Text = dt.Rows(0)("konto")
            ' Applies the same rule as nudID_LostFocus: indexes 0 and 1 always show SlanjeUPU
            ' checked.
            If cboVrsta.SelectedIndex = 0 Or cboVrsta.SelectedIndex = 1 Then chkSlanjeUPU.Checked = True

            nudID.Enabled = False
            ' Uses the ID just loaded from the row as the key for the picture query.
            CitanjeSlike(nudID.Value)

            ' When Aplikacija is 1, which is also the default when the setting is missing, the
            ' loaded row is view-only. The fields are enabled, but Save, Delete, New and the
            ' picture group are not. Any other value enables Save and Delete and keeps New off
            ' until the edit ends.
            If GetSetting("Bratenex", "OM", "Aplikacija", "1") = "1" Then
                btnBrisi.Enabled = False
                btnSpremi.Enabled = False
                btnNoviUnos.Enabled = False
                gbSlika.Enabled = False
            Else
                btnBrisi.Enabled = True
                btnSpremi.Enabled = True
                btnNoviUnos.Enabled = False
            End If

            txtNaziv.Select(0, Len(txtNaziv.Text))
            txtNaziv.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Starts a new entry. PostaviNoviUnos proposes the next ID and clears the editors, and then
    ''' EnableKontrole opens the remaining editors.
    ''' </summary>
    Private Sub btnNoviUnos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoviUnos.Click
        If OvaBaza.IsGlavna = False Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        Else
            PostaviNoviUnos()
            EnableKontrole()
        End If
    End Sub
    ''' <summary>
    ''' Resets the form to idle; used on load and on Escape. It clears the main editors, EFT name,
    ''' external ID and konto, re-checks Aktivno, and leaves only New and Cancel enabled. It does
    ''' not change nudID.Enabled, lblSlika or the picture.
    ''' </summary>
    Private Sub Postavi()
        nudID.Value = 0
        txtNaziv.Clear()

        nudPopust.Value = 0
        chkAktivno.Checked = True
        nudIDPlacanjaVanjski.Value = 0
        btnBrisi.Enabled = False
        btnSpremi.Enabled = False
        btnNoviUnos.Enabled = True
        btnOdustani.Enabled = True
        txtNazivEFT.Clear()
        txtVanjskiID.Clear()
        txtKonto.Clear()
    End Sub

    ''' <summary>
    ''' Proposes the next ID as one more than the current maximum. Example: IDs 1, 2 and 7 give 8.
    ''' The user can still overwrite the proposal, and nudID_LostFocus then checks whether the typed
    ''' ID already exists.
    ''' </summary>
    Private Sub PostaviNoviUnos()
        Dim dt As New DataTable

        Dim SQL As String

        Try
            SQL = "SELECT Max(ID) from VrstePlacanja"

            dt = SelectResult(SQL, Nothing, True)

            ' In SQL, MAX without GROUP BY always returns one row, and that row holds NULL for an
            ' empty table. So the DBNull test is what gives 1 when no rows exist.
            If dt.Rows.Count = 0 Or IsDBNull(dt.Rows(0).Item(0)) Then
                nudID.Value = 1
            Else
                nudID.Value = dt.Rows(0).Item(0) + 1
            End If
        Catch ex As Exception
            Poruka(MLString.ml_string(5854, "GREŠKA PRI PRIKAZU SLIJEDEĆEG BROJA VRSTE PLAĆANJA !"))
        End Try

        dt = Nothing
        SQL = Nothing

        txtNaziv.Clear()

        nudPopust.Value = 0
        chkAktivno.Checked = True
        ' This is reset after the ID was set, because setting nudID mirrors the new ID into this
        ' field through nudID_ValueChanged.
        nudIDPlacanjaVanjski.Value = 0
        btnBrisi.Enabled = False
        btnSpremi.Enabled = True
        btnNoviUnos.Enabled = False
        btnOdustani.Enabled = True
        txtVanjskiID.Clear()
        ' An empty lblSlika means no picture is pending. The first save writes a picture only if a
        ' file is chosen after this point.
        lblSlika.Text = ""
        chkSlanjeUPU.Checked = False

        ' nudID is enabled before Focus so that focus can land on it while the other editors are
        ' still disabled. Being enabled also marks the entry as a new row for btnSpremi_Click.
        nudID.Enabled = True

        nudID.Select(0, Len(nudID.Value))
        nudID.Focus()
        chkNaknadnoFakturiranje.Checked = False
        ' Hidden here. Only cboVrsta_SelectedIndexChanged shows it again, when index 3 is
        ' selected.
        chkNaknadnoFakturiranje.Visible = False

    End Sub

    ''' <summary>
    ''' Escape cancels an edit in progress, using txtNaziv.Enabled as the edit flag: the editors are
    ''' locked and reset, and focus returns to New. When nothing is being edited, Escape closes the
    ''' form.
    ''' </summary>
    Private Sub frmVrstePlacanja_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            If txtNaziv.Enabled = True Then
                DisableKontrole()
                Postavi()
                btnNoviUnos.Focus()
            Else
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The combo index is set first, which also runs cboVrsta_SelectedIndexChanged. Then the
    ''' editors are locked and reset, the grid is filled, and the Aplikacija setting decides whether
    ''' New is offered. Save and Delete start disabled in both cases.
    ''' </summary>
    Private Sub frmVrstePlacanja_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        cboVrsta.SelectedIndex = 0

        DisableKontrole()
        Postavi()

        NapuniVrstePlacanja()

        chkNaknadnoFakturiranje.Visible = False

        ' The default "1" applies when the setting is absent, so New stays off unless the setting
        ' holds another value.
        If GetSetting("Bratenex", "OM", "Aplikacija", "1") = "1" Then
            btnBrisi.Enabled = False
            btnSpremi.Enabled = False
            btnNoviUnos.Enabled = False
        Else
            btnBrisi.Enabled = False
            btnSpremi.Enabled = False
            btnNoviUnos.Enabled = True
        End If


    End Sub

    Private Sub cboVrsta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboVrsta.GotFocus
        cboVrsta.Select(0, Len(cboVrsta.Text))
    End Sub

    Private Sub cboVrsta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboVrsta.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' Leaving the combo reapplies the SlanjeUPU rule for indexes 0 and 1.
    ''' </summary>
    Private Sub cboVrsta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboVrsta.LostFocus
        If cboVrsta.SelectedIndex = 0 Or cboVrsta.SelectedIndex = 1 Then chkSlanjeUPU.Checked = True
    End Sub

    ''' <summary>
    ''' Lets the user choose a .jpg or .gif file, previews it and keeps its path in lblSlika. For a
    ''' loaded row, with nudID locked, the picture is written at once. For a new row, it waits for
    ''' the insert in btnSpremi_Click.
    ''' </summary>
    Private Sub btnPostaviSliku_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPostaviSliku.Click

        If OvaBaza.IsGlavna = False Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        Else

            OpenFileDialog1.Filter = "slike (*.jpg;*.gif)|*.jpg;*.gif" 'ovo ti dozvoljava za otvaranje sa dijaloga
            Dim otvorio As Long = OpenFileDialog1.ShowDialog
            ' ShowDialog returns a DialogResult, and its OK member has the value 1, so only OK
            ' continues.
            If otvorio = 1 Then
                If OpenFileDialog1.CheckFileExists And OpenFileDialog1.CheckPathExists Then
                    lblSlika.Text = OpenFileDialog1.FileName
                    PictureBox1.Image = New Bitmap(lblSlika.Text)
                    If nudID.Enabled = False Then SpremanjeSlike(nudID.Value)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads the file named in lblSlika and writes its bytes into the Slika column of row
    ''' IDPlacanja, through a parameter typed as Image. Both callers call it only when lblSlika
    ''' holds a path. Any error is shown as the exception text in a plain MessageBox.
    ''' </summary>
    Public Sub SpremanjeSlike(ByVal IDPlacanja As Integer)


        Dim strSQL As String = ""

        Dim con As New SqlConnection(myConnection.ConnectionString)
        Dim cmd As SqlCommand
        Dim slikaBytes As Byte() = Nothing
        Dim p As New SqlParameter("@ImageData", SqlDbType.Image)


        If Len(lblSlika.Text) > 0 Then
            strSQL = "Update VrstePlacanja set Slika = @ImageData where ID=" & IDPlacanja
            slikaBytes = File.ReadAllBytes(lblSlika.Text)
        Else

        End If

        cmd = New SqlCommand(strSQL, myConnection)
        p.Value = slikaBytes

        cmd.Parameters.Add(p)

        Try
            con.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            con.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Reads the Slika bytes of row IDPlacanja and shows them in PictureBox1. The picture box is
    ''' cleared first. Any failure, such as a missing row, a NULL or empty column, or bytes that are
    ''' not an image, is swallowed, so such rows simply show no picture.
    ''' </summary>
    Public Sub CitanjeSlike(ByVal IDPlacanja As Integer)
        PictureBox1.Image = Nothing
        Dim con As New SqlConnection(myConnection.ConnectionString)
        Dim sqlcmd As New SqlCommand("select Slika from VrstePlacanja where ID= " & IDPlacanja, myConnection)
        Dim img As Image
        Dim data As Byte()
        Dim ms As MemoryStream
        Try
            con.Open()
            data = DirectCast(sqlcmd.ExecuteScalar(), Byte())
            ms = New MemoryStream(data)
            img = Image.FromStream(ms)
            PictureBox1.Image = img
        Catch ex As Exception

        Finally
            con.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Clears the preview and the pending path, then at once blanks the Slika column of the row
    ''' whose ID is in nudID, whichever mode the form is in.
    ''' </summary>
    Private Sub btnBrisiSliku_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisiSliku.Click
        If OvaBaza.IsGlavna = False Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        Else

            PictureBox1.Image = Nothing
            lblSlika.Text = ""
            Dim con As New SqlConnection(myConnection.ConnectionString)
            Dim sqlcmd As New SqlCommand("Update VrstePlacanja set Slika = '' where ID=" & nudID.Value, myConnection)
            Try
                con.Open()
                sqlcmd.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                con.Close()
            End Try

        End If

    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub btnBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisi.Click
        If OvaBaza.IsGlavna = False Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        Else

        End If
    End Sub

    Private Sub chkIdentifikacija_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIdentifikacija.CheckedChanged

    End Sub

    Private Sub chkIdentifikacija_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkIdentifikacija.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtNazivEFT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNazivEFT.GotFocus
        txtNazivEFT.Select(0, Len(txtNazivEFT.Text))
    End Sub

    Private Sub txtNazivEFT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNazivEFT.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtNazivEFT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNazivEFT.LostFocus

    End Sub

    Private Sub txtNazivEFT_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNazivEFT.TextChanged

    End Sub

    Private Sub txtGrupa_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGrupa.GotFocus
        txtGrupa.Select(0, Len(txtGrupa.Text))
    End Sub

    Private Sub txtGrupa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGrupa.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtGrupa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGrupa.LostFocus

    End Sub

    Private Sub txtGrupa_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGrupa.TextChanged

    End Sub

    Private Sub txtVanjskiID_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVanjskiID.GotFocus
        txtVanjskiID.Select(0, Len(txtVanjskiID.Text))
    End Sub

    Private Sub txtVanjskiID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtVanjskiID.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtVanjskiID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVanjskiID.LostFocus

    End Sub

    Private Sub txtVanjskiID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVanjskiID.TextChanged

    End Sub

    ''' <summary>
    ''' Re-checks the box whenever it is unchecked while the combo is at index 0 or 1, so the user
    ''' cannot clear it for those indexes. That assignment raises this handler once more, and the
    ''' second run changes nothing.
    ''' </summary>
    Private Sub chkSlanjeUPU_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSlanjeUPU.CheckedChanged
        If cboVrsta.SelectedIndex = 0 Or cboVrsta.SelectedIndex = 1 Then chkSlanjeUPU.Checked = True
    End Sub

    ''' <summary>
    ''' A single Enter-to-Tab handler serves both check boxes.
    ''' </summary>
    Private Sub chkSlanjeUPU_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkSlanjeUPU.KeyDown, chkNaknadnoFakturiranje.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' Opens frmVrstaPlacanjaKontoMT modally for the current ID and name, after the same
    ''' main-database and rights checks that Save uses. Using disposes the dialog once ShowDialog
    ''' returns.
    ''' </summary>
    Private Sub btnKontoMT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKontoMT.Click
        If OvaBaza.IsGlavna = False Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        Else

            If nudID.Enabled = True Then
                If DozvolaOK(36, gUserID, True) = False Then
                    Exit Sub
                End If

            Else
                If DozvolaOK(37, gUserID, True) = False Then
                    Exit Sub
                End If
            End If

            Using frm As New frmVrstaPlacanjaKontoMT(nudID.Value, txtNaziv.Text)
                frm.ShowDialog()

            End Using
        End If
    End Sub

    ''' <summary>
    ''' chkNaknadnoFakturiranje is offered only for combo index 3. Hiding it does not clear it, and
    ''' Save reads its Checked value whether or not it is visible.
    ''' </summary>
    Private Sub cboVrsta_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVrsta.SelectedIndexChanged
        If cboVrsta.SelectedIndex = 3 Then
            chkNaknadnoFakturiranje.Visible = True
        Else
            chkNaknadnoFakturiranje.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Applies the colour from postavi_boje once the designer controls exist, then installs the
    ''' DevExpress localizer. Localizer.Active is a static property, so this assignment replaces the
    ''' localizer for every DevExpress editor in the process.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ' Podesavanja stila izgleda 
        Me.BackColor = postavi_boje(Me)

        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub
End Class
