' Event handlers for a quick article-entry form. They handle keyboard flow between fields, barcode
' checks, searching the article list, editing the option, normative and price grids, the till
' picture, and saving. The search text goes through PuniArtikle into dgvArtikli, and a selected
' row's ID goes through PrikažiArtikl into the fields. nudIDArtikla holds the current article's
' ID, and 0 means a new, unsaved article. Naloadao is set only at the end of Shown, so grid
' selection changes load nothing until the form is ready. btnSpremi writes everything in one
' transaction, then refills the list and reloads the saved article.
Imports DevExpress.XtraEditors
Imports System.Data
Partial Public Class frmArtikli_BrziUnos
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub txtSifra_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSifra.KeyDown
        ' Turning Enter into a Tab keystroke moves focus to the next control in tab order. The
        ' same line repeats in most KeyDown handlers below, so Enter walks through the form like
        ' Tab.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    ''' <summary>
    ''' The barcode is checked when the field is left, and the ID decides the meaning. For a new
    ''' article (ID 0), a code already in EAN is refused: an error is shown, the text is cleared and
    ''' focus returns here. For an existing article, a known code switches the form to the article
    ''' that owns that code.
    ''' </summary>
    Private Sub txtSifra_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSifra.LostFocus
        Dim lRs As DataTable = Nothing

        If nudIDArtikla.Value = 0 Then  'Ako se radi o novom artiklu
            ' Single quotes are doubled so the text stays one SQL string literal; O'Brien becomes
            ' O''Brien. A count query always returns exactly one row, so Rows(0) exists.
            lRs = SelectResult("Select count(*) Uk from EAN  where EAN ='" & txtSifra.Text.Replace("'", "''") & "'", Nothing, True)
            If lRs.Rows(0).Item("Uk") > 0 Then
                XtraMessageBox.Show(MLString.ml_string(3384, "Šifra već postoji u bazi !!!"), MLString.ml_string(3382, "GREŠKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtSifra.Text = ""
                txtSifra.Select()
            Else

            End If
        Else 'Ako editiramo postojeci artikl
            ' When no EAN row matches, Rows.Count is 0 and the form keeps showing the current
            ' article; otherwise the first match is loaded.
            lRs = SelectResult("Select IDArtikla from EAN where EAN='" & txtSifra.Text.Replace("'", "''") & "'", Nothing, True)
            If lRs.Rows.Count > 0 Then PrikažiArtikl(lRs.Rows(0).Item("IDArtikla"))
        End If
    End Sub

    Private Sub txtSifra_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSifra.TextChanged

    End Sub


    ''' <summary>
    ''' Selecting all the text on focus lets typing replace the old value, and the yellow back
    ''' colour marks the active field. The same pair of steps repeats for the other text boxes,
    ''' combos and nudPrinter.
    ''' </summary>
    Private Sub txtNazivKasa_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNazivKasa.GotFocus
        txtNazivKasa.Select(0, Len(txtNazivKasa.Text))
        txtNazivKasa.BackColor = Color.Yellow
    End Sub
    Private Sub txtNazivKasa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNazivKasa.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub txtNazivKasa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNazivKasa.LostFocus
    End Sub
    Private Sub txtNazivKasa_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNazivKasa.TextChanged

    End Sub

    Private Sub txtStraniNaziv_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStraniNaziv.GotFocus
        txtStraniNaziv.Select(0, Len(txtStraniNaziv.Text))
        txtStraniNaziv.BackColor = Color.Yellow
    End Sub
    Private Sub txtStraniNaziv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtStraniNaziv.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub txtStraniNaziv_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStraniNaziv.LostFocus
    End Sub
    Private Sub txtStraniNaziv_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStraniNaziv.TextChanged

    End Sub

    Private Sub cboOdjel_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOdjel.GotFocus
        cboOdjel.Select(0, Len(cboOdjel.Text))
        cboOdjel.BackColor = Color.Yellow
    End Sub
    Private Sub cboOdjel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboOdjel.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub cboOdjel_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOdjel.LostFocus
    End Sub
    Private Sub cboOdjel_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOdjel.SelectedIndexChanged
    End Sub

    Private Sub cboPorez2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPorez2.GotFocus
        cboPorez2.Select(0, Len(cboPorez2.Text))
        cboPorez2.BackColor = Color.Yellow
    End Sub
    Private Sub cboPorez2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPorez2.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub cboPorez2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPorez2.LostFocus
    End Sub
    Private Sub cboPorez2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPorez2.SelectedIndexChanged
    End Sub

    Private Sub cboPP_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPP.GotFocus
        cboPP.Select(0, Len(cboPP.Text))
        cboPP.BackColor = Color.Yellow
    End Sub
    Private Sub cboPP_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPP.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub cboPP_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPP.LostFocus
    End Sub
    Private Sub cboPP_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPP.SelectedIndexChanged
    End Sub

    Private Sub cboVrsta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboVrsta.GotFocus
        cboVrsta.Select(0, Len(cboVrsta.Text))
        cboVrsta.BackColor = Color.Yellow
    End Sub
    Private Sub cboVrsta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboVrsta.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub cboVrsta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboVrsta.LostFocus
    End Sub
    Private Sub cboVrsta_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboVrsta.SelectedIndexChanged
    End Sub

    Private Sub chkDozvoljenPopust_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDozvoljenPopust.CheckedChanged
    End Sub
    ''' <summary>
    ''' Check boxes mark focus with the fore colour rather than the back colour: yellow on entering,
    ''' white on leaving.
    ''' </summary>
    Private Sub chkDozvoljenPopust_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDozvoljenPopust.GotFocus
        chkDozvoljenPopust.ForeColor = Color.Yellow
    End Sub
    Private Sub chkDozvoljenPopust_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkDozvoljenPopust.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub chkDozvoljenPopust_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDozvoljenPopust.LostFocus
        chkDozvoljenPopust.ForeColor = Color.White
    End Sub


    Private Sub chkArtiklKaoPoruka_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkArtiklKaoPoruka.CheckedChanged
    End Sub
    Private Sub chkArtiklKaoPoruka_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkArtiklKaoPoruka.GotFocus
        chkArtiklKaoPoruka.ForeColor = Color.Yellow
    End Sub
    Private Sub chkArtiklKaoPoruka_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkArtiklKaoPoruka.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub chkArtiklKaoPoruka_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkArtiklKaoPoruka.LostFocus
        chkArtiklKaoPoruka.ForeColor = Color.White
    End Sub

    Private Sub nudPrinter_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPrinter.GotFocus
        nudPrinter.Select(0, Len(nudPrinter.Text))
        nudPrinter.BackColor = Color.Yellow
    End Sub
    Private Sub nudPrinter_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudPrinter.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub nudPrinter_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPrinter.LostFocus
    End Sub
    Private Sub nudPrinter_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPrinter.ValueChanged
    End Sub

    Private Sub txtNazivArtikla_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNazivArtikla.GotFocus
        txtNazivArtikla.Select(0, Len(txtNazivArtikla.Text))
        txtNazivArtikla.BackColor = Color.Yellow
    End Sub
    Private Sub txtNazivArtikla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNazivArtikla.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub txtNazivArtikla_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNazivArtikla.LostFocus
    End Sub
    Private Sub txtNazivArtikla_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNazivArtikla.TextChanged
    End Sub

    Private Sub rbPice_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbPice.CheckedChanged
    End Sub
    ''' <summary>
    ''' The radio buttons only forward Enter as Tab; which button of a pair is checked is read
    ''' directly in btnSpremi.
    ''' </summary>
    Private Sub rbPice_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbPice.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub rbHrana_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbHrana.CheckedChanged
    End Sub
    Private Sub rbHrana_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbHrana.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub rbOmanDa_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbOmanDa.CheckedChanged
    End Sub
    Private Sub rbOmanDa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbOmanDa.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub rbOmanNe_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbOmanNe.CheckedChanged
    End Sub
    Private Sub rbOmanNe_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbOmanNe.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub rbAktivanDA_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbAktivanDA.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub rbAktivanNE_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbAktivanNE.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub dgvArtikli_CellMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvArtikli.CellMouseMove
    End Sub

    Private Sub dgvArtikli_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvArtikli.RowEnter
    End Sub

    ''' <summary>
    ''' The order matters. Loading ID 0 blanks the fields, ClearSelection removes the grid's default
    ''' highlight, and focus goes to the search box. Naloadao is set last so that selection changes
    ''' raised during loading do not load an article.
    ''' </summary>
    Private Sub frmArtikli_BrziUnos_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        PrikažiArtikl(0)
        dgvArtikli.ClearSelection()
        txtInput.Select()
        Naloadao = True
    End Sub


    Private Sub dgvArtikli_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvArtikli.SelectionChanged
        ' Until Shown has finished, grid selection changes are ignored.
        If Naloadao = False Then Exit Sub
        ' After ClearSelection no row is selected, so SelectedRows(0) raises an exception. It is
        ' caught here and the form keeps what it already shows.
        Try
            PrikažiArtikl(dgvArtikli.SelectedRows(0).Cells("ID").Value)
        Catch ex As Exception

        End Try
    End Sub


    Private Sub btnBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisi.Click
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' txtSifra has its own GotFocus handler here, with the same select-all and yellow marking as
    ''' the other fields.
    ''' </summary>
    Private Sub txtSifra_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSifra.GotFocus
        txtSifra.Select(0, Len(txtSifra.Text))
        txtSifra.BackColor = Color.Yellow
    End Sub

    Private Sub cboJMJ_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboJMJ.GotFocus
        cboJMJ.Select(0, Len(cboJMJ.Text))
        cboJMJ.BackColor = Color.Yellow
    End Sub
    Private Sub cboJMJ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboJMJ.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub cboJMJ_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboJMJ.LostFocus
        ' Leaving the unit of measure combo resets its back colour to white, and cboPorez does the
        ' same below.
        cboJMJ.BackColor = Color.White
    End Sub

    Private Sub cboPorez_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPorez.GotFocus
        cboPorez.Select(0, Len(cboPorez.Text))
        cboPorez.BackColor = Color.Yellow
    End Sub
    Private Sub cboPorez_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPorez.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub cboPorez_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPorez.LostFocus
        cboPorez.BackColor = Color.White
    End Sub

    Private Sub rbAktivanDA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbAktivanDA.CheckedChanged
        ' Exactly one of the two activity pictures is shown, following the checked button.
        If rbAktivanDA.Checked = True Then picAktivan.Visible = True : picNeaktivan.Visible = False
    End Sub
    Private Sub rbAktivanNE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbAktivanNE.CheckedChanged
        If rbAktivanNE.Checked = True Then picAktivan.Visible = False : picNeaktivan.Visible = True
    End Sub

    Private Sub txtInput_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput.GotFocus
        ' Selecting the whole search text on focus means the next typed character starts a new
        ' search.
        txtInput.Select(0, Len(txtInput.Text))
        txtInput.BackColor = Color.Yellow
    End Sub
    Private Sub txtInput_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInput.KeyDown
        ' Up and Down hand focus to the article list so it can be browsed from the keyboard.
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then dgvArtikli.Select()
    End Sub
    Private Sub txtInput_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput.LostFocus
        txtInput.BackColor = Color.White
    End Sub
    Private Sub txtInput_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput.TextChanged
        ' The list follows the typed text; its selection then loads nothing until a row is picked.
        PuniArtikle(txtInput.Text)
    End Sub

    Private Sub btnNoviUnos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoviUnos.Click
        ' An ID of 0 clears the form for a new article.
        PrikažiArtikl(0)
        ' With Naloadao already true, ClearSelection raises SelectionChanged with no selected row,
        ' which is caught, so the blank form stays. Focus then goes to the name, the first field
        ' btnSpremi requires.
        dgvArtikli.ClearSelection()
        txtNazivArtikla.Select()
    End Sub

    ''' <summary>
    ''' A new department: frmOdjeli opened with Tag BRZI_UNOS rebinds cboOdjel and selects the new
    ''' department when it is saved.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The Tag is set before ShowDialog so the dialog already carries it when it opens;
        ' ShowDialog blocks until the dialog is closed.
        frmOdjeli.Tag = "BRZI_UNOS"
        frmOdjeli.ShowDialog()
    End Sub

    ''' <summary>
    ''' Adds an option group chosen in frmOpcijeGastroArtikala to the article's options, up to the
    ''' five slots Opcija1 to Opcija5; a group already listed is not added twice.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The cap of five rows matches the five slots of the Opcije array in btnSpremi. With five
        ' groups listed, the picker does not even open.
        If dgvOpcije.Rows.Count >= 5 Then Exit Sub
        Dim IDGrupe As Integer = frmOpcijeGastroArtikala.OdabirGrupeOpcija()
        ' A returned 0 ends the click without changing the grid.
        If IDGrupe = 0 Then Exit Sub
        For Each red As DataGridViewRow In dgvOpcije.Rows
            ' Cell 0 holds the group ID, the only cell btnSpremi reads, so comparing it keeps each
            ' group once.
            If red.Cells(0).Value = IDGrupe Then Exit Sub
        Next
        Dim dtOpcije As DataTable = SelectResult("Select NazivOpcije from OpcijeArtiklaGastro where IDGrupe=" & IDGrupe, Nothing, True)
        Dim Nazivi As String = ""
        For Each red As DataRow In dtOpcije.Rows
            ' The comma goes in only once Nazivi is non-empty, so options A, B and C give "A,B,C".
            ' A group with no options gives an empty second cell.
            Nazivi = Nazivi & IIf(Nazivi = "", "", ",") & red("NazivOpcije")
        Next
        dgvOpcije.Rows.Add(IDGrupe, Nazivi)
    End Sub

    ''' <summary>
    ''' Adds an ingredient, picked in the article lookup, to the normative with quantity 0 to be
    ''' filled in the grid.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim IDSastojka As Long = frmFindPLU.FindPLU(2, 5, 999, 0, 999, 999, 999, 0L, False, 999, Nothing)
        ' A returned 0 ends the click, and an ID with no Artikli row adds nothing either.
        If IDSastojka = 0 Then Exit Sub
        Dim dtSastojak As DataTable = SelectResult("Select Naziv from Artikli where ID=" & IDSastojka, Nothing, True)
        If dtSastojak.Rows.Count = 0 Then Exit Sub
        ' The ingredient gets its ID and name, with zeros in the remaining columns. btnSpremi
        ' reads the IDSastojka and Normativ cells by name.
        dgvNormativ.Rows.Add(IDSastojka, dtSastojak.Rows(0)("Naziv"), 0, 0, 0)
    End Sub

    ''' <summary>
    ''' Replaces the normative in the grid with the general (MT -1) normative of another article,
    ''' picked in the article lookup. It is stored with the article on btnSpremi.
    ''' </summary>
    Private Sub btnKopirajNormativ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKopirajNormativ.Click
        Dim IDIzvora As Long = frmFindPLU.FindPLU(0, 9, 96, 0, 999, 999, 999, 0L, False, 999, Nothing)
        If IDIzvora = 0 Then Exit Sub
        ' Only the source article's MT -1 normative is read. Each line brings its ingredient name
        ' through the join with Artikli, and the net quantity becomes the grid quantity.
        Dim dtNorm As DataTable = SelectResult("Select NormS.IDSastojka, Artikli.Naziv, NormS.NormativNeto from NormG inner join NormS on NormG.idNorm=NormS.idNorm inner join Artikli on Artikli.ID=NormS.IDSastojka where NormG.idartikla=" & IDIzvora & " and NormG.MT=-1", Nothing, True)
        ' The grid is cleared before the lines are added. A source article without a general
        ' normative therefore leaves the grid empty, and saving would then empty this article's
        ' normative lines.
        dgvNormativ.Rows.Clear()
        For Each red As DataRow In dtNorm.Rows
            dgvNormativ.Rows.Add(red("IDSastojka"), red("Naziv"), red("NormativNeto"), 0, 0)
        Next
    End Sub

    Private Sub dgvNormativ_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvNormativ.CellEndEdit
        ' A quantity that is empty or not a number counts as 0.
        Dim celija As DataGridViewCell = dgvNormativ.Rows(e.RowIndex).Cells(e.ColumnIndex)
        ' IsNumeric also rejects a cell left as Nothing, so such a cell is set to 0 and the saved
        ' value is never empty.
        If Not IsNumeric(celija.Value) Then celija.Value = 0
    End Sub
    Private Sub dgvNormativ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvNormativ.KeyDown
        ' Delete takes the selected ingredient out of the normative.
        If e.KeyCode = Keys.Delete AndAlso dgvNormativ.CurrentRow IsNot Nothing Then dgvNormativ.Rows.Remove(dgvNormativ.CurrentRow)
    End Sub

    Private Sub dgvCijene_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCijene.CellEndEdit
        ' A price that is empty or not a number counts as 0.
        Dim celija As DataGridViewCell = dgvCijene.Rows(e.RowIndex).Cells(e.ColumnIndex)
        If Not IsNumeric(celija.Value) Then celija.Value = 0
    End Sub

    Private Sub dgvOpcije_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvOpcije.KeyDown
        ' Delete takes the selected option group off the article.
        If e.KeyCode = Keys.Delete AndAlso dgvOpcije.CurrentRow IsNot Nothing Then dgvOpcije.Rows.Remove(dgvOpcije.CurrentRow)
    End Sub

    Private Sub btnSlike_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSlike.Click
        ' The filter text goes through ml_string so it can be translated. Its format is
        ' description, a vertical bar, then the file patterns.
        OpenFileDialog1.Filter = MLString.ml_string(3383, "slike (*.jpg;*.gif)|*.jpg;*.gif")
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        lblSlika.Text = OpenFileDialog1.FileName
        ' The chosen file is shown at once. Its path stays in lblSlika, which SpremiSliku later
        ' reads again from disk.
        picKasa.Image = New Drawing.Bitmap(lblSlika.Text)
        ' Checking chkSlike makes btnSpremi save Slika as 1 and call SpremiSliku inside its
        ' transaction.
        chkSlike.Checked = True
        ' A saved article gets its picture at once; a new one gets it with btnSpremi.
        If nudIDArtikla.Value <> 0 Then SpremiSliku(nudIDArtikla.Value)
    End Sub

    Private Sub btnBrisiSliku_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBrisiSliku.Click
        ' The picture is removed from the form in every case. Only a saved article (ID not 0) also
        ' has its database row changed.
        picKasa.Image = Nothing
        lblSlika.Text = ""
        chkSlike.Checked = False
        If nudIDArtikla.Value = 0 Then Exit Sub
        ' This update runs directly on myConnection without a transaction, so it takes effect
        ' immediately and does not wait for btnSpremi.
        Dim cmdSlika As New SqlClient.SqlCommand("Update Artikli set Slika=0, Picture='' where ID=@ID", myConnection)
        cmdSlika.Parameters.AddWithValue("@ID", CLng(nudIDArtikla.Value))
        cmdSlika.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Stores the picture file named in lblSlika as the article's till picture.
    ''' </summary>
    Private Sub SpremiSliku(ByVal IDArtikla As Long, Optional ByVal tr As SqlClient.SqlTransaction = Nothing)
        ' With no file name, or a file that no longer exists, nothing is written.
        If lblSlika.Text = "" OrElse Not IO.File.Exists(lblSlika.Text) Then Exit Sub
        ' tr is passed only from btnSpremi, so the picture is committed or rolled back with the
        ' rest of the article. ADO.NET refuses to run a command on a connection with a pending
        ' local transaction unless that transaction is assigned to it.
        Dim cmdSlika As New SqlClient.SqlCommand("Update Artikli set Slika=1, Picture=@Picture where ID=@ID", myConnection, tr)
        ' The whole file is read into memory and sent as one Image-typed parameter value.
        cmdSlika.Parameters.Add("@Picture", SqlDbType.Image).Value = IO.File.ReadAllBytes(lblSlika.Text)
        cmdSlika.Parameters.AddWithValue("@ID", IDArtikla)
        cmdSlika.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Saves the article shown: a new one (nudIDArtikla 0) with its barcode, or changes to an
    ''' existing one; then its option groups (Opcija1 to Opcija5), its general normative (NormG with
    ''' MT -1) and its prices per MT and till from the price grid. All of it runs in one transaction.
    ''' </summary>
    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        ' Only the main database may create or change master data; on any other database, nothing
        ' is checked or saved.
        If OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Exit Sub
        End If
        ' A different permission is checked for creating (ID 0) than for changing an existing
        ' article. The third argument is passed the same way in both cases.
        If nudIDArtikla.Value = 0 Then
            If Not DozvolaOK(23, gUserID, True) Then Exit Sub
        Else
            If Not DozvolaOK(24, gUserID, True) Then Exit Sub
        End If
        ' The checks run in order, and the first one that fails stops the save: name, unit of
        ' measure, department, tax, then till name length.
        If txtNazivArtikla.Text = "" Then
            Poruka(ml_string(3423, "UPIŠITE NAZIV ARTIKLA !"))
            txtNazivArtikla.Select()
            Exit Sub
        ElseIf cboJMJ.SelectedValue Is Nothing Then
            Poruka(ml_string(3424, "ODABERITE JEDINIČNU MJERU !"))
            Exit Sub
        ElseIf cboOdjel.SelectedValue Is Nothing Then
            Poruka(ml_string(3425, "ODABERITE ODJEL !"))
            Exit Sub
        ElseIf cboPorez.SelectedValue Is Nothing Then
            Poruka(ml_string(3426, "ODABERITE POREZ !"))
            Exit Sub
        ElseIf txtNazivKasa.Text.Length > 30 Then
            Poruka(ml_string(3476, "NAZIV ZA KASU JE PREDUGAČAK ( max. znakova je 30 ) !"))
            txtNazivKasa.Focus()
            Exit Sub
        End If

        ' Opcije(4) has five elements, indexes 0 to 4, and unused ones stay 0. Groups 7 and 12 in
        ' the grid give {7, 12, 0, 0, 0} for Opcija1 to Opcija5.
        Dim Opcije(4) As Integer
        For i As Integer = 0 To Math.Min(dgvOpcije.Rows.Count, 5) - 1
            Opcije(i) = CInt(dgvOpcije.Rows(i).Cells(0).Value)
        Next
        Dim PP As Integer = 0
        ' PP stays 0 when cboPP is hidden or nothing is chosen, and @PPDa is then False, because
        ' it is derived as PP <> 0.
        If cboPP.Visible AndAlso cboPP.SelectedValue IsNot Nothing Then PP = CInt(cboPP.SelectedValue)

        Dim IDArtikla As Long = nudIDArtikla.Value
        ' Everything from here to Commit runs in this one transaction. The single command below is
        ' reused for every statement and is bound to it.
        Dim tr As SqlClient.SqlTransaction = myConnection.BeginTransaction
        ' Parameters accumulate on this one command across all statements. Each name can be added
        ' only once, and later statements simply ignore parameters they do not use.
        Dim cmd As New SqlClient.SqlCommand("", myConnection, tr)
        Try
            cmd.Parameters.AddWithValue("@Naziv", txtNazivArtikla.Text)
            cmd.Parameters.AddWithValue("@NazivKasa", txtNazivKasa.Text)
            cmd.Parameters.AddWithValue("@StraniNaziv", txtStraniNaziv.Text)
            cmd.Parameters.AddWithValue("@Odjel", CInt(cboOdjel.SelectedValue))
            cmd.Parameters.AddWithValue("@Porez", CInt(cboPorez.SelectedValue))
            cmd.Parameters.AddWithValue("@PPDa", PP <> 0)
            cmd.Parameters.AddWithValue("@PP", PP)
            ' Vrsta is the combo's index; when nothing is selected (index -1), the value kept in
            ' cboVrsta.Tag is saved instead.
            cmd.Parameters.AddWithValue("@Vrsta", If(cboVrsta.SelectedIndex < 0, CLng(cboVrsta.Tag), cboVrsta.SelectedIndex))
            cmd.Parameters.AddWithValue("@JMJ", CInt(cboJMJ.SelectedValue))
            cmd.Parameters.AddWithValue("@Printer", CInt(nudPrinter.Value))
            For i As Integer = 0 To 4
                cmd.Parameters.AddWithValue("@Opcija" & (i + 1), Opcije(i))
            Next
            cmd.Parameters.AddWithValue("@Aktivan", rbAktivanDA.Checked)
            cmd.Parameters.AddWithValue("@Hrana", rbHrana.Checked)
            cmd.Parameters.AddWithValue("@Orderman", rbOmanDa.Checked)
            cmd.Parameters.AddWithValue("@Slika", chkSlike.Checked)
            cmd.Parameters.AddWithValue("@ObvezneOpcije", chkObavezneOpcije.Checked)
            cmd.Parameters.AddWithValue("@PredefPoruka", chkArtiklKaoPoruka.Checked)
            ' Concatenating with "" turns a Nothing user name into an empty string, so the
            ' parameter always has a string value.
            cmd.Parameters.AddWithValue("@User", "" & gUserName)
            ' One timestamp is taken once and used for the article, the normative and every price
            ' row of this save.
            cmd.Parameters.AddWithValue("@Datum", Date.Now)

            If IDArtikla = 0 Then
                ' A new article is stored with Promjena 1 and an empty Opis. SCOPE_IDENTITY in the
                ' same batch returns the new row's identity, and CLng converts the scalar result.
                cmd.CommandText = "INSERT INTO Artikli (Naziv, NazivKasa, StraniNaziv, Odjel, Porez, PPDa, PP, Vrsta, Promjena, Opis, Printer, Opcija1, Opcija2, Opcija3, Opcija4, Opcija5, Aktivan, Hrana, Orderman, Slika, ObvezneOpcije, PredefPoruka, JMJ, UserOrg, DatumOrg) " &
                                  "VALUES (@Naziv, @NazivKasa, @StraniNaziv, @Odjel, @Porez, @PPDa, @PP, @Vrsta, 1, '', @Printer, @Opcija1, @Opcija2, @Opcija3, @Opcija4, @Opcija5, @Aktivan, @Hrana, @Orderman, @Slika, @ObvezneOpcije, @PredefPoruka, @JMJ, @User, @Datum); SELECT SCOPE_IDENTITY()"
                IDArtikla = CLng(cmd.ExecuteScalar())
                ' A barcode is stored only when one was typed, and it is marked as the main EAN
                ' (GlavniEAN 1).
                If txtSifra.Text <> "" Then
                    cmd.CommandText = "INSERT INTO EAN (IDArtikla, EAN, GlavniEAN) VALUES (@ID, @EAN, 1)"
                    cmd.Parameters.AddWithValue("@ID", IDArtikla)
                    cmd.Parameters.AddWithValue("@EAN", txtSifra.Text)
                    cmd.ExecuteNonQuery()
                End If
            Else
                ' An update sets UserLast and DatumLast and leaves UserOrg and DatumOrg as they
                ' were. Promjena is set to 1 again.
                cmd.CommandText = "UPDATE Artikli SET Naziv=@Naziv, NazivKasa=@NazivKasa, StraniNaziv=@StraniNaziv, Odjel=@Odjel, Porez=@Porez, PPDa=@PPDa, PP=@PP, Vrsta=@Vrsta, Promjena=1, Printer=@Printer, " &
                                  "Opcija1=@Opcija1, Opcija2=@Opcija2, Opcija3=@Opcija3, Opcija4=@Opcija4, Opcija5=@Opcija5, Aktivan=@Aktivan, Hrana=@Hrana, Orderman=@Orderman, Slika=@Slika, ObvezneOpcije=@ObvezneOpcije, PredefPoruka=@PredefPoruka, JMJ=@JMJ, UserLast=@User, DatumLast=@Datum where ID=@ID"
                cmd.Parameters.AddWithValue("@ID", IDArtikla)
                cmd.ExecuteNonQuery()
            End If
            ' A new article without a barcode reaches this point without @ID, while the other
            ' paths have already added it. The check makes @ID exist exactly once in every path.
            If cmd.Parameters.Contains("@ID") = False Then cmd.Parameters.AddWithValue("@ID", IDArtikla)

            ' The general normative: one NormG row per article with MT -1, its lines in NormS; an
            ' existing one gets the grid's lines, none where all were removed.
            cmd.CommandText = "Select idNorm from NormG where idartikla=@ID and MT=-1"
            ' ExecuteScalar gives Nothing when the article has no MT -1 normative yet.
            Dim oIDNorm As Object = cmd.ExecuteScalar()
            ' With an empty grid and no stored normative, nothing is written, so no empty NormG
            ' header is created.
            If dgvNormativ.Rows.Count > 0 OrElse oIDNorm IsNot Nothing Then
                If oIDNorm Is Nothing Then
                    ' A missing header is created with vrsta 'U' and aktivan 1, and its new ID is
                    ' taken in the same batch.
                    cmd.CommandText = "INSERT INTO NormG (idartikla, MT, vrsta, aktivan, UserOrg, DatumOrg) VALUES (@ID, -1, 'U', 1, @User, @Datum); SELECT SCOPE_IDENTITY()"
                    oIDNorm = cmd.ExecuteScalar()
                End If
                ' CLng turns both an existing idNorm and the SCOPE_IDENTITY result into the same
                ' Long value.
                cmd.Parameters.AddWithValue("@IDNorm", CLng(oIDNorm))
                ' All old lines are deleted before the grid's lines are inserted, so the stored
                ' normative always ends up matching the grid exactly.
                cmd.CommandText = "DELETE FROM NormS where idNorm=@IDNorm"
                cmd.ExecuteNonQuery()
                ' The grid quantity is written as both the net and the gross amount.
                cmd.CommandText = "INSERT INTO NormS (idNorm, IDSastojka, NormativNeto, NormativBruto) VALUES (@IDNorm, @IDSastojka, @Normativ, @Normativ)"
                ' These two parameters are added once without values and filled per row inside the
                ' loop.
                cmd.Parameters.Add("@IDSastojka", SqlDbType.BigInt)
                cmd.Parameters.Add("@Normativ", SqlDbType.Decimal)
                For Each red As DataGridViewRow In dgvNormativ.Rows
                    ' The grid's placeholder row for new entries has no data and is skipped.
                    If red.IsNewRow Then Continue For
                    cmd.Parameters("@IDSastojka").Value = CLng(red.Cells("IDSastojka").Value)
                    ' A non-numeric quantity is saved as 0 rather than stopping the save.
                    cmd.Parameters("@Normativ").Value = CDec(IIf(IsNumeric(red.Cells("Normativ").Value), red.Cells("Normativ").Value, 0))
                    cmd.ExecuteNonQuery()
                Next
            End If

            ' Prices per MT and till: the row of the price list is replaced with the grid's prices.
            cmd.Parameters.Add("@MT", SqlDbType.BigInt)
            ' MT, Kasa and the five MPC prices are added once, like the normative parameters, and
            ' given new values for each price row.
            cmd.Parameters.Add("@Kasa", SqlDbType.Int)
            For i As Integer = 1 To 5
                cmd.Parameters.Add("@MPC" & i, SqlDbType.Decimal)
            Next
            ' Each grid row replaces exactly one price row, identified by MT, till and article.
            ' Pairs that have no grid row keep their stored prices.
            For Each red As DataGridViewRow In dgvCijene.Rows
                If red.IsNewRow Then Continue For
                ' The MT and till come from the IDMT and Kasa cells. Any MPC cell that is not
                ' numeric is saved as 0.
                cmd.Parameters("@MT").Value = CLng(red.Cells("IDMT").Value)
                cmd.Parameters("@Kasa").Value = CInt(red.Cells("Kasa").Value)
                For i As Integer = 1 To 5
                    cmd.Parameters("@MPC" & i).Value = CDec(IIf(IsNumeric(red.Cells("MPC" & i).Value), red.Cells("MPC" & i).Value, 0))
                Next
                cmd.CommandText = "DELETE FROM Cjenik where MT=@MT and Kasa=@Kasa and IDArtikla=@ID"
                cmd.ExecuteNonQuery()
                ' NC and Rabat are always written as 0. The same user and time are stored as both
                ' creator and activator.
                cmd.CommandText = "INSERT INTO Cjenik (MT, Kasa, IDArtikla, MPC1, MPC2, MPC3, MPC4, MPC5, NC, Rabat, UserKreiranja, DatumKreiranja, UserAktiviranja, DatumAktiviranja) " &
                                  "VALUES (@MT, @Kasa, @ID, @MPC1, @MPC2, @MPC3, @MPC4, @MPC5, 0, 0, @User, @Datum, @User, @Datum)"
                cmd.ExecuteNonQuery()
            Next

            ' The picture is saved in the same transaction, so a failure here also undoes the
            ' article.
            If chkSlike.Checked Then SpremiSliku(IDArtikla, tr)
            ' The ID is shown only after Commit, so a new article becomes an existing one and the
            ' next save updates it instead of inserting it again.
            tr.Commit()
            nudIDArtikla.Value = IDArtikla
        Catch ex As Exception
            ' Rollback undoes every statement of this save, including a new article's insert.
            ' nudIDArtikla still holds 0, and Exit Sub skips the refresh below.
            tr.Rollback()
            XtraMessageBox.Show(ml_string(3298, "GREŠKA PRI SPREMANJU PODATAKA !") & vbCrLf & ex.Message, ml_string(544, "Artikli"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        ' The list is refilled with the current search text, and the article is reloaded from the
        ' database.
        PuniArtikle(txtInput.Text)
        PrikažiArtikl(IDArtikla)
    End Sub
End Class
