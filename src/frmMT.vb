' Edits rows of the MT table. Typing an ID and leaving that box loads the matching row into
' editors spread over several tabs, and Enter in each editor moves focus on like Tab.
' EnableKontrole and DisableKontrole switch the fields between editing and read-only.
' PostaviNakonSpremanja clears the form back to a no-record state. Every activation re-queries the
' grid and the three lookup combos, and every close makes frmMTBrivovikPPOper reload through
' NapuniMT. The setting mDrzava = 2 governs the four cadastral fields: Load uses it to show or
' hide them, and EnableKontrole uses it to decide whether they become editable.
Imports DevExpress.XtraEditors

Partial Public Class frmMT
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Selecting from position 0 for the full text length highlights the whole ID, so a new number
    ''' typed in replaces the old one instead of being added to it.
    ''' </summary>
    Private Sub nudID_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudID.GotFocus
        With nudID
            .Select(0, Len(.Text))
        End With
    End Sub

    ''' <summary>
    ''' Chr(Keys.Tab) is the tab character, so Enter acts like Tab and focus moves to the next
    ''' control. The same pattern repeats for the other editors below.
    ''' </summary>
    Private Sub nudID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudID.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub

    ''' <summary>
    ''' The record loads on LostFocus, so it runs each time focus leaves the ID box, including when
    ''' Enter is turned into Tab. The editors are filled in order, and any failure partway leaves
    ''' the earlier ones already set before the Catch resets the form. This handler does not set the
    ''' cjenik-tab editors, chkOstaliTipovi, txtPodrucniUred, txtIspostava, txtSifraOpcinaGrad or
    ''' chkUgovorPUPP, so those keep whatever they showed before.
    ''' </summary>
    Private Sub nudID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudID.LostFocus
        Dim dt As New DataTable
        Dim sqlstring As String

        Try

            ' The numeric Value is concatenated straight into the query. For example, ID 12 gives
            ' "SELECT * from MT where MT = 12".
            sqlstring = "SELECT * from MT where MT = " & nudID.Value
            dt = SelectResult(sqlstring, Nothing, True)

            ' When no row matches, the handler leaves without touching any editor. The previous
            ' contents stay on screen, and the Catch-path reset does not run.
            If dt.Rows.Count = 0 Then

                dt = Nothing

                Exit Sub

            End If

            ' The ID is written back from the row itself, so the box shows the value stored in the
            ' database.
            nudID.Value = dt.Rows(0).Item("MT")
            ' Assigning a DBNull column to Text or Value throws. The load then stops at that field
            ' and the Catch shows the error, locks the fields and resets the form.
            txtNaziv.Text = dt.Rows(0).Item("NazivMT")
            nudIDMTVanjski.Value = dt.Rows(0).Item("IDMTVanjski")
            txtAdresa.Text = dt.Rows(0).Item("Adresa")
            nudPTT.Value = dt.Rows(0).Item("PTT")
            txtGrad.Text = dt.Rows(0).Item("Grad")
            txtDrzava.Text = dt.Rows(0).Item("Drzava")
            txtTel1.Text = dt.Rows(0).Item("Tel1")
            txtTel2.Text = dt.Rows(0).Item("Tel2")
            txtFax.Text = dt.Rows(0).Item("Fax")
            ' Vrsta is stored 1-based, but SelectedIndex is 0-based. A Vrsta of 3 selects the
            ' third item (index 2), and a Vrsta of 0 gives -1, which clears the selection. A value
            ' beyond the item count throws, and the Catch handles it.
            cboVrsta.SelectedIndex = dt.Rows(0).Item("Vrsta") - 1
            ' The Centrala column value must convert to Boolean. If it does not, the assignment
            ' throws and control goes to the Catch.
            chkCentralnoMT.Checked = dt.Rows(0).Item("Centrala")

            ' A True value checks the active option, and a False value the inactive one.
            If dt.Rows.Item(0).Item("Aktivan") = True Then
                rbAktivan.Checked = True
            Else
                rbNeaktivan.Checked = True
            End If

            ' These three fields load after the Aktivan radio buttons. An error on an earlier
            ' field therefore leaves them and everything after them unfilled.
            txtKucniBroj.Text = dt.Rows(0).Item("KucniBroj")
            txtDodatakKucnomBroju.Text = dt.Rows(0).Item("DodatakKucniBroj")
            txtOpcina.Text = dt.Rows(0).Item("Opcina")

            ' Each weekday prefix has an Od and a Do picker, filled from the column of the same
            ' name. Nothing here checks that Do comes after Od.
            dtpPonOd.Value = dt.Rows(0).Item("PonOd")
            dtpUtoOd.Value = dt.Rows(0).Item("UtoOd")
            dtpSriOd.Value = dt.Rows(0).Item("SriOd")
            dtpCetOd.Value = dt.Rows(0).Item("CetOd")
            dtpPetOd.Value = dt.Rows(0).Item("PetOd")
            dtpSubOd.Value = dt.Rows(0).Item("SubOd")
            dtpNedOd.Value = dt.Rows(0).Item("NedOd")
            dtpPonDo.Value = dt.Rows(0).Item("PonDo")
            dtpUtoDo.Value = dt.Rows(0).Item("UtoDo")
            dtpSriDo.Value = dt.Rows(0).Item("SriDo")
            dtpCetDo.Value = dt.Rows(0).Item("CetDo")
            dtpPetDo.Value = dt.Rows(0).Item("PetDo")
            dtpSubDo.Value = dt.Rows(0).Item("SubDo")
            dtpNedDo.Value = dt.Rows(0).Item("NedDo")

            txtPorukaRacun.Text = dt.Rows(0).Item("PorukaRacun")
            txtFooter1.Text = dt.Rows(0).Item("Footer1")
            txtFooter2.Text = dt.Rows(0).Item("Footer2")
            txtFooter3.Text = dt.Rows(0).Item("Footer3")

            ' These connection values load into plain text boxes exactly as stored in the row.
            txtServer.Text = dt.Rows(0).Item("Server")
            txtBaza.Text = dt.Rows(0).Item("Baza")
            txtKorisnickoIme.Text = dt.Rows(0).Item("KorisnickoIme")
            txtLozinka.Text = dt.Rows(0).Item("Lozinka")

            ' The stored Port must fall within nudPort's range, or setting Value throws.
            nudPort.Value = dt.Rows(0).Item("Port")

            txtFiskalnaOznaka.Text = dt.Rows(0).Item("MTFiskalnaOznaka")

            ' The four cadastral fields are filled whatever mDrzava is. When mDrzava is not 2 they
            ' are hidden but still hold the loaded values.
            txtkatOpcina.Text = dt.Rows(0).Item("BrojKatOpcine")
            txtCestica.Text = dt.Rows(0).Item("BrojCestice")
            txtPodCestica.Text = dt.Rows(0).Item("BrojPodCestice")
            txtPokretna.Text = dt.Rows(0).Item("TipPokretne")

            ' This call comes last, so NapuniVanjskiInterface runs only after every assignment
            ' above has succeeded. It receives the ID just written back.
            NapuniVanjskiInterface(nudID.Value)

        Catch ex As Exception

            ' On any exception, the message is shown first. Then every field is locked, and
            ' PostaviNakonSpremanja zeroes the ID, clears the text fields and calls
            ' NapuniVanjskiInterface(0).
            Poruka(MLString.ml_string(4599, "GREŠKA PRI PRIKAZU MJESTA TROŠKA !"))
            DisableKontrole()
            PostaviNakonSpremanja()

        End Try

        ' Both locals are released on every path that reaches here, whether the load succeeded or
        ' went through the Catch.
        dt = Nothing
        sqlstring = Nothing

    End Sub

    ''' <summary>
    ''' Called from Activated, so the grid and the three combos are rebound each time the form
    ''' becomes active, and any selection in them is reset.
    ''' </summary>
    Private Sub Napunimt()

        dgvMT.DataSource = SelectResult("Select * from MT order by MT", Nothing, True)
        ' Clearing CurrentCell after rebinding leaves no grid row looking selected.
        dgvMT.CurrentCell = Nothing

        'PARTNER
        cboPartner.DataSource = SelectResult("Select id, NazivTvrtke from Adresar where aktivan=1", Nothing, True)
        cboPartner.DisplayMember = "NazivTvrtke"
        cboPartner.ValueMember = "id"

        'Vanjski interface templ.
        cboVI.DataSource = SelectResult("select * from VanjskiInterface_Templ", Nothing, True)
        cboVI.DisplayMember = "Naziv_vi_templ"
        cboVI.ValueMember = "id_vi_templ"

        'Operateri
        cboOperateri.DataSource = SelectResult("select ID, ImeOper + ' ' + PrezimeOper as Ime from operateri where Aktivno=1 order by Ime", Nothing, True)
        cboOperateri.DisplayMember = "Ime"
        cboOperateri.ValueMember = "ID"

    End Sub

    ''' <summary>
    ''' Sets the form back to the no-record state. Only the New and Cancel buttons stay enabled, and
    ''' focus ends on New. The date pickers, cboVrsta, the Aktivan radio buttons, nudPort and the
    ''' txtFooterCjenik boxes are not reset here.
    ''' </summary>
    Private Sub PostaviNakonSpremanja()

        btnSpremi.Enabled = False
        btnNoviUnos.Enabled = True
        btnBrisi.Enabled = False
        btnOdustani.Enabled = True

        ' Setting Value in code does not raise LostFocus, so ID 0 is not queried at this point.
        nudID.Value = 0
        txtNaziv.Clear()
        nudIDMTVanjski.Value = 0
        txtAdresa.Clear()
        nudPTT.Value = 0
        txtGrad.Clear()
        txtDrzava.Clear()
        txtTel1.Clear()
        txtTel2.Clear()
        txtFax.Clear()
        chkCentralnoMT.Checked = False
        txtPorukaRacun.Clear()
        txtServer.Clear()
        txtBaza.Clear()
        txtKorisnickoIme.Clear()
        txtLozinka.Clear()
        txtFooter1.Clear()
        txtFooter2.Clear()
        txtFooter3.Clear()
        txtKucniBroj.Clear()
        txtDodatakKucnomBroju.Clear()
        txtOpcina.Clear()

        chkOstaliTipovi.Checked = False
        txtOpisRadnoVrijeme.Clear()

        txtNazivMTCjenik.Clear()
        txtPodaciORegi.Clear()

        chkCjenikLokalno.Checked = False

        txtPodrucniUred.Clear()
        txtIspostava.Clear()
        txtSifraOpcinaGrad.Clear()
        chkUgovorPUPP.Checked = False

        txtFiskalnaOznaka.Clear()

        txtkatOpcina.Clear()
        txtCestica.Clear()
        txtPodCestica.Clear()
        txtPokretna.Clear()

        ' Runs after nudID has been zeroed, so NapuniVanjskiInterface always receives 0 from here.
        NapuniVanjskiInterface(nudID.Value)

        btnNoviUnos.Select()

    End Sub

    ''' <summary>
    ''' Makes the record editors on every tab editable. It does not change the buttons, cboVrsta,
    ''' the Aktivan radio buttons, chkOstaliTipovi, txtPodrucniUred or txtIspostava.
    ''' </summary>
    Public Sub EnableKontrole()
        '*****Tab GENERALNO*****
        nudID.Enabled = True
        txtNaziv.Enabled = True
        nudIDMTVanjski.Enabled = True
        txtAdresa.Enabled = True
        nudPTT.Enabled = True
        txtGrad.Enabled = True
        txtDrzava.Enabled = True
        txtTel1.Enabled = True
        txtTel2.Enabled = True
        txtFax.Enabled = True
        chkCentralnoMT.Enabled = True
        txtPorukaRacun.Enabled = True
        txtServer.Enabled = True
        txtBaza.Enabled = True
        txtKorisnickoIme.Enabled = True
        txtLozinka.Enabled = True

        nudPort.Enabled = True

        txtFooter1.Enabled = True
        txtFooter2.Enabled = True
        txtFooter3.Enabled = True

        '*****TAB RADNO VRIJEME*****
        txtKucniBroj.Enabled = True
        txtDodatakKucnomBroju.Enabled = True

        txtOpcina.Enabled = True

        dtpPonOd.Enabled = True
        dtpUtoOd.Enabled = True
        dtpSriOd.Enabled = True
        dtpCetOd.Enabled = True
        dtpPetOd.Enabled = True
        dtpSubOd.Enabled = True
        dtpNedOd.Enabled = True

        dtpPonDo.Enabled = True
        dtpUtoDo.Enabled = True
        dtpSriDo.Enabled = True
        dtpCetDo.Enabled = True
        dtpPetDo.Enabled = True
        dtpSubDo.Enabled = True
        dtpNedDo.Enabled = True
        '*****RADNO VRIJEME*****

        '*****TAB cjenik*****
        txtOpisRadnoVrijeme.Enabled = True

        txtNazivMTCjenik.Enabled = True
        txtPodaciORegi.Enabled = True

        txtFooterCjenik1.Enabled = True
        txtFooterCjenik2.Enabled = True
        txtFooterCjenik3.Enabled = True
        txtFooterCjenik4.Enabled = True
        txtFooterCjenik5.Enabled = True
        txtFooterCjenik6.Enabled = True

        chkCjenikLokalno.Enabled = True
        '*****TAB cjenik*****

        txtSifraOpcinaGrad.Enabled = True
        chkUgovorPUPP.Enabled = True
        txtFiskalnaOznaka.Enabled = True

        ' This is the same mDrzava = 2 test that frmMT_Load uses for visibility. Cadastral fields
        ' that are hidden therefore also stay disabled.
        If mDrzava = 2 Then
            txtkatOpcina.Enabled = True
            txtCestica.Enabled = True
            txtPodCestica.Enabled = True
            txtPokretna.Enabled = True
        Else
            txtkatOpcina.Enabled = False
            txtCestica.Enabled = False
            txtPodCestica.Enabled = False
            txtPokretna.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Locks the same editors that EnableKontrole unlocks. The four cadastral fields are disabled
    ''' unconditionally, so no mDrzava test is needed here.
    ''' </summary>
    Public Sub DisableKontrole()
        '*****Tab GENERALNO*****
        nudID.Enabled = False
        txtNaziv.Enabled = False
        nudIDMTVanjski.Enabled = False
        txtAdresa.Enabled = False
        nudPTT.Enabled = False
        txtGrad.Enabled = False
        txtDrzava.Enabled = False
        txtTel1.Enabled = False
        txtTel2.Enabled = False
        txtFax.Enabled = False
        chkCentralnoMT.Enabled = False
        txtPorukaRacun.Enabled = False
        txtServer.Enabled = False
        txtBaza.Enabled = False
        txtKorisnickoIme.Enabled = False
        txtLozinka.Enabled = False
        nudPort.Enabled = False
        txtFooter1.Enabled = False
        txtFooter2.Enabled = False
        txtFooter3.Enabled = False
        '*****TAB GENERALNO*****

        '*****TAB RADNO VRIJEME*****
        txtKucniBroj.Enabled = False
        txtDodatakKucnomBroju.Enabled = False

        txtOpcina.Enabled = False

        dtpPonOd.Enabled = False
        dtpUtoOd.Enabled = False
        dtpSriOd.Enabled = False
        dtpCetOd.Enabled = False
        dtpPetOd.Enabled = False
        dtpSubOd.Enabled = False
        dtpNedOd.Enabled = False

        dtpPonDo.Enabled = False
        dtpUtoDo.Enabled = False
        dtpSriDo.Enabled = False
        dtpCetDo.Enabled = False
        dtpPetDo.Enabled = False
        dtpSubDo.Enabled = False
        dtpNedDo.Enabled = False
        '*****TAB RADNO VRIJEME*****

        '*****TAB cjenik*****
        txtOpisRadnoVrijeme.Enabled = False

        txtNazivMTCjenik.Enabled = False
        txtPodaciORegi.Enabled = False

        txtFooterCjenik1.Enabled = False
        txtFooterCjenik2.Enabled = False
        txtFooterCjenik3.Enabled = False
        txtFooterCjenik4.Enabled = False
        txtFooterCjenik5.Enabled = False
        txtFooterCjenik6.Enabled = False

        chkCjenikLokalno.Enabled = False
        '*****TAB cjenik*****

        txtSifraOpcinaGrad.Enabled = False
        chkUgovorPUPP.Enabled = False
        txtFiskalnaOznaka.Enabled = False
        txtkatOpcina.Enabled = False
        txtCestica.Enabled = False
        txtPodCestica.Enabled = False
        txtPokretna.Enabled = False

    End Sub

