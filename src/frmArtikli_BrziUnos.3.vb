Imports DevExpress.XtraEditors
Imports System.Data
Partial Public Class frmArtikli_BrziUnos
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Enter is turned into Tab so the operator can move to the next field with Enter. The next
    ''' field follows the controls' TabIndex order. Every KeyDown handler below works the same way.
    ''' </summary>
    Private Sub txtSifra_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSifra.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    ''' <summary>
    ''' Runs whenever the barcode field loses focus, including when Enter moves the focus on.
    ''' </summary>
    Private Sub txtSifra_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSifra.LostFocus
        Dim lRs As DataTable = Nothing

        ' nudIDArtikla at 0 marks a new item. Any other value means an existing item is being
        ' edited.
        If nudIDArtikla.Value = 0 Then  'Ako se radi o novom artiklu
            ' Single quotes are doubled so the typed barcode stays inside the SQL literal; for
            ' example 12'3 is sent as '12''3'. Count(*) always returns exactly one row, so Rows(0)
            ' below exists even when nothing matches.
            lRs = SelectResult("Select count(*) Uk from EAN  where EAN ='" & txtSifra.Text.Replace("'", "''") & "'", Nothing, True)
            If lRs.Rows(0).Item("Uk") > 0 Then
                XtraMessageBox.Show(MLString.ml_string(3384, "Šifra već postoji u bazi !!!"), MLString.ml_string(3382, "GREŠKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' A duplicate barcode is cleared and the field gets focus again, so the operator
                ' cannot move on with it still typed in.
                txtSifra.Text = ""
                txtSifra.Select()
            Else

            End If
        Else 'Ako editiramo postojeci artikl
            ' When editing, a barcode that matches no row leaves the shown item as it is. When
            ' several rows match, only the first row's item is loaded.
            lRs = SelectResult("Select IDArtikla from EAN where EAN='" & txtSifra.Text.Replace("'", "''") & "'", Nothing, True)
            If lRs.Rows.Count > 0 Then PrikažiArtikl(lRs.Rows(0).Item("IDArtikla"))
        End If
    End Sub

    Private Sub txtSifra_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSifra.TextChanged

    End Sub


    Private Sub txtNazivKasa_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNazivKasa.GotFocus
        ' Selecting the whole text lets typing replace the old value instead of adding to it. An
        ' empty field gives a zero-length selection.
        txtNazivKasa.Select(0, Len(txtNazivKasa.Text))
        ' Yellow marks the field that has focus.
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
        ' On a combo box this selects the text in its edit part, so typing replaces the current
        ' entry.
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
    Private Sub chkDozvoljenPopust_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDozvoljenPopust.GotFocus
        ' Check boxes show focus by text colour rather than background colour, and LostFocus sets
        ' the colour back to white.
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
        ' On a NumericUpDown this selects the text in its edit box, so a typed number replaces the
        ' old one.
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

    Private Sub frmArtikli_BrziUnos_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The grid selection is cleared before Naloadao is set, so clearing it cannot trigger
        ' another item load through SelectionChanged.
        PrikažiArtikl(0)
        dgvArtikli.ClearSelection()
        ' Focus starts on txtInput rather than in the grid.
        txtInput.Select()
        Naloadao = True
    End Sub


    Private Sub dgvArtikli_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvArtikli.SelectionChanged
        ' Selection changes are ignored until the form has been shown; see Naloadao.
        If Naloadao = False Then Exit Sub
        Try
            ' With no row selected, SelectedRows(0) throws, and the empty Catch leaves the
            ' displayed item unchanged. The value of the ID column is passed as the item ID.
            PrikažiArtikl(dgvArtikli.SelectedRows(0).Cells("ID").Value)
        Catch ex As Exception

        End Try
    End Sub


    Private Sub btnBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisi.Click
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub
End Class
