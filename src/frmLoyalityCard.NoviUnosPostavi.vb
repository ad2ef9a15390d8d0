' Handles the card-entry side of frmLoyalityCard: it clears the form for a new card, takes a card
' number that is typed, scanned or picked from a grid, and fills the form from the matching
' LoyalityCard row. A number typed in txtKartica is converted by the RFIDCitac setting when Enter
' is pressed. Postavi then strips any configured MSR prefix and suffix and loads the record, and
' PrikaziDopustenaPlacanja ticks the allowed payment rows in dgv. Picking a row in dgLoyalityCard
' takes the same path and also reloads the extra discounts. Both paths end by disabling txtKartica
' and the RFID button; NoviUnos enables txtKartica again.
Imports System.IO.Ports
Imports DevExpress.XtraEditors
Partial Public Class frmLoyalityCard
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Resets the form for a new card. It sets mNoviUnos, empties the card box, clears the detail
    ''' fields through Brisi, and re-enables txtKartica after an earlier load disabled it. The RFID
    ''' button is enabled only in loyalty-card mode. In that mode focus goes to the port combo when
    ''' it is visible, and otherwise to the card box.
    ''' </summary>
    Public Sub NoviUnos()
        mNoviUnos = True
        txtKartica.Text = ""
        Brisi()
        txtKartica.Enabled = True
        ' Index 0 is the first limit type. This matches Postavi, which maps a stored LimitTip of 1
        ' to index 0.
        cboTipLimita.SelectedIndex = 0

        If rbLoyalityCard.Checked Then
            btnProcitajRFID.Enabled = True
            If cboRFIDPort.Visible Then
                cboRFIDPort.Focus()

            Else
                txtKartica.Focus()

            End If

        Else
            btnProcitajRFID.Enabled = False
            txtKartica.Focus()

        End If

    End Sub

    ''' <summary>
    ''' Fills the two grids. Only one grid gets real rows and the other gets a query on ID -1, which
    ''' returns no rows unless such an ID exists. Card mode lists owners and group mode lists cards
    ''' with IsGrupa=1. An empty name lists all of them; otherwise the name is matched anywhere in
    ''' the field, so "an" matches "Ivana". If neither radio button is checked, neither grid
    ''' changes.
    ''' </summary>
    Public Sub Grid(ByVal _imeKorisnika As String)
        If _imeKorisnika = "" Then
            If rbLoyalityCard.Checked Then
                dgLoyalityOwner.DataSource = SelectResult("Select * from LoyalityCardOwner order by NazivLoyKorisnik", Nothing, True)
                dgLoyalityCard.DataSource = SelectResult("Select * from LoyalityCard where LoycardID=-1 order by NazivKorisnika", Nothing, True)
            ElseIf rbLoyalityGrupe.Checked Then
                dgLoyalityCard.DataSource = SelectResult("Select * from LoyalityCard where IsGrupa=1 order by NazivKorisnika", Nothing, True)
                dgLoyalityOwner.DataSource = SelectResult("Select * from LoyalityCardOwner  where LoyKorisnikID=-1 order by NazivLoyKorisnik", Nothing, True)
            End If
        Else
            If rbLoyalityCard.Checked Then
                ' Single quotes are doubled to fit inside the SQL literal, so O'Neil is sent as
                ' 'O''Neil'.
                dgLoyalityOwner.DataSource = SelectResult("Select * from LoyalityCardOwner where NazivLoyKorisnik like '%" & Replace(_imeKorisnika, "'", "''") & "%' order by NazivLoyKorisnik", Nothing, True)
                dgLoyalityCard.DataSource = SelectResult("Select * from LoyalityCard where LoycardID=-1 order by NazivKorisnika", Nothing, True)
            ElseIf rbLoyalityGrupe.Checked Then
                dgLoyalityCard.DataSource = SelectResult("Select * from LoyalityCard where IsGrupa=1 and NazivKorisnika like '%" & Replace(_imeKorisnika, "'", "''") & "%' order by NazivKorisnika", Nothing, True)
                dgLoyalityOwner.DataSource = SelectResult("Select * from LoyalityCardOwner  where LoyKorisnikID=-1 order by NazivLoyKorisnik", Nothing, True)
            End If

        End If
        ' Nothing is left selected. dgLoyality_Click does nothing until the user selects a row.
        dgLoyalityOwner.ClearSelection()
        dgLoyalityCard.ClearSelection()
    End Sub

    ''' <summary>
    ''' Selects the whole number so the next scan or typed value replaces it instead of being
    ''' appended.
    ''' </summary>
    Private Sub txtKartica_GotFocus(sender As Object, e As EventArgs) Handles txtKartica.GotFocus
        txtKartica.Select(0, Len(txtKartica.Text))
    End Sub

    ''' <summary>
    ''' On Enter, converts the typed number by the RFIDCitac setting. Values 6 or 7 go through
    ''' RFIDConvert, 3 is hex to decimal and 4 is decimal to hex. Any other value, including the
    ''' default "0", leaves the text as typed. The card is then loaded and the field is disabled.
    ''' </summary>
    Private Sub txtKartica_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKartica.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Len(txtKartica.Text) > 0 Then
                If GetSetting("Bratenex", "OM", "RFIDCitac", "0") = "6" Or GetSetting("Bratenex", "OM", "RFIDCitac", "0") = "7" Then
                    txtKartica.Text = RFIDConvert(txtKartica.Text)
                ElseIf GetSetting("Bratenex", "OM", "RFIDCitac", "0") = "3" Then
                    Dim _pom As String = txtKartica.Text
                    ' Parses the text as hexadecimal, so "1A2B" becomes 6699. Input that is not
                    ' valid hex asks for the card number again, as empty input does.
                    Dim _pom1 As Long
                    Try
                        _pom1 = CType("&H" & _pom.ToString, Long)
                    Catch ex As Exception
                        Poruka(MLString.ml_string(4491, "UPIŠITE BROJ LOYALITY KARTICE"))
                        txtKartica.Focus()
                        Exit Sub
                    End Try
                    txtKartica.Text = _pom1
                ElseIf GetSetting("Bratenex", "OM", "RFIDCitac", "0") = "4" Then
                    Dim _pom As String = txtKartica.Text
                    ' Converts a decimal number to hex text, so "6699" becomes "1A2B". Non-numeric
                    ' input asks for the card number again, as empty input does.
                    Dim _pom1 As String
                    Try
                        _pom1 = Hex(_pom)
                    Catch ex As Exception
                        Poruka(MLString.ml_string(4491, "UPIŠITE BROJ LOYALITY KARTICE"))
                        txtKartica.Focus()
                        Exit Sub
                    End Try
                    ' Pads an odd-length hex string with a leading zero so it always has whole
                    ' byte pairs: 4095 gives "FFF", which becomes "0FFF", while 255 gives "FF" and
                    ' stays as it is.
                    If Len(_pom1) / 2 <> (Len(_pom1) \ 2) Then
                        txtKartica.Text = "0" & _pom1
                    Else
                        txtKartica.Text = _pom1
                    End If
                End If
            Else
                ' Empty input shows the prompt and returns focus without loading anything, so the
                ' card box stays editable and the buttons stay as they were.
                Poruka(MLString.ml_string(4491, "UPIŠITE BROJ LOYALITY KARTICE"))
                Application.DoEvents()
                txtKartica.Focus()
                Exit Sub
            End If

            ' Postavi must run first. It strips the prefix and suffix and replaces the text with
            ' the stored card number, and PrikaziDopustenaPlacanja queries by that final text.
            ' Unlike dgLoyality_Click, this path does not call PrazniPopust or
            ' UcitajDodatnePopuste.
            Postavi()
            PrikaziDopustenaPlacanja()
            txtKartica.Enabled = False
            btnProcitajRFID.Enabled = False
            btnNoviUnos.Enabled = True
            btnSpremi.Enabled = True
        End If

    End Sub

    Private Sub txtKartica_LostFocus(sender As Object, e As EventArgs) Handles txtKartica.LostFocus

    End Sub
    ''' <summary>
    ''' Clears the detail fields and unticks the Odabir cell in every payment row. It leaves
    ''' nudPopust, cboCijena, nudPopustDani, the price/discount radio buttons, cboLoyGrupa and
    ''' dgvPopust as they are. nudPTT goes back to 10000 rather than zero.
    ''' </summary>
    Public Sub Brisi()
        txtKorisnik.Text = ""
        nudPTT.Value = 10000
        txtGrad.Text = ""
        txtAdresa.Text = ""
        txtEmail.Text = ""
        txtOIB.Text = ""
        dtpKorisnikOd.Text = ""
        dtpVrijediDo.Text = ""
        ' Checking rbAktivanDA fires its CheckedChanged handler when the state changes. That
        ' handler shows picAktivan and clears and disables the reason box.
        rbAktivanDA.Checked = True
        txtRazlogNeaktivnosti.Text = ""
        txtNapomena.Text = ""
        chkSviArtikli.Checked = False
        chkSkupljaBodove.Checked = False
        chkRucniOdabir.Checked = False
        chkUnosBrojKartice.Checked = False
        chkUnosIme.Checked = False
        chkUnosOsobniBroj.Checked = False
        chkUnosDrzave.Checked = False
        nudLimitD.Value = 0
        nudLimitM.Value = 0
        Dim k As Integer
        For k = 0 To dgv.RowCount - 1
            dgv.Rows(k).Cells("Odabir").Value = False
        Next
        dgv.ClearSelection()

    End Sub

    ''' <summary>
    ''' Only the handler of the newly checked button acts, so the pictures and the reason box follow
    ''' whichever of the two radio buttons is selected.
    ''' </summary>
    Private Sub rbAktivanNE_CheckedChanged(sender As Object, e As EventArgs) Handles rbAktivanNE.CheckedChanged
        If rbAktivanNE.Checked = True Then
            picAktivan.Visible = False
            picNeaktivan.Visible = True
            txtRazlogNeaktivnosti.Enabled = True
        End If

    End Sub

    Private Sub rbAktivanDA_CheckedChanged(sender As Object, e As EventArgs) Handles rbAktivanDA.CheckedChanged
        If rbAktivanDA.Checked = True Then
            picAktivan.Visible = True
            picNeaktivan.Visible = False
            txtRazlogNeaktivnosti.Clear()
            txtRazlogNeaktivnosti.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Removes at most one configured prefix and at most one suffix, then loads the card with
    ''' exactly that number into the form. With prefix ";" and suffix "?", the swipe ";12345?"
    ''' becomes "12345". Prefixes and suffixes are tried in order 1, 2, 3, and the first match wins.
    ''' </summary>
    Public Sub Postavi()
        If GetSetting("Bratenex", "OM", "MSRPrefix", "") <> "" Or GetSetting("Bratenex", "OM", "MSRPrefix2", "") <> "" Or GetSetting("Bratenex", "OM", "MSRPrefix3", "") <> "" Then
            If GetSetting("Bratenex", "OM", "MSRPrefix", "") <> "" And Mid(txtKartica.Text, 1, Len(GetSetting("Bratenex", "OM", "MSRPrefix", ""))) = GetSetting("Bratenex", "OM", "MSRPrefix", "") Then
                txtKartica.Text = Mid(txtKartica.Text, Len(GetSetting("Bratenex", "OM", "MSRPrefix", "")) + 1)
            ElseIf GetSetting("Bratenex", "OM", "MSRPrefix2", "") <> "" And Mid(txtKartica.Text, 1, Len(GetSetting("Bratenex", "OM", "MSRPrefix2", ""))) = GetSetting("Bratenex", "OM", "MSRPrefix2", "") Then
                txtKartica.Text = Mid(txtKartica.Text, Len(GetSetting("Bratenex", "OM", "MSRPrefix2", "")) + 1)
            ElseIf Mid(txtKartica.Text, 1, Len(GetSetting("Bratenex", "OM", "MSRPrefix3", ""))) = GetSetting("Bratenex", "OM", "MSRPrefix3", "") Then
                txtKartica.Text = Mid(txtKartica.Text, Len(GetSetting("Bratenex", "OM", "MSRPrefix3", "")) + 1)
            End If
        End If
        If GetSetting("Bratenex", "OM", "MSRSufix", "") <> "" Or GetSetting("Bratenex", "OM", "MSRSufix2", "") <> "" Or GetSetting("Bratenex", "OM", "MSRSufix3", "") <> "" Then
            If GetSetting("Bratenex", "OM", "MSRSufix", "") <> "" And Microsoft.VisualBasic.Right(txtKartica.Text, Len(GetSetting("Bratenex", "OM", "MSRSufix", ""))) = GetSetting("Bratenex", "OM", "MSRSufix", "") Then
                txtKartica.Text = Mid(txtKartica.Text, 1, Len(txtKartica.Text) - Len(GetSetting("Bratenex", "OM", "MSRSufix", "")))
            ElseIf GetSetting("Bratenex", "OM", "MSRSufix2", "") <> "" And Microsoft.VisualBasic.Right(txtKartica.Text, Len(GetSetting("Bratenex", "OM", "MSRSufix2", ""))) = GetSetting("Bratenex", "OM", "MSRSufix2", "") Then
                txtKartica.Text = Mid(txtKartica.Text, 1, Len(txtKartica.Text) - Len(GetSetting("Bratenex", "OM", "MSRSufix2", "")))
            ElseIf Microsoft.VisualBasic.Right(txtKartica.Text, Len(GetSetting("Bratenex", "OM", "MSRSufix3", ""))) = GetSetting("Bratenex", "OM", "MSRSufix3", "") Then
                txtKartica.Text = Mid(txtKartica.Text, 1, Len(txtKartica.Text) - Len(GetSetting("Bratenex", "OM", "MSRSufix3", "")))
            End If
        End If

        Dim lp As DataTable = SelectResult("Select * from LoyalityCard where Kartica='" & txtKartica.Text.Replace("'", "''") & "'", Nothing, True)
        ' With no matching card the fields keep whatever an earlier call left in them. When
        ' several rows match, only the first is used.
        If lp.Rows.Count = 0 Then
            Exit Sub
        End If
        ' The box now shows the number exactly as stored, and the following loads, such as
        ' PrikaziDopustenaPlacanja, query by that value.
        txtKartica.Text = lp.Rows(0).Item("Kartica")                                    ' KARTICA
        txtKorisnik.Text = lp.Rows(0).Item("NazivKorisnika")                            ' NAZIV KORISNIKA
        nudPTT.Value = lp.Rows(0).Item("PTT")                                           ' POSTANSKI BROJ
        txtGrad.Text = lp.Rows(0).Item("Grad")                                          ' GRAD
        txtAdresa.Text = lp.Rows(0).Item("AdresaKorisnika")                             ' ADRESA KORISNIKA
        txtEmail.Text = lp.Rows(0).Item("EmailKorisnika")                               ' EMAIL KORISNIKA
        txtOIB.Text = lp.Rows(0).Item("OIBKorisnika")                                   ' OIB KORISNIKA
        dtpKorisnikOd.Text = lp.Rows(0).Item("KorisnikOd")                              ' DATUM KREIRANJA KORISNIKA
        dtpVrijediDo.Text = lp.Rows(0).Item("VrijediDo")                                ' KORISNIK DO
        ' The pictures are set here as well as in the radio handlers. If the button was already
        ' checked, no CheckedChanged event fires.
        If lp.Rows(0).Item("Aktivan") = True Then                                       ' AKTIVAN KORISNIK
            rbAktivanDA.Checked = True
            picAktivan.Visible = True
            picNeaktivan.Visible = False
        Else
            rbAktivanNE.Checked = True
            picAktivan.Visible = False
            picNeaktivan.Visible = True
        End If
        ' Must come after the radio button is set. Switching to rbAktivanDA runs a handler that
        ' clears this box, which would wipe the loaded reason if the order were reversed.
        txtRazlogNeaktivnosti.Text = lp.Rows(0).Item("RazlogNeaktivnosti")              ' RAZLOG NEAKTIVNOSTI
        txtNapomena.Text = lp.Rows(0).Item("Napomena")                                  ' NAPOMENA
        nudPopust.Value = lp.Rows(0).Item("IznosPopusta")                               ' IZNOS POPUSTA

        ' BrojCjenika is 1-based while the combo index is 0-based, so a stored price list 2
        ' selects index 1.
        cboCijena.SelectedIndex = lp.Rows(0).Item("BrojCjenika") - 1                    ' BROJ CJENIKA

        If lp.Rows(0).Item("Popust") = True Then                                        ' RADI OSTVARIVANJA
            rbPopust.Checked = True
            rbCijena.Checked = False
        Else
            rbCijena.Checked = True
            rbPopust.Checked = False
        End If
        If lp.Rows(0).Item("SviArtikli") = True Then                                    ' SVI ARTIKLI
            chkSviArtikli.Checked = True
        Else
            chkSviArtikli.Checked = False
        End If
        If lp.Rows(0).Item("SkupljaBodove") = True Then                                 ' SKUPLJA BODOVE
            chkSkupljaBodove.Checked = True
        Else
            chkSkupljaBodove.Checked = False
        End If
        If lp.Rows(0).Item("RucniOdabir") = True Then                                   ' KORISNIK SE BIRA RUČNO
            chkRucniOdabir.Checked = True
        Else
            chkRucniOdabir.Checked = False
        End If
        If lp.Rows(0).Item("UnosBrojKartice") = True Then                               ' OBAVEZAN UNOS BROJA KARTICE
            chkUnosBrojKartice.Checked = True
        Else
            chkUnosBrojKartice.Checked = False
        End If
        If lp.Rows(0).Item("UnosIme") = True Then                                       ' OBAVEZAN UNOS IMENA
            chkUnosIme.Checked = True
        Else
            chkUnosIme.Checked = False
        End If
        If lp.Rows(0).Item("UnosOsobniBroj") = True Then                                ' OBAVEZAN UNOS OSOBNOG BROJA
            chkUnosOsobniBroj.Checked = True
        Else
            chkUnosOsobniBroj.Checked = False
        End If
        If lp.Rows(0).Item("UnosDrzava") = True Then                                    ' OBAVEZAN UNOS DRŽAVE
            chkUnosDrzave.Checked = True
        Else
            chkUnosDrzave.Checked = False
        End If
        nudPopustDani.Value = lp.Rows(0).Item("DodatniPopustDana")                      ' DODATNI POPUST DANA

        nudLimitD.Value = lp.Rows(0).Item("LimitIznos")                                 ' LIMIT
        nudLimitM.Value = lp.Rows(0).Item("LimitIznosM")                                ' LIMIT
        ' LimitTip is also 1-based: a stored 1 selects index 0, the value NoviUnos sets for a new
        ' card.
        cboTipLimita.SelectedIndex = lp.Rows(0).Item("LimitTip") - 1                    ' TIP LIMITA

        ' Picks the group whose combo value equals GrupaID.
        cboLoyGrupa.SelectedValue = lp.Rows(0).Item("GrupaID")                          ' GRUPA

    End Sub

    ''' <summary>
    ''' Binds the active payment types (ID and Naziv) to dgv and leaves no row selected. A failure
    ''' is shown in a message box and leaves the grid as it was.
    ''' </summary>
    Private Sub PrikaziPlacanja()
        Dim dt As DataTable = Nothing
        Try
            dt = SelectResult("Select ID, Naziv from VrstePlacanja where Aktivno = 1", Nothing, True)
            dgv.DataSource = dt
            dgv.ClearSelection()
        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(4499, "GREŠKA PRI PRIKAZU VRSTA PLAĆANJA !"), "LOYALITI", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Unticks every payment row, then ticks those whose ID appears in the card's comma-separated
    ''' DopustenaPlacanja. For "1,3", the rows with ID 1 and ID 3 are ticked. If no card matches,
    ''' all rows stay unticked.
    ''' </summary>
    Private Sub PrikaziDopustenaPlacanja()
        Dim dt As DataTable = Nothing
        Try
            Dim k As Integer
            For k = 0 To dgv.RowCount - 1
                dgv.Rows(k).Cells("Odabir").Value = False
            Next
            dgv.ClearSelection()
            dt = SelectResult("Select DopustenaPlacanja from LoyalityCard where Kartica = '" & txtKartica.Text.Replace("'", "''") & "'", Nothing, True)
            If dt.Rows.Count > 0 Then
                Dim pom As Object() = Split(dt.Rows(0)("DopustenaPlacanja"), ",")
                For i As Integer = 0 To dgv.RowCount - 1
                    For j As Integer = 0 To pom.Length - 1
                        ' ID and list item are compared late-bound as Objects. The first match
                        ' ends the inner loop, so an ID repeated in the list is ticked once.
                        If dgv.Rows(i).Cells("ID").Value = pom(j) Then
                            dgv.Rows(i).Cells("Odabir").Value = True
                            Exit For
                        End If
                    Next
                Next
            End If
        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(4500, "GREŠKA PRI PRIKAZU DOPUŠTENIH PLAĆANJA !"), "LOYALITI", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the card chosen in the grid. With no selected row nothing happens, which is why Grid
    ''' clears the selection after each fill.
    ''' </summary>
    Private Sub dgLoyality_Click(sender As Object, e As EventArgs) Handles dgLoyalityCard.Click
        If dgLoyalityCard.SelectedRows.Count = 0 Then Exit Sub
        ' The serial port is closed before loading, so a reader left open by ProcitajRFIDKarticu
        ' is shut when a card is picked from the grid.
        CloseMySerialPort()
        txtKartica.Text = dgLoyalityCard.SelectedRows(0).Cells("Kartica").Value
        Postavi()
        PrikaziDopustenaPlacanja()
        ' Runs after Postavi, so UcitajDodatnePopuste reads the extra discounts for the stored
        ' card number now in txtKartica.
        PrazniPopust()
        UcitajDodatnePopuste()
        txtKartica.Enabled = False
        btnProcitajRFID.Enabled = False
        btnNoviUnos.Enabled = True
        btnSpremi.Enabled = True

    End Sub
    ''' <summary>
    ''' Binds the card's rows from LoyalityDodatniPopust to dgvPopust under the aliased column
    ''' names. On error the message includes the exception text.
    ''' </summary>
    Private Sub UcitajDodatnePopuste()
        Try
            Dim dt As DataTable = SelectResult("Select ID as IDPopust,MinIznos as Min,MaxIznos as Max,Popust as Popust1,Aktivno,VrstaPopusta " & _
                                       "from LoyalityDodatniPopust where Kartica='" & txtKartica.Text.Replace("'", "''") & "'", Nothing, True)
            dgvPopust.DataSource = dt
            dgvPopust.ClearSelection()
        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(4501, "GREŠKA PRI UČITAVANJU DODATNIH POPUSTA") & vbCrLf & vbCrLf & ex.Message, MLString.ml_string(4502, "LOYALITY DODATNI POPUST"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnOdustani_Click(sender As Object, e As EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub txtKartica_TextChanged(sender As Object, e As EventArgs) Handles txtKartica.TextChanged

    End Sub

    Private Sub txtKorisnik_GotFocus(sender As Object, e As EventArgs) Handles txtKorisnik.GotFocus
        txtKorisnik.Select(0, Len(txtKorisnik.Text))

    End Sub

    ''' <summary>
    ''' Enter sends a Tab, so focus moves to the next control in tab order. The same pattern is used
    ''' for the other fields below.
    ''' </summary>
    Private Sub txtKorisnik_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKorisnik.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtKorisnik_LostFocus(sender As Object, e As EventArgs) Handles txtKorisnik.LostFocus

    End Sub

    Private Sub txtKorisnik_TextChanged(sender As Object, e As EventArgs) Handles txtKorisnik.TextChanged

    End Sub


    ''' <summary>
    ''' Selecting all of the numeric text lets a new postal code replace the old one instead of
    ''' being added to it.
    ''' </summary>
    Private Sub nudPTT_GotFocus(sender As Object, e As EventArgs) Handles nudPTT.GotFocus
        nudPTT.Select(0, Len(nudPTT.Text))
    End Sub

    Private Sub nudPTT_KeyDown(sender As Object, e As KeyEventArgs) Handles nudPTT.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudPTT_LostFocus(sender As Object, e As EventArgs) Handles nudPTT.LostFocus

    End Sub

    Private Sub nudPTT_ValueChanged(sender As Object, e As EventArgs) Handles nudPTT.ValueChanged

    End Sub

    Private Sub txtGrad_GotFocus(sender As Object, e As EventArgs) Handles txtGrad.GotFocus
        txtGrad.Select(0, Len(txtGrad.Text))
    End Sub

    Private Sub txtGrad_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGrad.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtGrad_LostFocus(sender As Object, e As EventArgs) Handles txtGrad.LostFocus

    End Sub

    Private Sub txtGrad_TextChanged(sender As Object, e As EventArgs) Handles txtGrad.TextChanged

    End Sub

    Private Sub txtAdresa_GotFocus(sender As Object, e As EventArgs) Handles txtAdresa.GotFocus
        txtAdresa.Select(0, Len(txtAdresa.Text))
    End Sub


    Private Sub txtAdresa_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAdresa.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtAdresa_LostFocus(sender As Object, e As EventArgs) Handles txtAdresa.LostFocus

    End Sub

    Private Sub txtAdresa_TextChanged(sender As Object, e As EventArgs) Handles txtAdresa.TextChanged

    End Sub

    Private Sub txtEmail_GotFocus(sender As Object, e As EventArgs) Handles txtEmail.GotFocus
        txtEmail.Select(0, Len(txtEmail.Text))
    End Sub

    Private Sub txtEmail_KeyDown(sender As Object, e As KeyEventArgs) Handles txtEmail.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtEmail_LostFocus(sender As Object, e As EventArgs) Handles txtEmail.LostFocus

    End Sub

    Private Sub txtEmail_TextChanged(sender As Object, e As EventArgs) Handles txtEmail.TextChanged

    End Sub

    Private Sub txtOIB_GotFocus(sender As Object, e As EventArgs) Handles txtOIB.GotFocus
        txtOIB.Select(0, Len(txtOIB.Text))
    End Sub

    Private Sub txtOIB_KeyDown(sender As Object, e As KeyEventArgs) Handles txtOIB.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtOIB_LostFocus(sender As Object, e As EventArgs) Handles txtOIB.LostFocus

    End Sub

    Private Sub txtOIB_TextChanged(sender As Object, e As EventArgs) Handles txtOIB.TextChanged

    End Sub

    Private Sub txtNapomena_GotFocus(sender As Object, e As EventArgs) Handles txtNapomena.GotFocus
        txtNapomena.Select(0, Len(txtNapomena.Text))
    End Sub

    Private Sub txtNapomena_LostFocus(sender As Object, e As EventArgs) Handles txtNapomena.LostFocus

    End Sub

    Private Sub txtNapomena_TextChanged(sender As Object, e As EventArgs) Handles txtNapomena.TextChanged

    End Sub

    Private Sub txtRazlogNeaktivnosti_GotFocus(sender As Object, e As EventArgs) Handles txtRazlogNeaktivnosti.GotFocus
        txtRazlogNeaktivnosti.Select(0, Len(txtRazlogNeaktivnosti.Text))
    End Sub

    Private Sub txtRazlogNeaktivnosti_KeyDown(sender As Object, e As KeyEventArgs) Handles txtRazlogNeaktivnosti.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtRazlogNeaktivnosti_LostFocus(sender As Object, e As EventArgs) Handles txtRazlogNeaktivnosti.LostFocus

    End Sub

    Private Sub txtRazlogNeaktivnosti_TextChanged(sender As Object, e As EventArgs) Handles txtRazlogNeaktivnosti.TextChanged

    End Sub

    Private Sub dtpKorisnikOd_KeyDown(sender As Object, e As KeyEventArgs) Handles dtpKorisnikOd.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub dtpKorisnikOd_ValueChanged(sender As Object, e As EventArgs) Handles dtpKorisnikOd.ValueChanged

    End Sub

    Private Sub dtpVrijediDo_KeyDown(sender As Object, e As KeyEventArgs) Handles dtpVrijediDo.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub dtpVrijediDo_ValueChanged(sender As Object, e As EventArgs) Handles dtpVrijediDo.ValueChanged

    End Sub

    Private Sub rbAktivanDA_KeyDown(sender As Object, e As KeyEventArgs) Handles rbAktivanDA.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub rbAktivanNE_KeyDown(sender As Object, e As KeyEventArgs) Handles rbAktivanNE.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub


    ''' <summary>
    ''' The swipe prompt appears only if ProcitajRFIDKarticu left COMPort open. An open failure has
    ''' already been reported in its own error box.
    ''' </summary>
    Private Sub btnProcitajRFID_Click(sender As Object, e As EventArgs) Handles btnProcitajRFID.Click
        ProcitajRFIDKarticu()
        If COMPort.IsOpen Then Poruka(MLString.ml_string(4503, "PROVUCITE KARTICU"))
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Empties and focuses the card box, then reopens the serial port named in cboRFIDPort. The
    ''' port is closed first so that calling this again reopens it rather than trying to open a port
    ''' that is already open.
    ''' </summary>
    Private Sub ProcitajRFIDKarticu()
        txtKartica.Clear()
        txtKartica.Select(0, Len(txtKartica.Text))
        txtKartica.Focus()

        CloseMySerialPort()


        Try
            ' The speed is fixed at 115200 baud. If opening fails, the error is shown and the
            ' method returns normally; the caller shows the swipe prompt only on an open port.
            OpenMySerialPort(cboRFIDPort.Text, 115200)
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, MLString.ml_string(4504, "Greška pri otvaranju COM porta za RFID čitač"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class
