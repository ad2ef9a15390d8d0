' Drives the header and line entry of a write-off for warehouse kind 'U'. Location, year and
' number pick a header in OtpisG, whose state decides which action buttons are enabled. Enter in
' most editors acts as Tab, and entering an editor selects its whole text, so data entry moves
' from field to field by keyboard. Leaving or changing the number reloads the header with
' PrikaziOtpis and then the lines with PrikaziStavke, unless nudSpremanje is True. A barcode or
' the search dialog sets the article, and Izracunaj or Izracunaj1 keep prices, quantities, amount
' and tax in step.
Partial Public Class frmOtpisUGO
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus, ComboBox1.GotFocus

        ' Selecting the whole text lets the next keystroke replace the old value instead of adding
        ' to it.
        cboMT.Select(0, Len(cboMT.Text))

    End Sub

    Private Sub cboMT_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown, ComboBox1.KeyDown

        ' Enter is sent on as a Tab keystroke, so focus moves to the next control in tab order;
        ' the other KeyDown handlers here work the same way.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))

    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus, ComboBox1.LostFocus

        ' The location is checked for whether an IZLAZ document may be entered on this database; a
        ' refusal only shows a message, and focus is not returned and nothing is disabled.
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        Else
        End If

    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged, ComboBox1.SelectedIndexChanged

    End Sub

    Private Sub nudGodina_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudGodina.GotFocus
        nudGodina.Select(0, Len(nudGodina.Text))
        ' NovaStavka runs each time the year or number editor is entered, so it runs before the
        ' document key can change.
        NovaStavka()
    End Sub

    Private Sub nudGodina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudGodina.KeyDown

        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub nudGodina_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudGodina.LostFocus

        ' Leaving the year refreshes the document number through PrikaziBrojDok, as a value change
        ' does.
        PrikaziBrojDok()

    End Sub

    Private Sub nudGodina_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudGodina.ValueChanged

        ' PrikaziBrojDok runs before the mFormLoaded check, so it also runs while the form is
        ' being built; the warnings below run only once the form is loaded.
        PrikaziBrojDok()

        If mFormLoaded = False Then Exit Sub

        ' A year other than the current one asks for confirmation; answering No returns focus to
        ' the year but keeps the chosen value and skips the date check.
        If nudGodina.Value <> Now.Year Then
            If XtraMessageBox.Show(ml_string(3328, "Odabrana godina različita je od trenutne !!! ") & vbLf & ml_string(3329, "Želite li nastaviti ?"), ml_string(3330, "OPREZ"), MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then
                nudGodina.Select()
                Exit Sub
            End If
        End If

        ' This only informs: the date is not changed, and dtpDatum_LostFocus shows the same
        ' notice.
        If Year(dtpDatum.Value) <> nudGodina.Value Then XtraMessageBox.Show(ml_string(3331, "UPISANI DATUM NE ODGOVARA UPISANOJ GODINI!"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub nudBroj_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudBroj.GotFocus
        nudBroj.Select(0, Len(nudBroj.Text))
        NovaStavka()
    End Sub

    Private Sub nudBroj_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudBroj.KeyDown

        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub nudBroj_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudBroj.LostFocus

        ' The header is loaded first and the lines second, the same order as in
        ' nudBroj_ValueChanged.
        PrikaziOtpis()
        PrikaziStavke()

    End Sub

    Private Sub nudBroj_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudBroj.ValueChanged

        ' While nudSpremanje is True, a change of number doesn't reread the header and lines, so
        ' setting the number in code then doesn't overwrite the editors.
        If nudSpremanje = False Then
            PrikaziOtpis()
            PrikaziStavke()
        End If

    End Sub

    Private Sub txtNapomena_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNapomena.GotFocus
        txtNapomena.Select(0, Len(txtNapomena.Text))
    End Sub

    Private Sub txtNapomena_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNapomena.LostFocus

    End Sub

    Private Sub txtEAN_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEAN.GotFocus

        txtEAN.Select(0, Len(txtEAN.Text))

    End Sub

    ''' <summary>
    ''' Handles a 13-character scale barcode. If it starts with a Flag from Vaga, the ZnamSifre
    ''' characters after the flag become the article code. The characters after those, up to but not
    ''' including the last one, become the weight.
    ''' </summary>
    Private Sub NađiArtikl_Vaga()

        'da li je artikl vagan
        If Len(txtEAN.Text) <> 13 Then
            ' Any other length is left as typed for the ordinary EAN lookup.
            Exit Sub
        End If

        ' Flags are tried in descending order and the first matching prefix wins; with no rows or
        ' no match, txtEAN stays as typed.
        Dim DataTable As DataTable = SelectResult("Select * from Vaga order by Flag DESC", Nothing, True)
        If DataTable.Rows.Count > 0 Then
            Dim i As Integer
            Dim UzmiLen As Integer
            Dim TopLen As Integer
            Dim Zn As Integer
            For i = 0 To DataTable.Rows.Count - 1
                If DataTable.Rows(i).Item("Flag") = Mid(txtEAN.Text, 1, Len(DataTable.Rows(i).Item("Flag"))) Then
                    UzmiLen = Len(DataTable.Rows(i).Item("Flag"))
                    Zn = DataTable.Rows(i).Item("ZnamSifre")
                    ' Example: with Flag 27, ZnamSifre 5 and barcode 2712345001508, five
                    ' characters are read from position 8, giving 00150 and so 0.15. The weight
                    ' goes to nudKolicinaJMJ. A non-digit there makes Convert.ToInt64 throw, which
                    ' the catch in txtEAN_KeyDown reports.
                    nudKolicinaJMJ.Value = Convert.ToInt64(Mid(txtEAN.Text, UzmiLen + Zn + 1, 12 - UzmiLen - Zn)) / 1000
                    ' Keeps only the article code, here 12345, so the EAN query that follows looks
                    ' up that code and not the whole barcode.
                    txtEAN.Text = Mid(txtEAN.Text, UzmiLen + 1, Zn)   'ukloni flag
                    Exit For
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' On Enter, turns the typed code into an article ID and passes it to PostaviArtikl; an empty
    ''' field opens the article search instead.
    ''' </summary>
    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        Dim DataTable As DataTable
        If e.KeyCode = Keys.Enter Then

            ' Cleared first, so a failed lookup doesn't leave an earlier article's name on screen.
            lblNazivArtikla.Text = ""

            If txtEAN.Text <> "" Then

                Try

                    'kontrola vage
                    NađiArtikl_Vaga()

                    ' Runs after NađiArtikl_Vaga, which may have shortened txtEAN; single quotes
                    ' are doubled so the text stays one SQL string literal.
                    DataTable = SelectResult("Select * from EAN where EAN='" & Replace(txtEAN.Text, "'", "''") & "'", Nothing, True)
                    ' An unknown code stops here with a message, and nudIDArtikla keeps its
                    ' previous value.
                    If DataTable.Rows.Count = 0 Then
                        DataTable = Nothing
                        Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                        Exit Sub
                    End If

                    ' When one code has several rows, only the first row returned is used.
                    nudIDArtikla.Value = DataTable.Rows(0).Item("IDArtikla")

                    PostaviArtikl(nudIDArtikla.Value)


                Catch ex As Exception

                    ' Any failure in scale parsing, the EAN query or PostaviArtikl ends here as a
                    ' message.
                    Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)

                End Try

            Else
                ' The search dialog's editors get the same values as the matching arguments of the
                ' FindPLU call below.
                frmFindPLU.nud0.Value = 2
                frmFindPLU.nud1.Value = 5
                frmFindPLU.nud2.Value = 3
                frmFindPLU.nud3.Value = 999
                frmFindPLU.nud4.Value = 999
                frmFindPLU.nud5.Value = 999
                nudIDArtikla.Value = frmFindPLU.FindPLU(2, 5, 3, 0, 999, 999, 999, 0, False, 999, Nothing)
                ' A return of 0 leaves the line without an article, and PostaviArtikl is not
                ' called.
                If nudIDArtikla.Value = 0 Then Exit Sub

                PostaviArtikl(nudIDArtikla.Value)

            End If

        End If
    End Sub

    Private Sub txtEAN_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEAN.LostFocus

    End Sub

    Private Sub txtEAN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged

    End Sub

    Private Sub nudKolicina_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKolicina.GotFocus

        nudKolicina.Select(0, Len(nudKolicina.Text))

    End Sub

    Private Sub nudKolicina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudKolicina.KeyDown

        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))

    End Sub

    Private Sub nudKolicina_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKolicina.LostFocus

        ' A new quantity keeps nudCijenaJMJ fixed and recomputes everything else from it.
        Izracunaj()

    End Sub

    Private Sub nudCijena_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudCijena.GotFocus
        nudCijena.Select(0, Len(nudCijena.Text))
    End Sub

    Private Sub nudCijena_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudCijena.KeyDown

        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))

    End Sub

    Private Sub nudCijena_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudCijena.LostFocus

        ' Editing nudCijena works the other way and derives nudCijenaJMJ from it.
        Izracunaj1()

    End Sub

    Private Sub nudCijena_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudCijena.ValueChanged

    End Sub

    Private Sub nudUdioJMJ_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudUdioJMJ.GotFocus
        nudUdioJMJ.Select(0, Len(nudUdioJMJ.Text))
    End Sub

    Private Sub nudUdioJMJ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudUdioJMJ.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub nudUdioJMJ_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudUdioJMJ.LostFocus
        ' A new share keeps nudCijenaJMJ fixed, so nudCijena is rescaled.
        Izracunaj()
    End Sub

    ''' <summary>
    ''' Derives the line values from the entered nudCijena. Example: price 10, share 0.5 and
    ''' quantity 4 give unit price 20, unit quantity 2 and amount 40. A share of 0 is refused with a
    ''' message and focus on the share, so no division by zero is attempted.
    ''' </summary>
    Private Sub Izracunaj1()

        If nudUdioJMJ.Value = 0 Then
            Poruka(ml_string(4150, "UPIŠITE UDIO U JMJ"))
            nudUdioJMJ.Focus()
            Exit Sub
        End If
        nudCijenaJMJ.Value = nudCijena.Value / nudUdioJMJ.Value
        nudKolicinaJMJ.Value = nudKolicina.Value * nudUdioJMJ.Value
        nudIznos.Value = nudCijenaJMJ.Value * nudKolicinaJMJ.Value
        ' Tax comes from IznosPoreza using the rate and the unit-of-measure price, not nudIznos;
        ' Izracunaj does the same.
        nudPDV.Value = IznosPoreza(nudPDVP.Value, nudCijenaJMJ.Value)

    End Sub

    ''' <summary>
    ''' The reverse of Izracunaj1: nudCijenaJMJ is taken as given and nudCijena is derived from it.
    ''' Example: unit price 20, share 0.5 and quantity 4 give price 10, unit quantity 2 and amount
    ''' 40. A share of 0 gives price 0 with no message.
    ''' </summary>
    Private Sub Izracunaj()

        nudCijena.Value = nudCijenaJMJ.Value * nudUdioJMJ.Value
        nudKolicinaJMJ.Value = nudKolicina.Value * nudUdioJMJ.Value
        nudIznos.Value = nudCijenaJMJ.Value * nudKolicinaJMJ.Value
        nudPDV.Value = IznosPoreza(nudPDVP.Value, nudCijenaJMJ.Value)

    End Sub

    Private Sub dtpDatum_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatum.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub dtpDatum_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatum.LostFocus

        ' PrikaziOtpis disables btnZakljuci for concluded documents, locked periods and failed
        ' loads, and in those cases the date checks are skipped.
        If btnZakljuci.Enabled = False Then Exit Sub
        If Year(Me.dtpDatum.Value) <> nudGodina.Value Then
            XtraMessageBox.Show(ml_string(3331, "UPISANI DATUM NE ODGOVARA UPISANOJ GODINI!"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        'provjera zaključanog perioda
        LockPeriod = PostojiLock(Me.dtpDatum.Value, cboMT.SelectedValue)

        ' LockPeriod is kept on the form. A date in a locked period is reset to now and focus is
        ' returned, so leaving the field again repeats these checks.
        If LockPeriod = True Then
            XtraMessageBox.Show(ml_string(3574, "Datum je u zaključanom periodu"), ml_string(3575, "Provjera zaključanog perioda"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.dtpDatum.Value = Now
            Me.dtpDatum.Focus()
            Exit Sub
        End If

        'kontrola inventure
        mPostojiInventura = PostojiInventura(Me.dtpDatum.Value, cboMT.SelectedValue, "U")
        ' When PostojiInventura reports an inventory of kind U for this date and location, the
        ' date is reset and refocused in the same way.
        If mPostojiInventura = True Then
            XtraMessageBox.Show(ml_string(4167, "Datum zaključenja dokumenta ne može biti prije već zaključene inventure!"), ml_string(4168, "Provjera da li postoji zaključena inventura"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.dtpDatum.Value = Now
            Me.dtpDatum.Focus()
            Exit Sub
        End If

    End Sub

    Private Sub DateTimePicker1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

    End Sub

    Private Sub dtpDatum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatum.ValueChanged

    End Sub

    ''' <summary>
    ''' Returns the highest BrojOtpisa among 'U' write-offs for this location and year, or 0 when
    ''' there is none. A failing query is swallowed and also yields 0, the function's default value.
    ''' </summary>
    Private Function ZadnjiOtpis() As Long
        Try
            Dim DataTable As DataTable = SelectResult("Select Max(BrojOtpisa) as Br from OtpisG where VrstaSkladista='U' and MT=" & cboMT.SelectedValue & " And Godina = " & nudGodina.Value, Nothing, True)
            If IsDBNull(DataTable.Rows(0).Item("Br")) Then
                ZadnjiOtpis = 0
            Else
                ZadnjiOtpis = DataTable.Rows(0).Item("Br")
            End If
            DataTable = Nothing
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Copies the selected grid row into the line editors; an exception at any step, such as having
    ''' no selected row, leaves the remaining editors unchanged.
    ''' </summary>
    Private Sub PrikaziStavku()
        Try

            nudRB.Value = dgvOtpisUGO.SelectedRows(0).Cells("BrStavke").Value
            txtEAN.Text = dgvOtpisUGO.SelectedRows(0).Cells("Sifra").Value
            lblNazivArtikla.Text = dgvOtpisUGO.SelectedRows(0).Cells("NazivArtikla").Value
            nudKolicina.Value = dgvOtpisUGO.SelectedRows(0).Cells("Kolicina").Value
            nudKolicinaJMJ.Value = dgvOtpisUGO.SelectedRows(0).Cells("KolicinaJMJ").Value
            nudIDArtikla.Value = dgvOtpisUGO.SelectedRows(0).Cells("IDArtikla").Value
            nudCijena.Value = dgvOtpisUGO.SelectedRows(0).Cells("NC").Value
            nudCijenaJMJ.Value = dgvOtpisUGO.SelectedRows(0).Cells("NCJMJ").Value
            nudUdioJMJ.Value = dgvOtpisUGO.SelectedRows(0).Cells("UdioJMJ").Value
            nudPDVID.Value = dgvOtpisUGO.SelectedRows(0).Cells("PDVID").Value
            nudPDVP.Value = dgvOtpisUGO.SelectedRows(0).Cells("PDVStopa").Value
            nudPDV.Value = dgvOtpisUGO.SelectedRows(0).Cells("PDVIznos").Value
            nudIznos.Value = dgvOtpisUGO.SelectedRows(0).Cells("Iznos").Value

            ' Izracunaj then recomputes nudCijena, nudKolicinaJMJ, nudIznos and nudPDV from NCJMJ,
            ' UdioJMJ and Kolicina, replacing the NC, KolicinaJMJ, Iznos and PDVIznos values just
            ' loaded.
            Izracunaj()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Loads the header for location, year and number from OtpisG and sets the editors and button
    ''' states. With no such header, the form is prepared for a new document with ID 0.
    ''' </summary>
    Sub PrikaziOtpis()
        Try
            Dim DataTable As New DataTable
            DataTable = SelectResult("Select * from OtpisG where VrstaSkladista='U' and MT=" & cboMT.SelectedValue & " and Godina=" & nudGodina.Value & " and BrojOtpisa=" & nudBroj.Value, Nothing, True)

            If DataTable.Rows.Count > 0 Then
                dtpDatum.Value = DataTable.Rows(0).Item("Datum")
                nudGodina.Value = DataTable.Rows(0).Item("Godina")
                nudIDOtp.Value = DataTable.Rows(0).Item("ID")
                txtNapomena.Text = DataTable.Rows(0).Item("Napomena").ToString()
                ' A NULL donacija counts as unchecked; AndAlso stops the conversion from running
                ' on DBNull.
                chkDonacija.Checked = Not IsDBNull(DataTable.Rows(0).Item("donacija")) AndAlso DataTable.Rows(0).Item("donacija")


                'Provjera zaključanog perioda
                LockPeriod = PostojiLock(DataTable.Rows(0).Item("Datum"), cboMT.SelectedValue)

                ' A concluded document can't be edited. Brisi turns into STORNO, and a document
                ' that is already cancelled loses that button too.
                If DataTable.Rows(0).Item("Zakljuceno") = True Then
                    btnUpdateGlave.Enabled = False
                    btnSpremi.Enabled = False
                    btnUcitaj.Enabled = False
                    btnZakljuci.Enabled = False
                    btnBrisi.Text = ml_string(3335, "STORNO")
                    If DataTable.Rows(0).Item("Storno") = True Then
                        btnBrisi.Enabled = False
                        btnProdArtikli.Enabled = False
                        lblStatusDok.Text = ml_string(3336, "DOKUMENT STORNIRAN !")
                    Else
                        lblStatusDok.Text = ml_string(3337, "DOKUMENT ZAKLJUČEN !")
                        btnBrisi.Enabled = True
                        btnProdArtikli.Enabled = False
                    End If
                Else
                    btnUpdateGlave.Enabled = True
                    btnSpremi.Enabled = True
                    btnUcitaj.Enabled = True
                    lblStatusDok.Text = ml_string(92, "DOKUMENT NIJE ZAKLJUČEN !")
                    btnZakljuci.Enabled = True
                    btnBrisi.Text = ml_string(296, "Briši")
                    btnBrisi.Enabled = True
                    btnProdArtikli.Enabled = True
                End If

                ' A locked period overrides the state above: update, save, conclude and delete are
                ' disabled and the status text is extended. btnUcitaj and btnProdArtikli keep the
                ' state set above.
                If LockPeriod = True Then
                    btnUpdateGlave.Enabled = False
                    btnSpremi.Enabled = False
                    lblStatusDok.Text += ml_string(3338, " PERIOD JE ZAKLJUČAN !")
                    btnZakljuci.Enabled = False
                    btnBrisi.Text = ml_string(296, "Briši")
                    btnBrisi.Enabled = False
                End If

                lblStatusDok.Visible = True
            Else


                ' With no header, the fields are reset for a new document and every action button
                ' is enabled.
                lblStatusDok.Visible = False
                txtNapomena.Text = ""
                nudIDOtp.Value = 0
                btnSpremi.Enabled = True
                btnUcitaj.Enabled = True
                lblStatusDok.Text = ""
                btnZakljuci.Enabled = True
                btnBrisi.Text = ml_string(296, "Briši")
                btnBrisi.Enabled = True
                dtpDatum.Value = Now
                btnUpdateGlave.Enabled = True
                btnProdArtikli.Enabled = True
                chkDonacija.Checked = False

            End If

            'provjera postoji li ambalaža
            DataTable = SelectResult("select count(id) uk from ambalaza_inventar where vrsta_dokumenta=3 and id_dokumenta=" & nudIDOtp.Value, Nothing, True)

            ' Packaging rows are counted for vrsta_dokumenta 3 and this header's ID, which is 0
            ' for a new document. Any row turns btn_ambalaza red; otherwise it takes the colour of
            ' btnIspis.
            If DataTable.Rows(0).Item("uk") = 0 Then
                btn_ambalaza.BackColor = btnIspis.BackColor
            Else
                btn_ambalaza.BackColor = Color.Red

            End If

            DataTable = Nothing


        Catch ex As Exception
            ' While the form is built there is no location yet and the query fails as a matter
            ' of course; the buttons keep their start state until the form is shown.
            If mFormLoaded Then
                btnUpdateGlave.Enabled = False
                btnSpremi.Enabled = False
                btnUcitaj.Enabled = False
                btnZakljuci.Enabled = False
                btnBrisi.Enabled = False
                btnProdArtikli.Enabled = False
                ' Once the form is loaded, a failure disables every action button until a later
                ' successful load enables them again.
                Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
            End If
        End Try
    End Sub


    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click

        ' Prints by header ID; for a number with no saved header, nudIDOtp is 0.
        IspisDokumenta(nudIDOtp.Value, 5, False, False)

    End Sub

End Class
