' Fills the article form's lookup combos from database tables and wires per-control focus, change
' and key handlers. PuniJMJ, PuniOdjele, PuniPoreze and PuniPPPoreze each bind a combo to a
' SelectResult query, pick a starting row, and show a message when the table comes back empty. The
' department sort combo filled by PuniOdjele feeds txtInput_TextChanged, which rebuilds the
' dgvArtikliUgo query on every text change from the search text, the article-type combo and that
' department choice. Most focus handlers select the whole content on entry, and most KeyDown
' handlers turn Enter into a Tab so the user can move through the form by keyboard. Radio and
' check handlers enable or show the controls that depend on them.
Imports System.Data.SqlServerCe
Imports SmartSRVConector.modSRVconector
Imports SmartOffice.modSmartOffice
Partial Public Class frmArtikliUgo
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Binds both unit combos to the JMJ table, showing NazivJMJ and returning IDJMJ, and starts
    ''' each one on its first row.
    ''' </summary>
    Public Sub PuniJMJ()
        Me.cboJMJ.DataSource = modSmartOffice.SelectResult("Select * from JMJ", Nothing, True)
        Me.cboJMJ.DisplayMember = "NazivJMJ"
        Me.cboJMJ.ValueMember = "IDJMJ"
        ' An empty JMJ table shows a message and leaves the sub before cboJMJDodatno is bound, so
        ' that combo stays without a data source in that case.
        If Me.cboJMJ.Items.Count > 0 Then
            Me.cboJMJ.SelectedIndex = 0
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3377, "Unesite jedinične mjere!"), ml_string(544, "Artikli"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' This is a second query rather than the first result reused, so the two combos hold
        ' separate tables and do not share a current row.
        Me.cboJMJDodatno.DataSource = SelectResult("Select * from JMJ", Nothing, True)
        Me.cboJMJDodatno.DisplayMember = "NazivJMJ"
        Me.cboJMJDodatno.ValueMember = "IDJMJ"
        ' Index 0 is set without checking the count, which relies on the emptiness check made on
        ' the first query.
        Me.cboJMJDodatno.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Binds cboOdjel to all departments ordered by name, then cboSortOdjeli to the same
    ''' departments plus an extra -1 row used as the search filter.
    ''' </summary>
    Public Sub PuniOdjele()
        Dim dt As DataTable = Nothing
        dt = modSmartOffice.SelectResult("Select * from Odjeli order by Naziv", Nothing, True)
        Me.cboOdjel.DataSource = dt
        Me.cboOdjel.DisplayMember = "Naziv"
        Me.cboOdjel.ValueMember = "ID"
        ' When there are no departments, the message is shown and the sub exits before
        ' cboSortOdjeli is bound, so the search combo stays empty.
        If Me.cboOdjel.Items.Count > 0 Then
            Me.cboOdjel.SelectedIndex = 0
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3446, "Unesite odjele!"), ml_string(544, "Artikli"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The UNION ALL adds a synthetic row with ID -1 and the text 'SVI ODJELI', taken from
        ' Config. Ordering by ID places it before any department whose ID is 0 or above.
        dt = modSmartOffice.SelectResult("Select ID,Naziv from Odjeli UNION ALL Select -1 as ID, 'SVI ODJELI' as Naziv from Config order by ID", Nothing, True)
        Me.cboSortOdjeli.DataSource = dt
        Me.cboSortOdjeli.DisplayMember = "Naziv"
        Me.cboSortOdjeli.ValueMember = "ID"
        ' Starting on -1 means the search in txtInput_TextChanged begins without a department
        ' condition.
        Me.cboSortOdjeli.SelectedValue = -1
    End Sub
    ''' <summary>
    ''' Binds cboPorez and cboPorez2 to the POREZIPDV table ordered by ID and tries to start both on
    ''' the fifth row.
    ''' </summary>
    Public Sub PuniPoreze()
        Me.cboPorez.DataSource = modSmartOffice.SelectResult("Select * from POREZIPDV order by ID", Nothing, True)
        Me.cboPorez.DisplayMember = "Naziv"
        Me.cboPorez.ValueMember = "ID"
        If Me.cboPorez.Items.Count > 0 Then
            Try
                ' Index 4 is the fifth row in ID order. If the assignment throws, for example when
                ' there are fewer than five rows, the catch ignores it and the selection stays as
                ' the binding left it.
                Me.cboPorez.SelectedIndex = 4
            Catch ex As Exception
            End Try

        Else
            ' Unlike PuniJMJ, this branch does not exit, so cboPorez2 is still bound and checked
            ' when cboPorez is empty.
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3376, "Unesite poreze PDV!"), ml_string(544, "Artikli"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' The second combo gets its own query result, so choosing a rate in one does not move the
        ' other.
        Me.cboPorez2.DataSource = modSmartOffice.SelectResult("Select * from POREZIPDV order by ID", Nothing, True)
        Me.cboPorez2.DisplayMember = "Naziv"
        Me.cboPorez2.ValueMember = "ID"
        If Me.cboPorez2.Items.Count > 0 Then
            Try
                Me.cboPorez2.SelectedIndex = 4
            Catch ex As Exception
            End Try

        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3376, "Unesite poreze PDV!"), ml_string(544, "Artikli"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    ''' <summary>
    ''' Binds cboPP to the POREZIPP table in ID order and starts on its first row. An empty table
    ''' only produces a message.
    ''' </summary>
    Public Sub PuniPPPoreze()
        Me.cboPP.DataSource = modSmartOffice.SelectResult("Select * from POREZIPP order by ID", Nothing, True)
        Me.cboPP.DisplayMember = "Naziv"
        Me.cboPP.ValueMember = "ID"
        If Me.cboPP.Items.Count > 0 Then
            Me.cboPP.SelectedIndex = 0
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3477, "Unesite poreze PP!"), ml_string(544, "Artikli"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

#Region "GetFocus"
    ''' <summary>
    ''' Each GotFocus handler with a body selects from position 0 for the text's length, so typing
    ''' replaces the old value. With empty text, Len gives 0 and the call just places the caret.
    ''' Handlers with empty bodies leave the control's default focus behaviour unchanged.
    ''' </summary>
    Private Sub txtSifraBarcode_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSifraBarcode.GotFocus
        txtSifraBarcode.Select(0, Len(txtSifraBarcode.Text))
    End Sub

    Private Sub txtNazivArtikla_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNazivArtikla.GotFocus
        txtNazivArtikla.Select(0, Len(txtNazivArtikla.Text))
    End Sub

    Private Sub txtNazivKasa_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNazivKasa.GotFocus
        txtNazivKasa.Select(0, Len(txtNazivKasa.Text))
    End Sub
    Private Sub txtStraniNaziv_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStraniNaziv.GotFocus
        txtStraniNaziv.Select(0, Len(txtStraniNaziv.Text))
    End Sub
    Private Sub cboJMJ_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboJMJ.GotFocus
    End Sub
    Private Sub txtOpisJela_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpisJela.GotFocus
        txtOpisJela.Select(0, Len(txtOpisJela.Text))
    End Sub

    Private Sub cboOdjel_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOdjel.GotFocus

    End Sub

    Private Sub cboPorez_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPorez.GotFocus

    End Sub

    Private Sub cboPP_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPP.GotFocus

    End Sub

    Private Sub nudRokUpotrebe_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudRokUpotrebe.GotFocus
        ' On a numeric control this highlights the shown text, so a newly typed number replaces
        ' the value instead of being inserted into it.
        nudRokUpotrebe.Select(0, Len(nudRokUpotrebe.Text))
    End Sub

    Private Sub nudKalo_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKalo.GotFocus
        nudKalo.Select(0, Len(nudKalo.Text))
    End Sub

    Private Sub nudPrinter_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudPrinter.GotFocus
        nudPrinter.Select(0, Len(nudPrinter.Text))
    End Sub

    Private Sub nudOpcija1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudOpcija1.GotFocus
        nudOpcija1.Select(0, Len(nudOpcija1.Text))
    End Sub
    Private Sub txtOpcija1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpcija1.GotFocus
        txtOpcija1.Select(0, Len(txtOpcija1.Text))
    End Sub
    Private Sub nudOpcija2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudOpcija2.GotFocus
        nudOpcija2.Select(0, Len(nudOpcija2.Text))
    End Sub
    Private Sub txtOpcija2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpcija2.GotFocus
        txtOpcija2.Select(0, Len(txtOpcija2.Text))
    End Sub
    Private Sub nudOpcija3_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudOpcija3.GotFocus
        nudOpcija3.Select(0, Len(nudOpcija3.Text))
    End Sub
    Private Sub txtOpcija3_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpcija3.GotFocus
        txtOpcija3.Select(0, Len(txtOpcija3.Text))
    End Sub
    Private Sub nudOpcija4_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudOpcija4.GotFocus
        nudOpcija4.Select(0, Len(nudOpcija4.Text))
    End Sub
    Private Sub txtOpcija4_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpcija4.GotFocus
        txtOpcija4.Select(0, Len(txtOpcija4.Text))
    End Sub
    Private Sub nudOpcija5_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudOpcija5.GotFocus
        nudOpcija5.Select(0, Len(nudOpcija5.Text))
    End Sub
    Private Sub txtOpcija5_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpcija5.GotFocus
        txtOpcija5.Select(0, Len(txtOpcija5.Text))
    End Sub
    Private Sub cboSortVrstaArtikla_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSortVrstaArtikla.GotFocus
    End Sub
    Private Sub txtInput_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput.GotFocus
    End Sub
    Private Sub rbProizSastojak_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbProizSastojak.GotFocus
    End Sub
    Private Sub rbMenuArtikl_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbMenuArtikl.GotFocus
    End Sub
    Private Sub rbAktivanDA_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbAktivanDA.GotFocus
    End Sub
    Private Sub rbAktivanNE_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbAktivanNE.GotFocus
    End Sub

    Private Sub chkSlike_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSlike.GotFocus
    End Sub

    Private Sub rbOmanDa_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbOmanDa.GotFocus
    End Sub
#End Region

#Region "LostFocus"
    ''' <summary>
    ''' The lookup runs only while nudIDArtikla is 0. The code is trimmed first, so " 123 " is
    ''' passed as "123", and mIDArtikla's result goes straight to PrikaziArtikl. When nudIDArtikla
    ''' is not 0, leaving the field does nothing.
    ''' </summary>
    Private Sub txtSifraBarcode_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSifraBarcode.LostFocus
        If nudIDArtikla.Value = 0 Then
            PrikaziArtikl(mIDArtikla(Trim(txtSifraBarcode.Text)))
        End If
    End Sub

    ''' <summary>
    ''' The LostFocus handlers from here on have no body and no effect. Only the barcode field
    ''' reacts to losing focus.
    ''' </summary>
    Private Sub txtNazivArtikla_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNazivArtikla.LostFocus

    End Sub

    Private Sub txtNazivKasa_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNazivKasa.LostFocus

    End Sub
    Private Sub txtStraniNaziv_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStraniNaziv.LostFocus

    End Sub
    Private Sub cboJMJ_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboJMJ.LostFocus

    End Sub
    Private Sub txtOpisJela_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpisJela.LostFocus

    End Sub

    Private Sub cboOdjel_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOdjel.LostFocus

    End Sub

    Private Sub cboPorez_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPorez.LostFocus

    End Sub

    Private Sub cboPP_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPP.LostFocus

    End Sub

    Private Sub nudRokUpotrebe_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudRokUpotrebe.LostFocus

    End Sub

    Private Sub nudKalo_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKalo.LostFocus

    End Sub

    Private Sub nudPrinter_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudPrinter.LostFocus

    End Sub

    Private Sub nudOpcija1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudOpcija1.LostFocus

    End Sub
    Private Sub txtOpcija1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpcija1.LostFocus

    End Sub
    Private Sub nudOpcija2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudOpcija2.LostFocus

    End Sub
    Private Sub txtOpcija2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpcija2.LostFocus

    End Sub
    Private Sub nudOpcija3_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudOpcija3.LostFocus

    End Sub
    Private Sub txtOpcija3_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpcija3.LostFocus

    End Sub
    Private Sub nudOpcija4_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudOpcija4.LostFocus

    End Sub
    Private Sub txtOpcija4_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpcija4.LostFocus

    End Sub
    Private Sub nudOpcija5_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudOpcija5.LostFocus

    End Sub
    Private Sub txtOpcija5_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpcija5.LostFocus

    End Sub
    Private Sub cboSortVrstaArtikla_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSortVrstaArtikla.LostFocus
    End Sub
    Private Sub txtInput_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput.LostFocus

    End Sub

#End Region

#Region "Svi TextChanged"
    ''' <summary>
    ''' These change handlers are empty. Only txtInput and the radio and check handlers below act on
    ''' changes.
    ''' </summary>
    Private Sub txtNazivArtikla_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNazivArtikla.TextChanged

    End Sub

    Private Sub txtStraniNaziv_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStraniNaziv.TextChanged

    End Sub

    Private Sub cboJMJ_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboJMJ.SelectedIndexChanged

    End Sub

    Private Sub nudRokUpotrebe_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudRokUpotrebe.ValueChanged

    End Sub

    Private Sub nudKalo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKalo.ValueChanged

    End Sub

    Private Sub nudPrinter_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudPrinter.ValueChanged

    End Sub

    Private Sub txtOpcija2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpcija2.TextChanged

    End Sub
    Private Sub txtOpcija3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpcija3.TextChanged

    End Sub
    Private Sub txtOpcija4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpcija4.TextChanged

    End Sub
    Private Sub txtOpcija5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpcija5.TextChanged

    End Sub

    ''' <summary>
    ''' Rebuilds the article list shown in dgvArtikliUgo on every change of the search text. It
    ''' filters by name substring, article type from cboSortVrstaArtikla and, optionally,
    ''' department.
    ''' </summary>
    Private Sub txtInput_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInput.TextChanged
        Dim sUslov, sUslovOdjel As String
        sUslovOdjel = ""
        ' -1 is the 'SVI ODJELI' row added in PuniOdjele and means no department filter. Any other
        ' value, when one is set, is appended as a numeric Odjel condition.
        If Me.cboSortOdjeli.SelectedValue IsNot Nothing AndAlso Me.cboSortOdjeli.SelectedValue <> -1 Then
            ' The condition starts with " and " and is appended after the closing parenthesis of
            ' the type clause, so it applies to every type alternative. Department 3 gives " and
            ' Odjel=3".
            sUslovOdjel = " and Odjel=" & Me.cboSortOdjeli.SelectedValue
        End If
        ' SelectedIndex 0 is the unrestricted choice. It produces "vrsta < 9 or vrsta = 11 or
        ' vrsta=22 )", whose closing parenthesis matches the "( vrsta " opened in the query.
        If Me.cboSortVrstaArtikla.SelectedIndex - 1 = -1 Then
            sUslov = "< 9 or vrsta = 11 or vrsta=22 )"
        Else
            Dim intVrsta As Integer = -1
            ' Index 8 maps to type 11 instead of 7. Every other index maps to index minus 1, so
            ' index 3 searches vrsta = 2. With nothing selected, SelectedIndex is -1, which gives
            ' vrsta = -2.
            If Me.cboSortVrstaArtikla.SelectedIndex - 1 = 7 Then
                intVrsta = 11
            Else
                intVrsta = Me.cboSortVrstaArtikla.SelectedIndex - 1
            End If
            sUslov = " = " & intVrsta & " ) "
        End If
        ' Single quotes in the search text are doubled, so O'Neil becomes O''Neil inside the LIKE
        ' literal, and the text is wrapped in % so it matches anywhere in Naziv. A full example is
        ' "... where (Naziv like '%ab%') and ( vrsta = 2 )  and Odjel=3".
        Me.dgvArtikliUgo.DataSource = SelectResult("Select ID,Naziv from Artikli where (Naziv like '%" & Replace(Me.txtInput.Text, "'", "''") & "%') and ( vrsta " & sUslov & sUslovOdjel, Nothing, True)
        ' Focus is returned to the search box after the grid is rebound, so the user can keep
        ' typing.
        Me.txtInput.Select()
    End Sub

    ''' <summary>
    ''' Only the radio that becomes checked acts. The unchecking event on the other radio of the
    ''' pair does nothing, so cboPP is enabled by rbPPDa and disabled by rbPPNe.
    ''' </summary>
    Private Sub rbPPDa_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPPDa.CheckedChanged
        If Me.rbPPDa.Checked = True Then Me.cboPP.Enabled = True
    End Sub
    Private Sub rbPPNe_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPPNe.CheckedChanged
        If Me.rbPPNe.Checked = True Then Me.cboPP.Enabled = False
    End Sub
    Private Sub rbAktivanDA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbAktivanDA.CheckedChanged
        ' In a single-line If, both statements after Then depend on the condition, so the two
        ' pictures switch together and exactly one of them is shown.
        If Me.rbAktivanDA.Checked = True Then Me.picAktivan.Visible = True : Me.picNeaktivan.Visible = False
    End Sub
    Private Sub rbAktivanNE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbAktivanNE.CheckedChanged
        If Me.rbAktivanNE.Checked = True Then Me.picAktivan.Visible = False : Me.picNeaktivan.Visible = True
    End Sub
#End Region

#Region "KeyDown"
    Private Sub txtSifraBarcode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSifraBarcode.KeyDown
        ' Enter is replaced by sending a Tab character, which moves focus to the next control in
        ' tab order. The same pattern is repeated in the KeyDown handlers below.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub txtNazivArtikla_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNazivArtikla.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))
        ' F2 copies the article name into the till name field, overwriting whatever it held.
        If e.KeyCode = Keys.F2 Then Me.txtNazivKasa.Text = Me.txtNazivArtikla.Text
    End Sub

    Private Sub txtNazivKasa_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNazivKasa.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub txtStraniNaziv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtStraniNaziv.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))
    End Sub
    Private Sub cboJMJ_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboJMJ.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))
    End Sub
    Private Sub cboOdjel_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboOdjel.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))
    End Sub
    Private Sub cboPorez_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPorez.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))
    End Sub
    Private Sub cboPP_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPP.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub nudRokUpotrebe_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudRokUpotrebe.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub nudKalo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudKalo.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub nudPrinter_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudPrinter.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub nudOpcija1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudOpcija1.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))
    End Sub
    Private Sub nudOpcija2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudOpcija2.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))
    End Sub
    Private Sub nudOpcija3_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudOpcija3.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))
    End Sub
    Private Sub nudOpcija4_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudOpcija4.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))
    End Sub
    Private Sub nudOpcija5_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudOpcija5.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub txtInput_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInput.KeyDown
        ' The Up and Down arrows move focus into the result grid so the user can browse matches
        ' without the mouse.
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then dgvArtikliUgo.Select()
    End Sub
    Private Sub rbPice_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbPice.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))
    End Sub
    Private Sub rbHrana_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbHrana.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))
    End Sub
    Private Sub rbPPDa_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbPPDa.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))
    End Sub
    ''' <summary>
    ''' This handler checks no key: any key pressed on rbPPNe, including Enter, jumps to
    ''' nudRokUpotrebe with its whole text selected.
    ''' </summary>
    Private Sub rbPPNe_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbPPNe.KeyDown
        Me.nudRokUpotrebe.Select(0, Len(Me.nudRokUpotrebe.Text))
        Me.nudRokUpotrebe.Focus()
    End Sub
    Private Sub chkUskladjenje_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkUskladjenje.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))
    End Sub
    Private Sub rbProdajni_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbProdajni.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))
    End Sub
    ''' <summary>
    ''' The handler is wired to rbUsluga despite its name.
    ''' </summary>
    Private Sub rbTrosakUsluga_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbUsluga.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))
    End Sub
    ''' <summary>
    ''' This uses Click rather than CheckedChanged, so setting rbSastojak.Checked from code does not
    ''' tick chkUskladjenje. Only a click that leaves rbSastojak checked does.
    ''' </summary>
    Private Sub rbSastojak_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbSastojak.Click
        If rbSastojak.Checked = True Then
            Me.chkUskladjenje.Checked = True
        End If
    End Sub
    Private Sub rbSastojak_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbSastojak.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))
    End Sub
    Private Sub rbProizSastojak_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbProizSastojak.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))
    End Sub
    Private Sub rbMenuArtikl_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbMenuArtikl.CheckedChanged
        ' postavi_thor_fin runs only when rbMenuArtikl becomes checked, not when it is unchecked.
        If rbMenuArtikl.Checked = True Then postavi_thor_fin()
    End Sub
    Private Sub rbMenuArtikl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbMenuArtikl.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))
    End Sub
    Private Sub rbAktivanDA_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbAktivanDA.KeyDown
        ' Any key pressed on either activity radio moves focus straight to btnSpremi, skipping the
        ' Enter-to-Tab pattern.
        Me.btnSpremi.Focus()
    End Sub
    Private Sub rbAktivanNE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbAktivanNE.KeyDown
        Me.btnSpremi.Focus()
    End Sub
    ''' <summary>
    ''' The picture buttons appear only while chkSlike is ticked. Unticking hides both buttons and
    ''' also clears the image in picKasa, while ticking again does not restore that image.
    ''' </summary>
    Private Sub chkSlike_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSlike.CheckedChanged
        If Me.chkSlike.Checked = True Then
            Me.btnSlike.Visible = True
            Me.btnBrisiSliku.Visible = True
        Else
            Me.btnSlike.Visible = False
            Me.btnBrisiSliku.Visible = False
            Me.picKasa.Image = Nothing
        End If
    End Sub
    Private Sub chkSlike_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkSlike.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))
    End Sub
    Private Sub rbOmanNe_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbOmanNe.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))
    End Sub
    Private Sub rbOmanDa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbOmanDa.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))
    End Sub
#End Region

End Class
