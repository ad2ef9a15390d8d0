' Manages an article's EAN codes on this form: adding one, deleting one and choosing the main one.
' It also turns Enter into Tab in some fields, mirrors the tax combo, formats kalo percentages and
' fills the account-group picker according to the article-type radio buttons. The three EAN
' handlers share the same guards: they work only on the main database, pass a DozvolaOK check, and
' need a confirmation or a selected row. They then run SQL through myConnection and finish by
' calling btnSpremi_Click. Each handler works to leave one code per article flagged GlavniEAN.
Partial Public Class frmArtikliUgo
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub txtIDpartner_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIDpartner.TextChanged

    End Sub

    Private Sub cboPartner_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPartner.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Enter is turned into a Tab keystroke so focus moves to the next control in tab order, and
    ''' the same pattern is used for txtJMJPartner and nudUdioJMJ.
    ''' </summary>
    Private Sub txtNazivpartner_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtNazivpartner.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub txtNazivpartner_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtNazivpartner.TextChanged

    End Sub

    Private Sub txtJMJPartner_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtJMJPartner.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtJMJPartner_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtJMJPartner.TextChanged

    End Sub

    Private Sub nudUdioJMJ_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles nudUdioJMJ.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudUdioJMJ_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudUdioJMJ.ValueChanged

    End Sub

    Private Sub grd_mapiranja_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd_mapiranja.CellContentClick

    End Sub
    Private Sub grd_mapiranja_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles grd_mapiranja.DataBindingComplete
        ' Data binding selects the first row by default, so clearing it here leaves no row looking
        ' chosen after each reload.
        grd_mapiranja.ClearSelection()
    End Sub

    Private Sub cboPorez_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboPorez.SelectedIndexChanged
        ' The second tax combo follows the first only when the stored Drzava setting differs from
        ' its default "0". With "0" the two combos stay independent.
        If GetSetting("Bratenex", "OM", "Drzava", "0") <> "0" Then
            cboPorez2.SelectedValue = cboPorez.SelectedValue
        End If
    End Sub

    Private Sub dgvKalo_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvKalo.CellContentClick

    End Sub

    Private Sub dgvKalo_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvKalo.CellLeave
        ' If the current row's Postotak cell holds a number, "0 +" forces it to a numeric value
        ' and it is written back as text with three decimals. For example, 12.5 becomes "12.500"
        ' and 1234.5 becomes "1,234.500", with separators following the current culture.
        If IsNumeric(dgvKalo.Rows(dgvKalo.CurrentCell.RowIndex).Cells("Postotak").Value) Then dgvKalo.Rows(dgvKalo.CurrentCell.RowIndex).Cells("Postotak").Value = Format(0 + (dgvKalo.Rows(dgvKalo.CurrentCell.RowIndex).Cells("Postotak").Value), "#,##0.000")
    End Sub

    Private Sub btnDodajEAN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDodajEAN.Click
        ' Codes may only be changed on the main database; anywhere else a message is shown and
        ' nothing is written.
        If OvaBaza.IsGlavna = False Then Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!")) : Exit Sub

        ' The DozvolaOK check uses 20 for an article whose ID is still 0 and 21 otherwise. A False
        ' result ends the handler silently.
        If nudIDArtikla.Value = 0 Then
            If Not DozvolaOK(20, gUserID, True) Then Exit Sub
        Else
            If Not DozvolaOK(21, gUserID, True) Then Exit Sub
        End If

        ' An empty code box exits before the confirmation dialog is shown.
        If Len(txtEAN.Text) = 0 Then Exit Sub

        Dim sSQLquery As String = ""

        ' The command starts with empty text; CommandText is set just before each ExecuteNonQuery.
        Dim myCommand As New SqlClient.SqlCommand(sSQLquery, myConnection)

        If DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3349, "Jeste li sigurni ?"), MLString.ml_string(3454, "Dodavanje šifre/EAN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        Try
            ' provjera postoji li EAN u bazi
            Dim Tabela As New System.Data.DataTable
            ' Doubling apostrophes keeps a quote in the typed code from ending the SQL literal. A
            ' match stops the add, and the first matching row's IDArtikla tells the user which
            ' article owns the code.
            Tabela = SelectResult("select * from EAN where EAN='" & Replace(txtEAN.Text, "'", "''") & "'", Nothing, True)

            If Tabela.Rows.Count > 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3435, "Greška !!!") & vbCrLf & MLString.ml_string(3438, "Šifra / EAN već postoji u bazi !!!") & vbCrLf & MLString.ml_string(3439, "(ID artikla: ") & Tabela.Rows(0).Item("IDArtikla") & ")")
                Tabela = Nothing
                ' The code text is selected and focused so the user can overwrite it straight
                ' away.
                txtEAN.Select(0, Len(txtEAN.Text))
                txtEAN.Focus()
                Exit Sub
            End If
            ' provjera postoji li EAN u bazi zbirne tabele
            Dim Tabela2 As New System.Data.DataTable
            ' A code is also refused if it already exists as a ZbirniEAN, so the same code cannot
            ' live in both tables.
            Tabela2 = SelectResult("select * from EANZbirni where ZbirniEAN='" & Replace(txtEAN.Text, "'", "''") & "'", Nothing, True)

            If Tabela2.Rows.Count > 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3435, "Greška !!!") & vbCrLf & MLString.ml_string(3455, "Šifra / EAN već postoji u bazi zbirnih barcodova !!!"))
                Tabela2 = Nothing
                txtEAN.Select(0, Len(txtEAN.Text))
                txtEAN.Focus()
                Exit Sub
            End If

            Dim GlavniEAN As Boolean = False

            ' Loads this article's existing codes to find out whether one is already the main
            ' code.
            Tabela = SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value, Nothing, True)

            ' traži da li je već glavni EAN
            If Tabela.Rows.Count > 0 Then
                For intCounter = 0 To Tabela.Rows.Count - 1
                    If Tabela.Rows(intCounter).Item("GlavniEAN") = True Then
                        GlavniEAN = True
                        Exit For
                    End If
                Next
            End If

            ' IIf stores 1 only when no main code exists yet. For example, the first code added to
            ' an article becomes its main code, and a second one is stored with 0.
            sSQLquery = "Insert into EAN (IDArtikla, EAN, GlavniEAN) Values (" & nudIDArtikla.Value & ",'" & Replace(txtEAN.Text, "'", "''") & "'," & IIf(GlavniEAN = True, 0, 1) & ")"
            myCommand.CommandText = sSQLquery
            myCommand.ExecuteNonQuery()

            ' When the Orderman setting is "1", every row of the Orderman table gets
            ' PotrebanInit=1 after the code list changes.
            If GetSetting("Bratenex", "OM", "Orderman", "0") = "1" Then
                sSQLquery = "UPDATE Orderman SET PotrebanInit=1"
                myCommand.CommandText = sSQLquery
                myCommand.ExecuteNonQuery()
            End If

            txtEAN.Text = ""
            ' The article is reloaded before saving, so btnSpremi_Click works on the refreshed
            ' form.
            PrikaziArtikl(CLng(nudIDArtikla.Value))
            btnSpremi_Click(sender, e)
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3435, "Greška !!!") & vbCrLf & ex.Message, MLString.ml_string(3456, "Dodavanje EAN"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub txtEAN_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the code box runs the whole add handler, guards and confirmation included,
            ' as if the button were clicked.
            btnDodajEAN_Click(sender, e)
        End If
    End Sub

    Private Sub btnBrisiEAN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisiEAN.Click
        If OvaBaza.IsGlavna = False Then Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!")) : Exit Sub

        If nudIDArtikla.Value = 0 Then
            If Not DozvolaOK(20, gUserID, True) Then Exit Sub
        Else
            If Not DozvolaOK(21, gUserID, True) Then Exit Sub
        End If

        'Provjera da je odabran neki EAN
        Dim OdabraniEAN As Boolean = False

        ' The loop only needs to find one selected row, so it stops at the first.
        For intKolona = 0 To dgEAN.RowCount - 1
            If dgEAN.Rows(intKolona).Selected = True Then
                OdabraniEAN = True
                Exit For
            End If
        Next

        If OdabraniEAN = False Then
            Poruka(MLString.ml_string(3449, "ODABERITE EAN"))
            Exit Sub
        End If

        If DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3450, "Jeste li sigurni"), MLString.ml_string(3451, "Brisanje EAN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Try
            Dim sSQLquery As String = ""
            ' Only the first entry of SelectedRows is deleted, even if several rows are selected.
            Dim myCommand As New SqlClient.SqlCommand("DELETE FROM EAN WHERE IDARTIKLA=" & nudIDArtikla.Value & " AND EAN='" & Replace(Convert.ToString(dgEAN.SelectedRows(0).Cells("EAN").Value), "'", "''") & "'", myConnection)
            myCommand.ExecuteNonQuery()
            ' The grid is refreshed before the main-code repair below, so that repair reads the
            ' table, not the grid.
            PrikaziArtikl(nudIDArtikla.Value)

            If GetSetting("Bratenex", "OM", "Orderman", "0") = "1" Then
                sSQLquery = "UPDATE Orderman SET PotrebanInit=1"
                myCommand.CommandText = sSQLquery
                myCommand.ExecuteNonQuery()
            End If

            Dim GlavniEAN As Boolean = False

            Dim Tabela As System.Data.DataTable
            ' If the deleted code was the main one, no remaining row is flagged, and the first row
            ' returned is promoted. When no codes remain, nothing is updated.
            Tabela = SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value, Nothing, True)

            ' traži da li je već glavni EAN
            If Tabela.Rows.Count > 0 Then
                For intCounter = 0 To Tabela.Rows.Count - 1
                    If Tabela.Rows(intCounter).Item("GlavniEAN") = True Then
                        GlavniEAN = True
                        Exit For
                    End If
                Next

                If GlavniEAN = False Then
                    sSQLquery = "UPDATE EAN SET GlavniEAN=1 where IDArtikla=" & nudIDArtikla.Value & " and EAN='" & Replace(Convert.ToString(Tabela.Rows(0).Item("EAN")), "'", "''") & "'"
                    myCommand.CommandText = sSQLquery
                    myCommand.ExecuteNonQuery()
                End If
            End If

            btnSpremi_Click(sender, e)
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3453, "GREŠKA !!!") & vbCrLf & ex.Message, MLString.ml_string(3451, "Brisanje EAN"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnGlavniEan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGlavniEan.Click
        If OvaBaza.IsGlavna = False Then Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!")) : Exit Sub

        If nudIDArtikla.Value = 0 Then
            If Not DozvolaOK(20, gUserID, True) Then Exit Sub
        Else
            If Not DozvolaOK(21, gUserID, True) Then Exit Sub
        End If

        'Provjera da je odabran neki EAN
        Dim OdabraniEAN As Boolean = False

        For intKolona = 0 To dgEAN.RowCount - 1
            If dgEAN.Rows(intKolona).Selected = True Then
                OdabraniEAN = True
                Exit For
            End If
        Next

        If OdabraniEAN = False Then
            Poruka(MLString.ml_string(3449, "ODABERITE EAN"))
            Exit Sub
        End If

        Dim sSQLquery As String = ""
        Dim myCommand As New SqlClient.SqlCommand(sSQLquery, myConnection)

        ' For each selected row, all flags for the article are cleared and then that row's code is
        ' set. With two selected rows, the second pass clears the first, so the last selected row
        ' in grid order ends up as main.
        If dgEAN.RowCount > 0 Then
            For intCounter = 0 To dgEAN.RowCount - 1
                If dgEAN.Rows(intCounter).Selected = True Then
                    sSQLquery = "Update EAN SET GlavniEAN=0 where IDArtikla=" & nudIDArtikla.Value
                    myCommand.CommandText = sSQLquery
                    myCommand.ExecuteNonQuery()
                    sSQLquery = "Update EAN SET GlavniEAN=1 where IDArtikla=" & nudIDArtikla.Value & " and EAN='" & Replace(Convert.ToString(dgEAN.Rows(intCounter).Cells("EAN").Value), "'", "''") & "'"
                    myCommand.CommandText = sSQLquery
                    myCommand.ExecuteNonQuery()
                End If
            Next
        End If
        btnSpremi_Click(sender, e)
    End Sub

    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        ' The value returned by frmFindPLU.FindPLU is placed straight into the numeric field.
        Me.nud_gantner_id_artikla_prekoracenja.Value = frmFindPLU.FindPLU(1, 999, 999, 0, 999, 999, 999, 0, False, 999, Nothing)
    End Sub

    Private Sub dgvArtikliUgo_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvArtikliUgo.ClientSizeChanged

    End Sub

    Private Sub rbProdajni_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbProdajni.CheckedChanged
        ' CheckedChanged also fires when a button is unchecked. Acting only on Checked avoids
        ' running the refresh twice when the choice moves from one radio button to another.
        If rbProdajni.Checked Then
            postavi_thor_fin()
        End If
    End Sub
    ''' <summary>
    ''' Only rbProdajni, rbMenuArtikl and rbSastojak are tested here: vrsta 0 rows fill the list for
    ''' the first two and vrsta 1 rows for rbSastojak. Any other checked button, such as rbUsluga,
    ''' reaches the Else branch and hides the group box. DataSource is assigned before DisplayMember
    ''' and ValueMember in both branches.
    ''' </summary>
    Public Sub postavi_thor_fin()
        gb_grupa_konta.Visible = True
        If rbProdajni.Checked Or rbMenuArtikl.Checked Then
            cbo_grupa_prihoda.DataSource = SelectResult("select id, naziv from grupe_konta where vrsta=0 order by id", Nothing, True)
            gb_grupa_konta.Text = "Konto (grupa) prihoda"
            cbo_grupa_prihoda.DisplayMember = "naziv"
            cbo_grupa_prihoda.ValueMember = "id"
        ElseIf rbSastojak.Checked Then
            cbo_grupa_prihoda.DataSource = SelectResult("select id, naziv from grupe_konta where vrsta=1 order by id", Nothing, True)
            gb_grupa_konta.Text = "Konto (grupa) sirovine i troška"
            cbo_grupa_prihoda.DisplayMember = "naziv"
            cbo_grupa_prihoda.ValueMember = "id"
        Else
            gb_grupa_konta.Visible = False
        End If
    End Sub
    Private Sub rbProizSastojak_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbProizSastojak.CheckedChanged
        If rbProizSastojak.Checked Then
            postavi_thor_fin()
        End If
    End Sub

    Private Sub rbProdajniBIH_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbProdajniBIH.CheckedChanged
        If rbProdajniBIH.Checked Then
            postavi_thor_fin()
        End If
    End Sub

    Private Sub rbUsluga_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbUsluga.CheckedChanged
        If rbUsluga.Checked Then
            postavi_thor_fin()
        End If
    End Sub

    Private Sub rbUslugaHotel_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbUslugaHotel.CheckedChanged
        If rbUslugaHotel.Checked Then
            postavi_thor_fin()
        End If
    End Sub

    Private Sub chkMalaPorcija_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkMalaPorcija.CheckedChanged

    End Sub
End Class
