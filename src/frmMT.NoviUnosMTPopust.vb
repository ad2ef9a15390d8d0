' Handles input behaviour for the form's controls and two editors tied to the MT record whose key
' is in nudID: amount-range discounts stored in MTPopusti and external-interface settings stored
' in MT_VanjskiInterface. Many text boxes, pickers and buttons turn Enter into Tab so data entry
' walks the tab order, and several text boxes select all their text on focus so typing replaces
' it. For discounts, a grid click copies the selected row into the nudIDPopust, nudMin, nudMax,
' nudPopust and chkAktivno editor. Saving inserts when nudIDPopust is 0 and updates otherwise, and
' both saving and deleting then clear the editor with PrazniPopust and reload the grid with
' UcitajMTPopust. The interface part fills grd_interface and three combo lists for one MT, copies
' a clicked row into the connection fields, and PraznaVi resets those same fields; queries are
' built by putting current control values into SQL text.
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports ADODB

Partial Public Class frmMT
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Kontrole"

    ''' <summary>
    ''' A new entry starts only when OvaBaza.IsGlavna is True; otherwise message 3287 is shown and
    ''' neither PostaviNoviUnos nor EnableKontrole runs. When both run, PostaviNoviUnos comes first
    ''' and EnableKontrole second.
    ''' </summary>
    Private Sub btnNoviUnos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoviUnos.Click
        If OvaBaza.IsGlavna = False Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            ' DoEvents processes pending window messages after the message call and before the
            ' handler leaves.
            Application.DoEvents()
            Exit Sub
        End If
        PostaviNoviUnos()
        EnableKontrole()
    End Sub
    Private Sub cboVrsta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboVrsta.Click
    End Sub
    Private Sub cboVrsta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboVrsta.GotFocus
        ' Selecting from position 0 for the full text length highlights the whole value, so the
        ' first key typed after focus replaces it instead of adding to it.
        cboVrsta.Select(0, Len(cboVrsta.Text))
    End Sub
    Private Sub cboVrsta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboVrsta.KeyDown
        ' Enter sends a Tab keystroke, which moves focus to the next control in tab order; the
        ' KeyDown handlers below repeat this so Enter advances through the form the way Tab does.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub cboVrsta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboVrsta.LostFocus
    End Sub

    Private Sub txtPorukaRacun_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPorukaRacun.GotFocus
    End Sub
    Private Sub txtPorukaRacun_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPorukaRacun.LostFocus
    End Sub
    Private Sub txtPorukaRacun_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPorukaRacun.TextChanged
    End Sub

    Private Sub cboVrsta_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboVrsta.SelectedIndexChanged
    End Sub
    Private Sub txtServer_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtServer.GotFocus
    End Sub
    Private Sub txtServer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtServer.KeyDown
        ' Enter moves on from the server field to the next interface field.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub txtServer_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtServer.LostFocus
    End Sub
    Private Sub txtServer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtServer.TextChanged
    End Sub

    Private Sub txtBaza_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBaza.GotFocus
    End Sub
    Private Sub txtBaza_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBaza.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub txtBaza_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBaza.LostFocus
    End Sub
    Private Sub txtBaza_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBaza.TextChanged
    End Sub

    Private Sub txtKorisnickoIme_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKorisnickoIme.GotFocus
    End Sub
    Private Sub txtKorisnickoIme_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKorisnickoIme.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub txtKorisnickoIme_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKorisnickoIme.LostFocus
    End Sub
    Private Sub txtKorisnickoIme_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKorisnickoIme.TextChanged
    End Sub

    Private Sub txtLozinka_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLozinka.GotFocus
    End Sub
    Private Sub txtLozinka_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLozinka.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub txtLozinka_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLozinka.LostFocus
    End Sub
    Private Sub txtLozinka_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLozinka.TextChanged
    End Sub

    Private Sub nudPort_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPort.GotFocus
    End Sub
    Private Sub nudPort_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudPort.KeyDown
        ' The numeric port box forwards Enter as Tab too, like the text fields around it.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub nudPort_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPort.LostFocus
    End Sub
    Private Sub nudPort_MarginChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPort.MarginChanged
    End Sub
    Private Sub nudPort_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudPort.ValueChanged
    End Sub

    Private Sub chkCentralnoMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkCentralnoMT.KeyDown
        ' Enter on this checkbox moves focus on through the same Tab forwarding.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub


    Private Sub chkMSUlazZaliha_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub chkMSUlazZaliha_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub


    Private Sub rbAktivan_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbAktivan.CheckedChanged
    End Sub
    ''' <summary>
    ''' On a radio button Enter only moves focus to the next control; the checked state is left as
    ''' it is.
    ''' </summary>
    Private Sub rbAktivan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbAktivan.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub rbNeaktivan_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbNeaktivan.CheckedChanged
    End Sub
    Private Sub rbNeaktivan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbNeaktivan.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub rbKreiranjeDokDA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbKreiranjeDokDA.CheckedChanged
    End Sub
    ''' <summary>
    ''' Both document-creation radio buttons forward Enter as Tab, like the active/inactive pair
    ''' above.
    ''' </summary>
    Private Sub rbKreiranjeDokDA_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbKreiranjeDokDA.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub rbKreiranjeDokNe_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbKreiranjeDokNe.CheckedChanged
    End Sub
    Private Sub rbKreiranjeDokNe_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbKreiranjeDokNe.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub txtFooter1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFooter1.GotFocus
        ' Each footer line selects its whole text on focus, so a line can be retyped without
        ' clearing it first.
        txtFooter1.Select(0, Len(txtFooter1.Text))
    End Sub
    Private Sub txtFooter1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFooter1.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub txtFooter1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFooter1.LostFocus
    End Sub
    Private Sub txtFooter1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFooter1.TextChanged
    End Sub

    Private Sub txtFooter2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFooter2.GotFocus
        txtFooter2.Select(0, Len(txtFooter2.Text))
    End Sub
    Private Sub txtFooter2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFooter2.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub txtFooter2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFooter2.LostFocus
    End Sub
    Private Sub txtFooter2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFooter2.TextChanged
    End Sub

    Private Sub txtFooter3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFooter3.GotFocus
        txtFooter3.Select(0, Len(txtFooter3.Text))
    End Sub
    Private Sub txtFooter3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFooter3.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub txtFooter3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFooter3.LostFocus
    End Sub
    Private Sub txtFooter3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFooter3.TextChanged
    End Sub
    '---------------------------------------
    'TAB BROJ 2 
    Private Sub TabPage3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage3.Click

    End Sub
    Private Sub txtKucniBroj_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKucniBroj.GotFocus
        ' The address fields on the second tab follow the same select-all-on-focus and
        ' Enter-to-Tab pattern as the first tab.
        txtKucniBroj.Select(0, Len(txtKucniBroj.Text))
    End Sub
    Private Sub txtKucniBroj_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKucniBroj.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub txtKucniBroj_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKucniBroj.LostFocus
    End Sub
    Private Sub txtKucniBroj_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKucniBroj.TextChanged
    End Sub

    Private Sub txtDodatakKucnomBroju_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDodatakKucnomBroju.GotFocus
        txtDodatakKucnomBroju.Select(0, Len(txtDodatakKucnomBroju.Text))
    End Sub
    Private Sub txtDodatakKucnomBroju_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDodatakKucnomBroju.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub txtDodatakKucnomBroju_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDodatakKucnomBroju.LostFocus
    End Sub
    Private Sub txtDodatakKucnomBroju_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDodatakKucnomBroju.TextChanged
    End Sub

    Private Sub txtOpcina_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOpcina.GotFocus
        txtOpcina.Select(0, Len(txtOpcina.Text))
    End Sub
    Private Sub txtOpcina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOpcina.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub txtOpcina_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOpcina.LostFocus
    End Sub
    Private Sub txtOpcina_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpcina.TextChanged
    End Sub

    ''' <summary>
    ''' The seven Od pickers, Pon through Ned, each forward Enter as Tab so the start times can be
    ''' filled day after day with Enter.
    ''' </summary>
    Private Sub dtpPonOd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpPonOd.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub dtpPonOd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpPonOd.ValueChanged
    End Sub
    Private Sub dtpUtoOd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpUtoOd.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub dtpUtoOd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpUtoOd.ValueChanged
    End Sub
    Private Sub dtpSriOd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpSriOd.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub dtpSriOd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpSriOd.ValueChanged
    End Sub
    Private Sub dtpCetOd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpCetOd.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub dtpCetOd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpCetOd.ValueChanged
    End Sub
    Private Sub dtpPetOd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpPetOd.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub dtpPetOd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpPetOd.ValueChanged
    End Sub
    Private Sub dtpSubOd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpSubOd.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub dtpSubOd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpSubOd.ValueChanged
    End Sub
    Private Sub dtpNedOd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpNedOd.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub dtpNedOd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpNedOd.ValueChanged
    End Sub

    ''' <summary>
    ''' The seven Do pickers forward Enter the same way, so the end times are filled in the same
    ''' order as the start times.
    ''' </summary>
    Private Sub dtpPonDo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpPonDo.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub dtpPonDo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpPonDo.ValueChanged
    End Sub
    Private Sub dtpUtoDo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpUtoDo.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub dtpUtoDo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpUtoDo.ValueChanged
    End Sub
    Private Sub dtpSriDo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpSriDo.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub dtpSriDo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpSriDo.ValueChanged
    End Sub
    Private Sub dtpCetDo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpCetDo.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub dtpCetDo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpCetDo.ValueChanged
    End Sub
    Private Sub dtpPetDo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpPetDo.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub dtpPetDo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpPetDo.ValueChanged
    End Sub
    Private Sub dtpSubDo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpSubDo.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub dtpSubDo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpSubDo.ValueChanged
    End Sub
    Private Sub dtpNedDo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpNedDo.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub dtpNedDo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpNedDo.ValueChanged
    End Sub
    '---------------------------------------------------------------------------------
    'FORMIRANJE CJENIKA U SKLADU SA PRAVILNIKOM ZA CJENIKE NA PODRUCNIM UREDIMA
    Private Sub chkOstaliTipovi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOstaliTipovi.CheckedChanged
        ' The caption follows the checkbox: checked shows "Opis:", unchecked shows "Adresa:". Both
        ' branches set the text, so after every change the caption matches the current state.
        If chkOstaliTipovi.Checked Then
            lblAdresa.Text = "Opis:"
        Else : lblAdresa.Text = "Adresa:"
        End If
    End Sub
    ''' <summary>
    ''' These handlers are named txtMTCjenici, but their Handles clauses bind them to
    ''' txtNazivMTCjenik, so they act on that text box.
    ''' </summary>
    Private Sub txtMTCjenici_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNazivMTCjenik.GotFocus
        txtNazivMTCjenik.Select(0, Len(txtNazivMTCjenik.Text))
    End Sub
    Private Sub txtMTCjenici_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNazivMTCjenik.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub txtMTCjenici_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNazivMTCjenik.LostFocus
    End Sub
    Private Sub txtMTCjenici_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNazivMTCjenik.TextChanged
    End Sub

    Private Sub TabPage4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage4.Click

    End Sub

#Region "Popust"

    Private Sub dgvPopust_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPopust.CellContentClick
    End Sub
    Private Sub dgvPopust_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvPopust.Click
        ' With an empty grid the handler returns before reading SelectedRows, and the editor keeps
        ' whatever values it had.
        If dgvPopust.RowCount = 0 Then Exit Sub
        Try
            ' The cell names must match the aliases in UcitajMTPopust (IDPopust, Min, Max). Each
            ' NumericUpDown throws if the value is outside its Minimum and Maximum. Such an
            ' exception clears the editor and hides the delete button, so no partly loaded row
            ' remains; a click with no row selected leaves the editor as it is.
            nudIDPopust.Value = dgvPopust.SelectedRows(0).Cells("IDPopust").Value
            nudMin.Value = dgvPopust.SelectedRows(0).Cells("Min").Value
            nudMax.Value = dgvPopust.SelectedRows(0).Cells("Max").Value
            ' Popust and Aktivno are read by their plain column names from UcitajMTPopust's query,
            ' which does not alias them.
            nudPopust.Value = dgvPopust.SelectedRows(0).Cells("Popust").Value
            ' The Aktivno cell value is converted to Boolean implicitly, so a stored 1 checks the
            ' box and 0 clears it.
            chkAktivno.Checked = dgvPopust.SelectedRows(0).Cells("Aktivno").Value
            ' The delete button is made visible only here, after all five values loaded without
            ' error, so it shows only while the editor holds a row taken from the grid.
            btnBrisiMTPopust.Visible = True
        Catch ex As Exception
            ' Both statements after Then belong to this single-line If, so hiding the button and
            ' clearing the editor happen together, and only when a row is selected.
            If dgvPopust.SelectedRows.Count > 0 Then btnBrisiMTPopust.Visible = False : PrazniPopust()
        End Try
    End Sub
    Private Sub btnSpremiMTPopust_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremiMTPopust.Click
        ' With nudID at 0 no MT is chosen, so a message is shown and the handler exits before any
        ' SQL is built; all colon-joined statements belong to the If.
        If nudID.Value = 0 Then Poruka(MLString.ml_string(3793, "ODABERITE MJESTO TROŠKA")) : Application.DoEvents() : Exit Sub
        Dim sSql As String = ""
        ' The command starts with empty text on myConnection, and each branch below sets
        ' CommandText before executing it.
        Dim MyCommand As SqlCommand = New SqlCommand(sSql, myConnection)
        Try
            ' A zero nudIDPopust means the editor holds a new row, because PrazniPopust sets it to
            ' 0, so the row is inserted; any other value is the ID of a row loaded from the grid
            ' and that row is updated.
            If nudIDPopust.Value = 0 Then
                ' Each decimal is turned into text using the current culture, and a comma is
                ' replaced with a dot so SQL Server reads it as a number: a minimum of 150,50
                ' becomes 150.50. Aktivno is written as 1 or 0. The appended SELECT returns the
                ' row whose ID equals SCOPE_IDENTITY, which is the row this INSERT just added.
                sSql = "INSERT INTO MTPopusti (MT,MinIznos,MaxIznos,Popust,Aktivno) Values ( " & Me.nudID.Value & "," & _
                Replace(Me.nudMin.Value, ",", ".") & "," & _
                Replace(Me.nudMax.Value, ",", ".") & "," & _
                Replace(Me.nudPopust.Value, ",", ".") & "," & _
                IIf(chkAktivno.Checked, 1, 0) & "); SELECT ID FROM MTPopusti WHERE (ID = SCOPE_IDENTITY())"
                MyCommand.CommandText = sSql
                ' ExecuteScalar returns the first column of the first row of the last result, here
                ' the ID of the new row.
                nudIDPopust.Value = MyCommand.ExecuteScalar
            Else
                ' Only MinIznos, MaxIznos, Popust and Aktivno of row nudIDPopust are changed; MT
                ' is not in the SET list, so a row stays with the MT it was inserted for. The same
                ' comma-to-dot conversion keeps the decimals readable by SQL Server.
                sSql = "UPDATE MTPopusti SET MinIznos=" & Replace(Me.nudMin.Value, ",", ".") & "," & _
                 " MaxIznos=" & Replace(Me.nudMax.Value, ",", ".") & "," & _
                 " Popust=" & Replace(Me.nudPopust.Value, ",", ".") & "," & _
                 " Aktivno=" & IIf(chkAktivno.Checked, 1, 0) & " where ID = " & nudIDPopust.Value

                MyCommand.CommandText = sSql
                MyCommand.ExecuteNonQuery()
            End If
            ' After either branch the button is hidden, the editor cleared and the grid reloaded,
            ' so the next save defaults to an insert and the grid shows what is now stored.
            btnBrisiMTPopust.Visible = False
            PrazniPopust()
            UcitajMTPopust()
        Catch ex As Exception
            ' If building or running the command throws, the three cleanup steps are skipped, so
            ' the editor keeps the user's values for another try and ex.Message is added to the
            ' error text.
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4511, "GREŠKA PRI SPREMANJU POPUSTA") & vbCrLf & vbCrLf & ex.Message, MLString.ml_string(4611, "MT POPUSTI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub UcitajMTPopust()

        Dim dRetrival As Data.DataTable = Nothing
        Dim sSql As String = ""

        Try
            ' Rows are filtered by the current nudID.Value, so nudID must hold the wanted MT
            ' before this runs.
            sSql = "SELECT ID as IDPopust,MinIznos as Min,MaxIznos as Max,Popust,Aktivno from MTPopusti where MT = " & Me.nudID.Value
            dRetrival = SelectResult(sSql, , True)
            ' Binding the new table replaces the previous DataSource, so rows of an earlier MT do
            ' not remain in the grid.
            dgvPopust.DataSource = dRetrival
            ' After a reload no row is selected until the user picks one, so a click landing
            ' without a selected row fails on SelectedRows(0) in dgvPopust_Click and leaves the
            ' editor unchanged.
            dgvPopust.ClearSelection()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4612, "GREŠKA PRI PRIKAZU POPUSTA") & vbCrLf & vbCrLf & ex.Message, MLString.ml_string(4611, "MT POPUSTI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub btnBrisiMTPopust_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisiMTPopust.Click

        ' XtraMessageBox.Show returns a DialogResult; DialogResult.No and vbNo share the value 7,
        ' so a No answer exits here and nothing is deleted.
        If XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3412, "BRISANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbNo Then Exit Sub
        Dim sSql As String = ""
        Dim MyCommand As SqlCommand = New SqlCommand(sSql, myConnection)
        Try
            ' The row is chosen by nudIDPopust, the ID loaded from a grid row; this file makes the
            ' delete button visible only after such a load in dgvPopust_Click.
            sSql = "DELETE FROM MTPopusti where ID=" & Me.nudIDPopust.Value
            MyCommand.CommandText = sSql
            MyCommand.ExecuteNonQuery()
            ' The cleanup runs in the same order as after a save: hide the button, clear the
            ' editor, reload the grid.
            btnBrisiMTPopust.Visible = False
            PrazniPopust()
            UcitajMTPopust()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4513, "GREŠKA PRI BRISANJU POPUSTA") & vbCrLf & vbCrLf & ex.Message, MLString.ml_string(4611, "MT POPUSTI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub PrazniPopust()

        ' Zeroing nudIDPopust is what makes the next save in btnSpremiMTPopust_Click an INSERT
        ' rather than an UPDATE.
        nudIDPopust.Value = 0
        nudMin.Value = 0
        nudMax.Value = 0
        nudPopust.Value = 0
        chkAktivno.Checked = False
    End Sub
#End Region


    Private Sub txtPodrucniUred_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPodrucniUred.GotFocus
        ' The office and branch fields select their text on focus and forward Enter as Tab, like
        ' the other text boxes.
        txtPodrucniUred.Select(0, Len(txtPodrucniUred.Text))
    End Sub
    Private Sub txtPodrucniUred_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPodrucniUred.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub txtPodrucniUred_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPodrucniUred.LostFocus
    End Sub
    Private Sub txtPodrucniUred_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPodrucniUred.TextChanged
    End Sub
    Private Sub txtIspostava_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIspostava.GotFocus
        txtIspostava.Select(0, Len(txtIspostava.Text))
    End Sub
    Private Sub txtIspostava_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIspostava.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub txtIspostava_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIspostava.LostFocus
    End Sub
    Private Sub txtIspostava_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIspostava.TextChanged
    End Sub
#End Region

#Region "VanjskiInterface"

    ''' <summary>
    ''' The grid is filtered by nudID.Value while the combo lists are filtered by _mt, so both
    ''' describe the same MT only when the caller passes the value that nudID holds.
    ''' </summary>
    Private Sub NapuniVanjskiInterface(ByVal _mt As Long)
        Dim dRetrival As Data.DataTable = Nothing
        Dim sSql As String = ""
        ' The left joins keep interface rows that have no matching partner or template, giving
        ' NULL partner and naziv_vi_templ for them. The mtvi.* columns (id_config_vi, idpartner,
        ' id_vi_templ and the *_vi settings) supply the cell names grd_interface_Click reads.
        sSql = "Select mtvi.*,a.NazivTvrtke partner,vit.naziv_vi_templ naziv_vi_templ from MT_VanjskiInterface mtvi left join adresar a on mtvi.idpartner=a.id left join VanjskiInterface_Templ vit on mtvi.id_vi_templ =vit.id_vi_templ where MT = " & nudID.Value

        dRetrival = SelectResult(sSql, , True)
        grd_interface.DataSource = dRetrival

        ' Only partners that have an interface row for _mt are listed; the inner join returns one
        ' row per matching interface row, so a partner with several rows appears once for each.
        cboDobavljac.DataSource = SelectResult("Select Adresar.ID,Adresar.NazivTvrtke from Adresar inner join mt_vanjskiinterface on mt_vanjskiinterface.idpartner=adresar.id where mt_vanjskiinterface.mt = " & _mt, , True)
        ' The list shows NazivTvrtke, and SelectedValue returns the partner's ID.
        cboDobavljac.DisplayMember = "NazivTvrtke"
        cboDobavljac.ValueMember = "ID"


        ' Tills are ordered by number so the list matches the order of BrBrivovik.
        cboKasaZaFakturu.DataSource = SelectResult("select BrBrivovik,NazivBrivovik from Brivovik where MT=" & _mt & " order by BrBrivovik", , True)
        cboKasaZaFakturu.DisplayMember = "NazivBrivovik"
        cboKasaZaFakturu.ValueMember = "BrBrivovik"

        ' This combo gets its own query result instead of sharing cboKasaZaFakturu's table, so the
        ' two lists keep independent selections.
        cboKasaCjenika.DataSource = SelectResult("select BrBrivovik,NazivBrivovik from Brivovik where MT=" & _mt & " order by BrBrivovik", , True)
        cboKasaCjenika.DisplayMember = "NazivBrivovik"
        cboKasaCjenika.ValueMember = "BrBrivovik"


    End Sub


    Private Sub grd_interface_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grd_interface.Click
        ' Both checks are needed: an empty grid or a grid with no selected row would make
        ' SelectedRows(0) fail.
        If grd_interface.RowCount > 0 Then
            If grd_interface.SelectedRows.Count > 0 Then
                nudIdVi.Value = grd_interface.SelectedRows(0).Cells("id_config_vi").Value
                ' Setting SelectedValue selects the combo item whose value member equals the cell
                ' value.
                cboPartner.SelectedValue = grd_interface.SelectedRows(0).Cells("idpartner").Value
                cboVI.SelectedValue = grd_interface.SelectedRows(0).Cells("id_vi_templ").Value
                txtServer.Text = grd_interface.SelectedRows(0).Cells("server_vi").Value
                txtKorisnickoIme.Text = grd_interface.SelectedRows(0).Cells("korisnik_vi").Value
                txtLozinka.Text = grd_interface.SelectedRows(0).Cells("password_vi").Value
                txtBaza.Text = grd_interface.SelectedRows(0).Cells("baza_vi").Value
                txtPutanja.Text = grd_interface.SelectedRows(0).Cells("putanja_vi").Value
                ' The port cell is assigned directly to the NumericUpDown value.
                nudPort.Value = grd_interface.SelectedRows(0).Cells("port_vi").Value
                txtUrl.Text = grd_interface.SelectedRows(0).Cells("url_vi").Value
                txtMetoda.Text = grd_interface.SelectedRows(0).Cells("metoda_vi").Value
            End If
        End If
    End Sub
    ''' <summary>
    ''' The same eleven fields that grd_interface_Click fills are reset here, so nothing of a
    ''' previously clicked row stays in the editor.
    ''' </summary>
    Private Sub PraznaVi()

        nudIdVi.Value = 0
        ' A SelectedValue of 0 selects the combo item whose value is 0, if the list has one.
        cboPartner.SelectedValue = 0
        cboVI.SelectedValue = 0
        txtServer.Text = ""
        txtKorisnickoIme.Text = ""
        txtLozinka.Text = ""
        txtBaza.Text = ""
        txtPutanja.Text = ""
        nudPort.Value = 0
        txtUrl.Text = ""
        txtMetoda.Text = ""
    End Sub

    Private Sub btn_noviVI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_noviVI.Click
        ' The new-entry button only clears the interface editor; nothing is written to the
        ' database here.
        PraznaVi()
    End Sub

#End Region


End Class