#Region "SELECT TEXT"

    ''' <summary>
    ''' Selects the whole name on entry, following the same pattern as nudID.
    ''' </summary>
    Private Sub txtNaziv_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNaziv.GotFocus
        With txtNaziv
            .Select(0, Len(.Text))
        End With
    End Sub

    Private Sub txtNaziv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNaziv.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub

    Private Sub txtNaziv_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNaziv.LostFocus

    End Sub

    Private Sub txtNaziv_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNaziv.TextChanged

    End Sub

    Private Sub nudIDMTVanjski_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudIDMTVanjski.GotFocus
        With nudIDMTVanjski
            .Select(0, Len(.Text))
        End With
    End Sub

    Private Sub nudIDMTVanjski_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudIDMTVanjski.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub

    Private Sub nudIDMTVanjski_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudIDMTVanjski.LostFocus

    End Sub

    Private Sub nudIDMTVanjski_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudIDMTVanjski.ValueChanged

    End Sub

    Private Sub txtAdresa_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAdresa.GotFocus
        With txtAdresa
            .Select(0, Len(.Text))
        End With
    End Sub

    Private Sub txtAdresa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAdresa.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub

    ''' <summary>
    ''' Runs whenever focus leaves the address box with nothing in it, including when the user moves
    ''' to a button. Answering No returns focus to the address. Answering Yes goes on to
    ''' txtKucniBroj.
    ''' </summary>
    Private Sub txtAdresa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAdresa.LostFocus

        If Len(txtAdresa.Text) = 0 Then

            ' Each text is looked up by number through MLString.ml_string, with the Croatian
            ' string given as the second argument. The prompt joins two of these strings with a
            ' blank line between them.
            If XtraMessageBox.Show(MLString.ml_string(4600, "NEDOSTAJE ADRESA MJESTA TROŠKA !") & vbNewLine & vbNewLine & MLString.ml_string(4601, "ŽELITE LI NASTAVITI ?"), MLString.ml_string(4602, "ADRESA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                txtAdresa.Clear()
                txtAdresa.Focus()
                Exit Sub
            End If

            ' SelectAll only highlights the text in txtKucniBroj. It does not move focus there.
            txtKucniBroj.SelectAll()

        End If

    End Sub

    Private Sub txtAdresa_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAdresa.TextChanged

    End Sub

    ''' <summary>
    ''' Highlights the postal code on entry, so that typing replaces it.
    ''' </summary>
    Private Sub nudPTT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPTT.GotFocus
        With nudPTT
            .Select(0, Len(.Text))
        End With
    End Sub

    Private Sub nudPTT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudPTT.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub

    Private Sub nudPTT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPTT.LostFocus

    End Sub

    Private Sub nudPTT_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPTT.ValueChanged

    End Sub

    Private Sub txtGrad_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGrad.GotFocus
        With txtGrad
            .Select(0, Len(.Text))
        End With
    End Sub

    Private Sub txtGrad_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGrad.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub

    Private Sub txtGrad_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGrad.LostFocus

    End Sub

    Private Sub txtGrad_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGrad.TextChanged

    End Sub

    Private Sub txtDrzava_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDrzava.GotFocus
        With txtDrzava
            .Select(0, Len(.Text))
        End With
    End Sub

    Private Sub txtDrzava_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDrzava.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub

    Private Sub txtDrzava_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDrzava.LostFocus

    End Sub

    Private Sub txtDrzava_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDrzava.TextChanged

    End Sub

    Private Sub txtTel1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTel1.GotFocus
        With txtTel1
            .Select(0, Len(.Text))
        End With
    End Sub

    Private Sub txtTel1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTel1.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub

    Private Sub txtTel1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTel1.LostFocus

    End Sub

    Private Sub txtTel1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTel1.TextChanged

    End Sub

    Private Sub txtTel2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTel2.GotFocus
        With txtTel2
            .Select(0, Len(.Text))
        End With
    End Sub

    Private Sub txtTel2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTel2.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub

    Private Sub txtTel2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTel2.LostFocus

    End Sub

    Private Sub txtTel2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTel2.TextChanged

    End Sub

    Private Sub txtFax_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFax.GotFocus
        With txtFax
            .Select(0, Len(.Text))
        End With
    End Sub

    Private Sub txtFax_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFax.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub

    Private Sub txtFax_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFax.LostFocus

    End Sub

    Private Sub txtFax_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFax.TextChanged

    End Sub

#End Region 'SELECT TEXT

    ''' <summary>
    ''' Closing raises FormClosing, which refreshes the site list in frmMTBrivovikPPOper.
    ''' </summary>
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click

        ' Me.Close raises FormClosing, so the same reload happens whichever way the form is
        ' closed.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Activated fires on every activation, for example when a modal message box closes. Each time
    ''' it runs Napunimt again, which re-queries the data and resets the grid and combo selections.
    ''' </summary>
    Private Sub frmMT_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Napunimt()
    End Sub

    ''' <summary>
    ''' Runs unconditionally on every close. The handler ignores the close reason and never cancels.
    ''' </summary>
    Private Sub frmMT_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        frmMTBrivovikPPOper.NapuniMT()
    End Sub

    ''' <summary>
    ''' An enabled txtNaziv is the test for edit mode. In edit mode, Escape locks the fields, calls
    ''' Postavi and focuses New. Otherwise Escape closes the form.
    ''' </summary>
    Private Sub frmMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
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
    ''' Load runs once, whereas Activated runs repeatedly. The mDrzava visibility choice is made
    ''' here, so it holds for the life of the form.
    ''' </summary>
    Private Sub frmMT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PrazniPopust()
        ' SelectedIndex 1 picks the second item, so cboPorez must already hold at least two items
        ' by this point, or the assignment throws.
        cboPorez.SelectedIndex = 1
        ' With mDrzava = 2 the four cadastral labels and boxes are shown. With any other value all
        ' eight are hidden.
        If mDrzava = 2 Then
            lblKatOpcina.Visible = True
            lblCestica.Visible = True
            lblPodCestica.Visible = True
            lblPokretna.Visible = True
            txtkatOpcina.Visible = True
            txtCestica.Visible = True
            txtPodCestica.Visible = True
            txtPokretna.Visible = True
        Else
            lblKatOpcina.Visible = False
            lblCestica.Visible = False
            lblPodCestica.Visible = False
            lblPokretna.Visible = False
            txtkatOpcina.Visible = False
            txtCestica.Visible = False
            txtPodCestica.Visible = False
            txtPokretna.Visible = False
        End If

    End Sub

End Class
