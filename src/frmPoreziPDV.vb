' Maintains VAT rates in the PoreziPDV table. When mAzurirajMaticneDrugeDrzave is set, it also
' maintains rates of other countries in PoreziPDV_Drzave and links between a local rate and a
' foreign rate in PoreziPDV_Mapiranje. Each area follows the same cycle: a grid is filled from the
' database, clicking a row copies it into locked edit fields and unlocks them, and a save button
' runs an INSERT or UPDATE on the shared myConnection. After the save the grid is refilled and the
' fields are reset. Form state, not a separate flag, picks the statement: on the first tab an
' enabled nudID means a new row, and on the second tab a zero nudID2 means a new row. Every write
' first requires OvaBaza.IsGlavna and a DozvolaOK permission, and a stored Aplikacija setting of
' "1" keeps the new, save and delete buttons disabled.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Public Class frmPoreziPDV

    ''' <summary>
    ''' Selecting the whole text on focus makes a typed value replace the old one rather than be
    ''' inserted into it. Every edit field below repeats this pattern.
    ''' </summary>
    Private Sub nudPDVStopa_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPDVStopa.GotFocus
        nudPDVStopa.Select(0, Len(nudPDVStopa.Text))
    End Sub

    ''' <summary>
    ''' Key code 13 is Enter, and sending Chr(9) turns it into a Tab keystroke, so Enter moves to
    ''' the next control in tab order. Every field's KeyDown handler below does the same.
    ''' </summary>
    Private Sub nudPDVStopa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudPDVStopa.KeyDown
        If e.KeyCode = 13 Then SendKeys.Send(Chr(9))
    End Sub

    ''' <summary>
    ''' The second rate is recomputed from the PDV rate through PreracunajStopu each time focus
    ''' leaves this field. A value typed by hand into nudPrerStopa is overwritten whenever the user
    ''' passes through nudPDVStopa again.
    ''' </summary>
    Private Sub nudPDVStopa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPDVStopa.LostFocus
        nudPrerStopa.Value = modSmartOffice.PreracunajStopu(nudPDVStopa.Value)
    End Sub

    Private Sub nudPDVStopa_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudPDVStopa.ValueChanged

    End Sub

    Private Sub nudPrerStopa_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPrerStopa.GotFocus
        nudPrerStopa.Select(0, Len(nudPrerStopa.Text))
    End Sub

    Private Sub nudPrerStopa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudPrerStopa.KeyDown
        If e.KeyCode = 13 Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub nudPrerStopa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPrerStopa.LostFocus
    End Sub

    Private Sub nudPrerStopa_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudPrerStopa.ValueChanged

    End Sub

    Private Sub txtNaziv_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNaziv.GotFocus
        txtNaziv.Select(0, Len(txtNaziv.Text))
    End Sub

    Private Sub txtNaziv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNaziv.KeyDown
        If e.KeyCode = 13 Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub txtNaziv_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNaziv.LostFocus
    End Sub

    Private Sub txtNaziv_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNaziv.TextChanged

    End Sub

    Private Sub txtKategorija_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKategorija.GotFocus
        txtKategorija.Select(0, Len(txtKategorija.Text))
    End Sub

    Private Sub txtKategorija_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKategorija.KeyDown
        If e.KeyCode = 13 Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub txtKategorija_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKategorija.LostFocus
    End Sub

    Private Sub txtKategorija_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKategorija.TextChanged

    End Sub

    Private Sub nudID_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudID.GotFocus
        nudID.Select(0, Len(nudID.Text))
    End Sub

    Private Sub nudID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudID.KeyDown
        If e.KeyCode = 13 Then SendKeys.Send(Chr(9))
    End Sub

    ''' <summary>
    ''' Leaving the ID field looks the ID up in PoreziPDV. If a row exists, its values fill the form
    ''' and the ID field is locked, which switches btnSpremi from insert to update. Typing an
    ''' existing ID during a new entry therefore turns the entry into an edit of that row.
    ''' </summary>
    Private Sub nudID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudID.LostFocus
        Dim sSQL As String
        Dim oDT As DataTable

        oDT = New DataTable
        Try
            ' The ID comes from a numeric control, so it is concatenated directly into the query
            ' text.
            sSQL = "SELECT * from PoreziPDV where ID = " & nudID.Value

            oDT = modSmartOffice.SelectResult(sSQL, Nothing, True)

            ' With no matching row the typed values stay and nudID stays enabled, so a later save
            ' inserts a new row under this ID.
            If oDT.Rows.Count = 0 Then
                oDT = Nothing

            Else
                nudPDVStopa.Value = oDT.Rows(0).Item("Stopa")
                nudPrerStopa.Value = oDT.Rows(0).Item("PrerStopa")
                txtNaziv.Text = oDT.Rows(0).Item("Naziv")
                txtKategorija.Text = oDT.Rows(0).Item("Kategorija")
                txtNazivRacun.Text = oDT.Rows(0).Item("NazivRacun")
                txtVanjskiID.Text = oDT.Rows(0).Item("VanjskiID")
                ' Neoporezivo is read as a bit, and CBool turns 1 into True and 0 into False.
                ' Setting Checked raises chkNeoporezivo_CheckedChanged, which shows or hides the
                ' note field.
                chkNeoporezivo.Checked = CBool(oDT.Rows(0).Item("Neoporezivo"))
                txtNeoporNapomena.Text = oDT.Rows(0).Item("NeoporNapomena")
                ' Aktivno is held by the pair of radio buttons. Checking one of them clears the
                ' other, so only the one that should be on is set.
                If oDT.Rows(0).Item("Aktivno") = True Then
                    rb_da.Checked = True
                Else
                    rb_ne.Checked = True
                End If
                ' Locking the ID is what makes btnSpremi_Click take its UPDATE branch for this
                ' record.
                nudID.Enabled = False


            End If
        Catch ex As Exception
            ' Any failure, including a column value that cannot be assigned, ends here. Fields set
            ' before the failing line keep their new values.
            Poruka(MLString.ml_string(4862, "GREŠKA PRI PRIKAZU POREZA !"))
        End Try

        oDT = Nothing : sSQL = Nothing
    End Sub

    Private Sub nudID_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudID.ValueChanged

    End Sub

    ''' <summary>
    ''' Escape acts in two stages. While the edit fields are unlocked it cancels the edit by locking
    ''' and clearing them, and only when they are already locked does it close the form.
    ''' </summary>
    Private Sub frmPoreziPDV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Windows.Forms.Keys.Escape Then
            If Me.nudPDVStopa.Enabled = True Then
                Call DisableKontrole() : Call Postavi()
                Me.btnNoviUnos.Focus()
            Else
                Me.Close()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Fields start locked and empty, and the grid is filled before any button state is adjusted.
    ''' </summary>
    Private Sub frmPoreziPDV_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call DisableKontrole() : Call Postavi() : Call NapuniPorez()
        ' The note field stays hidden until chkNeoporezivo is checked.
        Me.txtNeoporNapomena.Visible = False

        ' An Aplikacija setting of "1" leaves the form read-only. Otherwise only a new entry is
        ' allowed until a row is selected.
        If GetSetting("Bratenex", "OM", "Aplikacija", "1") = "1" Then
            Me.btnBrisi.Enabled = False
            Me.btnSpremi.Enabled = False
            Me.btnNoviUnos.Enabled = False
        Else
            Me.btnBrisi.Enabled = False
            Me.btnSpremi.Enabled = False
            Me.btnNoviUnos.Enabled = True
        End If

        Try
            ' Without the flag, both foreign-country tabs are removed and only the local VAT tab
            ' stays.
            If mAzurirajMaticneDrugeDrzave = False Then

                Me.TabControl1.TabPages.Remove(TabPage2)
                Me.TabControl1.TabPages.Remove(TabPage3)


            Else
                ' Removing and re-adding each page places TabPage2 and then TabPage3 at the end of
                ' the tab strip in that order.
                Me.TabControl1.TabPages.Remove(TabPage2)
                Me.TabControl1.TabPages.Add(TabPage2)

                Me.TabControl1.TabPages.Remove(TabPage3)
                Me.TabControl1.TabPages.Add(TabPage3)

                If GetSetting("Bratenex", "OM", "Aplikacija", "1") = "1" Then
                    Me.btnBrisi2.Enabled = False
                    Me.btnSpremi2.Enabled = False
                    Me.btnNoviUnos2.Enabled = False
                Else
                    Me.btnBrisi2.Enabled = False
                    Me.btnSpremi2.Enabled = False
                    Me.btnNoviUnos2.Enabled = True
                End If


                ' Both country lists leave out the country whose ID is mDrzava and are ordered by
                ' ID. Each combo gets its own query result, so selecting in one does not move the
                ' other.
                Me.cboDrzavaPovezivanja.DataSource = SelectResult("Select id,Drzava from Drzave where ID<>" & mDrzava & " order by ID", Nothing, True)
                Me.cboDrzavaPovezivanja.DisplayMember = "Drzava"
                Me.cboDrzavaPovezivanja.ValueMember = "ID"


                Me.cboDrzavaPovezivanja2.DataSource = SelectResult("Select id,Drzava from Drzave where ID<>" & mDrzava & " order by ID", Nothing, True)
                Me.cboDrzavaPovezivanja2.DisplayMember = "Drzava"
                Me.cboDrzavaPovezivanja2.ValueMember = "ID"

                ' Each exception in this Try block is caught with no message, so a failure here
                ' skips the remaining setup steps of the block.
                Call DisableKontrole2()
                Call Postavi2()

            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Resets the first tab to an empty, non-editing state. The ID is set to 0, which only a new
    ''' entry or a grid click replaces.
    ''' </summary>
    Private Sub Postavi()
        nudID.Value = 0.0
        nudPDVStopa.Value = 0.0
        nudPrerStopa.Value = 0.0
        txtNaziv.Clear()
        txtKategorija.Clear()
        txtNazivRacun.Clear()
        txtVanjskiID.Clear()
        btnBrisi.Enabled = False
        btnSpremi.Enabled = False
        ' The new button is enabled exactly when the Aplikacija setting is anything other than
        ' "1".
        btnNoviUnos.Enabled = GetSetting("Bratenex", "OM", "Aplikacija", "1") <> "1"
        btnOdustani.Enabled = True

    End Sub

    ''' <summary>
    ''' Resets the foreign-country tab. The 0 in nudID2 is what btnSpremi2_Click reads as a new
    ''' entry.
    ''' </summary>
    Private Sub Postavi2()
        nudID2.Value = 0.0
        nudPDVStopa2.Value = 0.0
        txtNaziv2.Clear()
        txtKategorija2.Clear()
        txtNazivRacun2.Clear()
        txtVanjskiID2.Clear()
        btnBrisi2.Enabled = False
        btnSpremi2.Enabled = False
        btnNoviUnos2.Enabled = True
        btnOdustani2.Enabled = True
    End Sub
    ''' <summary>
    ''' Prepares a new local rate by proposing the next free ID, clearing the fields and unlocking
    ''' nudID. The unlocked ID is the state btnSpremi_Click treats as an insert.
    ''' </summary>
    Private Sub PostaviNoviUnos()
        Dim sSQL As String
        Dim oDT As DataTable
        oDT = New DataTable

        Try
            sSQL = "SELECT Max(ID) from PoreziPDV"
            oDT = modSmartOffice.SelectResult(sSQL, Nothing, True)

            ' Max over an empty table gives NULL, so the first ID becomes 1. If the highest stored
            ' ID is 7, the proposal is 8.
            If IsDBNull(oDT.Rows(0).Item(0)) Then
                nudID.Value = 1
            Else
                nudID.Value = oDT.Rows(0).Item(0) + 1
            End If

        Catch ex As Exception
            ' If the query fails, nudID keeps its previous value, and the clearing below still
            ' runs.
            Poruka(MLString.ml_string(4863, "GREŠKA PRI PRIKAZU SLIJEDEĆEG POREZA !"))
        End Try
        oDT = Nothing : sSQL = Nothing

        nudPDVStopa.Value = 0.0
        nudPrerStopa.Value = 0.0
        txtNaziv.Clear()
        txtKategorija.Clear()
        txtNazivRacun.Clear()
        txtVanjskiID.Clear()
        btnBrisi.Enabled = False
        btnSpremi.Enabled = True
        btnNoviUnos.Enabled = False
        btnOdustani.Enabled = True
        ' The ID stays editable so the user can change the proposal. Leaving the field runs
        ' nudID_LostFocus, which may load an existing row instead.
        nudID.Enabled = True
        nudID.Select(0, Len(nudID.Value))
        nudID.Focus()

    End Sub


    ''' <summary>
    ''' New entries are only allowed on the main database. Otherwise the message is shown and
    ''' nothing is unlocked.
    ''' </summary>
    Private Sub btnNoviUnos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNoviUnos.Click

        If OvaBaza.IsGlavna = False Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            System.Windows.Forms.Application.DoEvents()
        Else
            Call PostaviNoviUnos()
            Call EnableKontrole()
            txtNeoporNapomena.Visible = False
        End If


    End Sub

    Private Sub PorezPDVDataGridView_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPorezPDV.CellContentClick

    End Sub

    ''' <summary>
    ''' Copies the selected row into the edit fields and opens it for editing. It also fills the
    ''' mapping tab's header fields and its mapping grid.
    ''' </summary>
    Private Sub dgvPorezPDV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvPorezPDV.Click
        Dim oDT As DataTable

        If Me.dgvPorezPDV.Rows.Count = 0 Then

        Else
            ' A click on an empty grid area can leave no row selected, and then the handler stops
            ' here.
            If Me.dgvPorezPDV.SelectedRows.Count = 0 Then
                Exit Sub
            End If
            ' The row is read again from the table because the grid query lacks Neoporezivo and
            ' NeoporNapomena. Reading it again also supplies the current Aktivno value.
            oDT = SelectResult("Select * from PoreziPDV where ID=" & Me.dgvPorezPDV.SelectedRows(0).Cells("broj").Value, Nothing, True)
            If oDT.Rows.Count = 0 Then
                oDT = Nothing
                Exit Sub
            End If

            If Me.dgvPorezPDV.RowCount > 0 Then
                Call EnableKontrole()

                ' nudID1, nudStopa1 and txtNaziv1 belong to the mapping tab. btnSpremi1_Click
                ' relies on nudID1 being non-zero.
                Me.nudID.Value = Me.dgvPorezPDV.SelectedRows(0).Cells("broj").Value
                Me.nudID1.Value = Me.dgvPorezPDV.SelectedRows(0).Cells("broj").Value

                Me.nudPDVStopa.Value = Me.dgvPorezPDV.SelectedRows(0).Cells("Stopa").Value
                Me.nudStopa1.Value = Me.dgvPorezPDV.SelectedRows(0).Cells("Stopa").Value
                Me.nudPrerStopa.Value = Me.dgvPorezPDV.SelectedRows(0).Cells("Prer_Stopa").Value
                Me.txtNaziv.Text = Me.dgvPorezPDV.SelectedRows(0).Cells("Naziv").Value
                Me.txtNaziv1.Text = Me.dgvPorezPDV.SelectedRows(0).Cells("Naziv").Value
                Me.txtKategorija.Text = Me.dgvPorezPDV.SelectedRows(0).Cells("Kategorija").Value
                Me.txtNazivRacun.Text = Me.dgvPorezPDV.SelectedRows(0).Cells("NazivRacun").Value
                Me.txtVanjskiID.Text = Me.dgvPorezPDV.SelectedRows(0).Cells("VanjskiID").Value
                ' These three values come from oDT and not from the grid cells, because
                ' NapuniPorez does not select the first two.
                Me.chkNeoporezivo.Checked = CBool(oDT.Rows(0).Item("Neoporezivo"))
                Me.txtNeoporNapomena.Text = oDT.Rows(0).Item("NeoporNapomena")

                If oDT.Rows(0).Item("Aktivno") = True Then
                    Me.rb_da.Checked = True
                Else
                    Me.rb_ne.Checked = True
                End If

                ' EnableKontrole unlocked the ID field above, and it is locked again here so that
                ' a save updates this row instead of inserting.
                nudID.Enabled = False

                ' In read-only mode the fields still show the values, but no button allows saving
                ' or deleting.
                If GetSetting("Bratenex", "OM", "Aplikacija", "1") = "1" Then
                    Me.btnBrisi.Enabled = False
                    Me.btnSpremi.Enabled = False
                    Me.btnNoviUnos.Enabled = False
                Else
                    Me.btnBrisi.Enabled = True
                    Me.btnSpremi.Enabled = True
                    Me.btnNoviUnos.Enabled = False
                End If

                ' This must run after nudID is set, because the mapping query filters on
                ' nudID.Value.
                Call PuniPorezMapiranje()

                Me.nudPDVStopa.Select(0, Len(nudPDVStopa.Text))
                Me.nudPDVStopa.Focus()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Saves the first tab, choosing INSERT when nudID is enabled and UPDATE when it is locked. On
    ''' success the grid is refilled and the fields are reset.
    ''' </summary>
    Private Sub btnSpremi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSpremi.Click

        If OvaBaza.IsGlavna = False Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            System.Windows.Forms.Application.DoEvents()
            Exit Sub

        End If

        ' A new entry, with the ID field still enabled, is checked against permission 8 and an
        ' edit against permission 9.
        If Me.nudID.Enabled Then
            If Not DozvolaOK(8, gUserID, True) Then Exit Sub

        Else
            If Not DozvolaOK(9, gUserID, True) Then Exit Sub
        End If

        ' ID 99 is refused as reserved, and focus goes back to the ID field so another number can
        ' be typed.
        If Me.nudID.Value = 99 Then
            XtraMessageBox.Show(MLString.ml_string(4864, "BROJ POREZA 99 JE REZERVIRAN !"), MLString.ml_string(4865, "Porez PDV"), _
            MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.nudID.Focus()
            Exit Sub
        End If


        If XtraMessageBox.Show(MLString.ml_string(4651, "Jeste li sigurni da želite snimiti podatke za porez ?"), MLString.ml_string(4865, "Porez PDV"), _
        MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim sSQL As String : sSQL = ""
        ' The command is built on myConnection with empty text. Each branch then sets CommandText
        ' and adds its own parameters.
        Dim DBCommand As New SqlClient.SqlCommand(sSQL, myConnection)

        If nudID.Enabled Then '======snimi novi unos
            Try
                ' The rates are concatenated as literals. Replace changes a culture decimal comma
                ' into the point SQL expects, so 25,5 becomes 25.5. The text fields and the user
                ' name go in as parameters, and the creation time comes from the server's
                ' getdate().
                sSQL = " INSERT INTO PoreziPDV ( ID,Stopa,PrerStopa,Naziv,UserOrg,DatumOrg,Kategorija,NazivRacun,VanjskiID,Neoporezivo,NeoporNapomena,Aktivno) " & _
                       " VALUES ( " & Me.nudID.Value & _
                       "," & Replace(Me.nudPDVStopa.Value, ",", ".") & _
                       "," & Replace(Me.nudPrerStopa.Value, ",", ".") & _
                       ",@Naziv,@UserOrg,getdate(),@Kategorija,@NazivRacun,@VanjskiID," & _
                       IIf(chkNeoporezivo.Checked = True, 1, 0) & ",@NeoporNapomena," & IIf(rb_da.Checked = True, 1, 0) & ")"
                DBCommand.CommandText = sSQL
                DBCommand.Parameters.AddWithValue("@Naziv", Me.txtNaziv.Text)
                DBCommand.Parameters.AddWithValue("@UserOrg", My.User.Name)
                DBCommand.Parameters.AddWithValue("@Kategorija", Me.txtKategorija.Text)
                DBCommand.Parameters.AddWithValue("@NazivRacun", Me.txtNazivRacun.Text)
                DBCommand.Parameters.AddWithValue("@VanjskiID", Me.txtVanjskiID.Text)
                DBCommand.Parameters.AddWithValue("@NeoporNapomena", Me.txtNeoporNapomena.Text)
                DBCommand.ExecuteNonQuery()

                ' The grid is refilled before the fields are cleared, so the new row is visible
                ' when the form returns to its idle state.
                Call NapuniPorez()
                Call PostaviNakonSpremanja()

                Poruka(MLString.ml_string(4653, "PODACI POREZA SNIMLJENI !"))

            Catch ex As Exception

                XtraMessageBox.Show(MLString.ml_string(4654, "GREŠKA PRI SNIMANJU POREZA !"), MLString.ml_string(4866, "Porezi PDV"), _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub


            End Try

        Else
            Try
                ' Unlike the insert, the change time is written as the client clock formatted
                ' yyyy-MM-dd HH:mm:ss, for example 2-digit month and 24-hour time such as
                ' 14:05:09. The WHERE clause matches on the locked nudID.
                sSQL = " UPDATE PoreziPDV " & _
            " SET Stopa= " & Replace(Me.nudPDVStopa.Value, ",", ".") & _
            "," & " PrerStopa = " & Replace(Me.nudPrerStopa.Value, ",", ".") & _
            "," & " Naziv = @Naziv" & _
            "," & " Kategorija = @Kategorija" & _
            "," & " UserLast = @UserLast" & _
            "," & " DatumLast = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & _
            "'," & " NazivRacun=@NazivRacun" & _
            "," & " VanjskiID=@VanjskiID" & _
            "," & " Neoporezivo=" & IIf(chkNeoporezivo.Checked = True, 1, 0) & "," & " NeoporNapomena=@NeoporNapomena, " & " Aktivno=" & IIf(rb_da.Checked = True, 1, 0) & " where ID = " & Me.nudID.Value

                DBCommand.CommandText = sSQL
                DBCommand.Parameters.AddWithValue("@Naziv", Me.txtNaziv.Text)
                DBCommand.Parameters.AddWithValue("@Kategorija", Me.txtKategorija.Text)
                DBCommand.Parameters.AddWithValue("@UserLast", My.User.Name)
                DBCommand.Parameters.AddWithValue("@NazivRacun", Me.txtNazivRacun.Text)
                DBCommand.Parameters.AddWithValue("@VanjskiID", Me.txtVanjskiID.Text)
                DBCommand.Parameters.AddWithValue("@NeoporNapomena", txtNeoporNapomena.Text)
                DBCommand.ExecuteNonQuery()
                Call NapuniPorez()
                Call PostaviNakonSpremanja()
                ' The note is hidden again after a successful update. PostaviNakonSpremanja has
                ' already unchecked the box and cleared the note.
                Me.txtNeoporNapomena.Visible = False
                Poruka(MLString.ml_string(4653, "PODACI POREZA SNIMLJENI !"))

            Catch ex As Exception
                XtraMessageBox.Show(MLString.ml_string(4656, "GREŠKA PRI SNIMANJU PROMJENE POREZA !"), MLString.ml_string(4866, "Porezi PDV"), _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            End Try
        End If

        ' Runs even when an update failed. The typed values then stay on screen but are locked.
        ' A failed insert leaves the fields editable.
        Call DisableKontrole()

    End Sub

    ''' <summary>
    ''' Fills the first-tab grid. Its columns are renamed in the grid (broj, Prer_Stopa and others),
    ''' and dgvPorezPDV_Click reads them by those names.
    ''' </summary>
    Private Sub NapuniPorez()
        Me.dgvPorezPDV.DataSource = SelectResult("Select id,stopa,prerstopa,naziv,kategorija, nazivracun, vanjskiid, aktivno from PoreziPDV order by ID", Nothing, True)
    End Sub

    ''' <summary>
    ''' Lists the rates of the country selected in cboDrzavaPovezivanja. The aliases ID2 through
    ''' NazivRacun2 are the column names dgvPorezPDV2_CellClick reads.
    ''' </summary>
    Private Sub NapuniPorez2()
        Me.dgvPorezPDV2.DataSource = SelectResult("Select PDVID as ID2, Stopa as Stopa2,Naziv as Naziv2,Kategorija as Kategorija2,NazivRacun as NazivRacun2 from PoreziPDV_Drzave where IDDrzave=" & Me.cboDrzavaPovezivanja.SelectedValue & " order by PDVID", Nothing, True)
    End Sub




    ''' <summary>
    ''' Returns the first tab to an idle state after a save, with only new entry and cancel usable.
    ''' </summary>
    Private Sub PostaviNakonSpremanja()
        Me.btnSpremi.Enabled = False
        Me.btnNoviUnos.Enabled = True
        Me.btnBrisi.Enabled = False
        Me.btnOdustani.Enabled = True
        Me.btnNoviUnos.Select()
        Me.nudID.Value = 0.0
        Me.nudPDVStopa.Value = 0.0
        Me.nudPrerStopa.Value = 0.0
        Me.txtNaziv.Clear()
        Me.txtKategorija.Clear()
        Me.txtNazivRacun.Clear()
        Me.txtVanjskiID.Clear()
        ' Unchecking raises chkNeoporezivo_CheckedChanged, which also hides the note field.
        Me.chkNeoporezivo.Checked = False
        Me.txtNeoporNapomena.Clear()
    End Sub

    Private Sub PostaviNakonSpremanja2()
        Me.btnSpremi2.Enabled = False
        Me.btnNoviUnos2.Enabled = True
        Me.btnBrisi2.Enabled = False
        Me.btnOdustani2.Enabled = True
        Me.btnNoviUnos2.Select()
        Me.nudID2.Value = 0.0
        Me.nudPDVStopa2.Value = 0.0
        Me.txtNaziv2.Clear()
        Me.txtKategorija2.Clear()
        Me.txtNazivRacun2.Clear()
        Me.txtVanjskiID2.Clear()
        Me.txtNeoporNapomena.Clear()


    End Sub
    ''' <summary>
    ''' Also unlocks nudID. Callers that edit an existing row lock nudID again afterwards, because
    ''' its enabled state selects INSERT.
    ''' </summary>
    Private Sub EnableKontrole()
        nudID.Enabled = True
        nudPDVStopa.Enabled = True
        nudPrerStopa.Enabled = True
        txtNaziv.Enabled = True
        txtKategorija.Enabled = True
        txtNazivRacun.Enabled = True
        txtVanjskiID.Enabled = True
        chkNeoporezivo.Enabled = True
        txtNeoporNapomena.Enabled = True
    End Sub

    Private Sub DisableKontrole()
        nudID.Enabled = False
        nudPDVStopa.Enabled = False
        nudPrerStopa.Enabled = False
        txtNaziv.Enabled = False
        txtKategorija.Enabled = False
        txtNazivRacun.Enabled = False
        txtVanjskiID.Enabled = False
        chkNeoporezivo.Enabled = False
        txtNeoporNapomena.Enabled = False
    End Sub

    ''' <summary>
    ''' Besides the second-tab fields, this also locks chkNeoporezivo and txtNeoporNapomena of the
    ''' first tab. EnableKontrole2 does not unlock them again.
    ''' </summary>
    Private Sub DisableKontrole2()
        cboDrzavaPovezivanja.Enabled = False
        nudPDVStopa2.Enabled = False
        txtNaziv2.Enabled = False
        txtKategorija2.Enabled = False
        txtNazivRacun2.Enabled = False
        txtVanjskiID2.Enabled = False
        chkNeoporezivo.Enabled = False
        txtNeoporNapomena.Enabled = False
    End Sub


    ''' <summary>
    ''' Cancel closes the whole form rather than only discarding the current edit.
    ''' </summary>
    Private Sub btnOdustani_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()

    End Sub


    ''' <summary>
    ''' These handlers work on txtNazivRacun despite their names, because the Handles clause decides
    ''' which control they serve.
    ''' </summary>
    Private Sub txtPDVRac_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNazivRacun.GotFocus
        txtNazivRacun.Select(0, Len(txtNazivRacun.Text))
    End Sub

    Private Sub txtPDVRac_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNazivRacun.KeyDown
        If e.KeyCode = 13 Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub txtPDVRac_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNazivRacun.LostFocus
    End Sub

    Private Sub txtPDVRac_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNazivRacun.TextChanged

    End Sub
    Private Sub txtVanjskiID_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVanjskiID.GotFocus
        txtVanjskiID.Select(0, Len(txtVanjskiID.Text))
    End Sub

    Private Sub txtVanjskiID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtVanjskiID.KeyDown
        If e.KeyCode = 13 Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub txtVanjskiID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVanjskiID.LostFocus
    End Sub

    Private Sub txtVanjskiID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVanjskiID.TextChanged

    End Sub
    Private Sub nudID2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudID2.GotFocus
        nudID2.Select(0, Len(nudID2.Text))
    End Sub

    Private Sub nudID2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudID2.KeyDown
        If e.KeyCode = 13 Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub nudID2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudID2.LostFocus
    End Sub

    Private Sub nudID2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudID2.ValueChanged

    End Sub

    Private Sub txtNaziv2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNaziv2.GotFocus
        txtNaziv2.Select(0, Len(txtNaziv2.Text))
    End Sub

    Private Sub txtNaziv2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNaziv2.KeyDown
        If e.KeyCode = 13 Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub txtNaziv2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNaziv2.LostFocus
    End Sub

    Private Sub txtNaziv2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNaziv2.TextChanged

    End Sub

    Private Sub txtKategorija2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKategorija2.GotFocus
        txtKategorija2.Select(0, Len(txtKategorija2.Text))
    End Sub

    Private Sub txtKategorija2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKategorija2.KeyDown
        If e.KeyCode = 13 Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub txtKategorija2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKategorija2.LostFocus
    End Sub

    Private Sub txtKategorija2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKategorija2.TextChanged

    End Sub

    Private Sub txtNazivRacun2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNazivRacun2.GotFocus
        txtNazivRacun2.Select(0, Len(txtNazivRacun2.Text))
    End Sub

    Private Sub txtNazivRacun2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNazivRacun2.KeyDown
        If e.KeyCode = 13 Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub txtNazivRacun2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNazivRacun2.LostFocus
    End Sub

    Private Sub txtNazivRacun2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNazivRacun2.TextChanged

    End Sub

    Private Sub txtVanjskiID2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVanjskiID2.GotFocus
        txtVanjskiID2.Select(0, Len(txtVanjskiID2.Text))
    End Sub

    Private Sub txtVanjskiID2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtVanjskiID2.KeyDown
        If e.KeyCode = 13 Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub txtVanjskiID2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVanjskiID2.LostFocus
    End Sub

    Private Sub txtVanjskiID2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVanjskiID2.TextChanged

    End Sub


    ''' <summary>
    ''' These handlers serve nudPDVStopa2, as named in their Handles clauses.
    ''' </summary>
    Private Sub nudStopa2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPDVStopa2.GotFocus
        nudPDVStopa2.Select(0, Len(nudPDVStopa2.Text))
    End Sub

    Private Sub nudStopa2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudPDVStopa2.KeyDown
        If e.KeyCode = 13 Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub nudStopa2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPDVStopa2.LostFocus
    End Sub

    Private Sub nudStopa2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudPDVStopa2.ValueChanged

    End Sub


    Private Sub cboDrzavaPovezivanja_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboDrzavaPovezivanja.KeyDown
        If e.KeyCode = 13 Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub cboDrzavaPovezivanja_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDrzavaPovezivanja.SelectedIndexChanged

    End Sub


    Private Sub btnBrisi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrisi.Click

        If OvaBaza.IsGlavna = False Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            System.Windows.Forms.Application.DoEvents()
            Exit Sub

        End If

    End Sub


    ''' <summary>
    ''' Starts a new foreign-country rate. Only the main database may do this, and nudID2 is left at
    ''' 0 so the save inserts.
    ''' </summary>
    Private Sub btnNoviUnos2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNoviUnos2.Click
        If OvaBaza.IsGlavna = False Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            System.Windows.Forms.Application.DoEvents()
            Exit Sub

        End If

        Call PostaviNoviUnos2()
        Call EnableKontrole2()

    End Sub

    ''' <summary>
    ''' The foreign-rate ID is not proposed here, because the database assigns PDVID on insert.
    ''' Focus goes to the country combo, which supplies IDDrzave for the insert.
    ''' </summary>
    Private Sub PostaviNoviUnos2()

        nudID2.Value = 0.0
        nudPDVStopa2.Value = 0.0
        txtNaziv2.Clear()
        txtKategorija2.Clear()
        txtNazivRacun2.Clear()
        txtVanjskiID2.Clear()
        btnBrisi2.Enabled = False
        btnSpremi2.Enabled = True
        btnNoviUnos2.Enabled = False
        btnOdustani2.Enabled = True
        cboDrzavaPovezivanja.Enabled = True
        cboDrzavaPovezivanja.Focus()

    End Sub

    Private Sub EnableKontrole2()
        cboDrzavaPovezivanja.Enabled = True
        nudPDVStopa2.Enabled = True
        txtNaziv2.Enabled = True
        txtKategorija2.Enabled = True
        txtNazivRacun2.Enabled = True
        txtVanjskiID2.Enabled = True
    End Sub
    ''' <summary>
    ''' Saves a foreign-country rate. A zero nudID2 selects INSERT and permission 8, and any other
    ''' value selects UPDATE by PDVID and permission 9.
    ''' </summary>
    Private Sub btnSpremi2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSpremi2.Click

        If OvaBaza.IsGlavna = False Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            System.Windows.Forms.Application.DoEvents()
            Exit Sub

        End If

        If Me.nudID2.Value = 0.0 Then
            If Not DozvolaOK(8, gUserID, True) Then Exit Sub

        Else
            If Not DozvolaOK(9, gUserID, True) Then Exit Sub
        End If

        If XtraMessageBox.Show(MLString.ml_string(4651, "Jeste li sigurni da želite snimiti podatke za porez ?"), MLString.ml_string(4865, "Porez PDV"), _
        MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim sSQL As String : sSQL = ""
        Dim DBCommand As New SqlClient.SqlCommand(sSQL, myConnection)

        If nudID2.Value = 0.0 Then '======snimi novi unos
            Try
                ' The insert and a SELECT of the new row run as one batch. SCOPE_IDENTITY returns
                ' the identity created by this insert, so ExecuteScalar receives the new PDVID.
                sSQL = " INSERT INTO PoreziPDV_Drzave (IDDrzave,Stopa,Kategorija,Naziv,NazivRacun,VanjskiID) " & _
                       " VALUES ( " & Me.cboDrzavaPovezivanja.SelectedValue & _
                       "," & Replace(Me.nudPDVStopa2.Value, ",", ".") & _
                       ",@Kategorija,@Naziv,@NazivRacun,@VanjskiID); " & _
                       " SELECT PDVID FROM PoreziPDV_Drzave WHERE (PDVID = SCOPE_IDENTITY())"



                DBCommand.CommandText = sSQL
                DBCommand.Parameters.AddWithValue("@Kategorija", Me.txtKategorija2.Text)
                DBCommand.Parameters.AddWithValue("@Naziv", Me.txtNaziv2.Text)
                DBCommand.Parameters.AddWithValue("@NazivRacun", Me.txtNazivRacun2.Text)
                DBCommand.Parameters.AddWithValue("@VanjskiID", Me.txtVanjskiID2.Text)
                ' The returned PDVID is shown briefly, but PostaviNakonSpremanja2 resets nudID2 to
                ' 0 right after the grid refresh.
                Me.nudID2.Value = DBCommand.ExecuteScalar

                Call NapuniPorez2()
                Call PostaviNakonSpremanja2()

                Poruka(MLString.ml_string(4867, "PODACI POREZA DRUGE DRŽAVE SNIMLJENI !"))

            Catch ex As Exception

                XtraMessageBox.Show(MLString.ml_string(4654, "GREŠKA PRI SNIMANJU POREZA !"), MLString.ml_string(4868, "Porezi PDV - DRUGE DRŽAVE"), _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)


            End Try

        Else
            Try
                ' The country of an existing rate is not changed by this update, even if another
                ' country was picked in the combo.
                sSQL = " UPDATE PoreziPDV_Drzave " & _
            " SET Stopa= " & Replace(Me.nudPDVStopa2.Value, ",", ".") & _
            ", Naziv = @Naziv" & _
            ", Kategorija = @Kategorija" & _
            ", NazivRacun=@NazivRacun" & _
            ", VanjskiID=@VanjskiID" & _
            " where PDVID = " & Me.nudID2.Value

                DBCommand.CommandText = sSQL
                DBCommand.Parameters.AddWithValue("@Naziv", Me.txtNaziv2.Text)
                DBCommand.Parameters.AddWithValue("@Kategorija", Me.txtKategorija2.Text)
                DBCommand.Parameters.AddWithValue("@NazivRacun", Me.txtNazivRacun2.Text)
                DBCommand.Parameters.AddWithValue("@VanjskiID", Me.txtVanjskiID2.Text)
                DBCommand.ExecuteNonQuery()
                Call NapuniPorez2()
                Call PostaviNakonSpremanja2()

                Poruka(MLString.ml_string(4867, "PODACI POREZA DRUGE DRŽAVE SNIMLJENI !"))

            Catch ex As Exception
                XtraMessageBox.Show(MLString.ml_string(4656, "GREŠKA PRI SNIMANJU PROMJENE POREZA !"), MLString.ml_string(4868, "Porezi PDV - DRUGE DRŽAVE"), _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            End Try
        End If

        ' This runs after either branch, success or failure, so the second-tab fields end up
        ' locked.
        Call DisableKontrole2()
    End Sub


    Private Sub btnOdustani2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOdustani2.Click
        Me.Close()

    End Sub


    ''' <summary>
    ''' Reloads the clicked foreign rate from the table by the ID2 cell and puts it into the edit
    ''' fields. Buttons follow the same Aplikacija rule as the first tab.
    ''' </summary>
    Private Sub dgvPorezPDV2_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPorezPDV2.CellClick
        Dim oDT As DataTable

        If Me.dgvPorezPDV2.RowCount > 0 Then
            Call EnableKontrole2()
            oDT = SelectResult("Select * from PoreziPDV_Drzave where PDVID=" & Me.dgvPorezPDV2.SelectedRows(0).Cells("ID2").Value, Nothing, True)
            If oDT.Rows.Count > 0 Then
                ' Setting SelectedValue in code does not raise SelectionChangeCommitted, so the
                ' grid is not refilled for the loaded row's country.
                Me.cboDrzavaPovezivanja.SelectedValue = oDT.Rows(0).Item("IDDrzave")
                Me.nudID2.Value = oDT.Rows(0).Item("PDVID")
                Me.nudPDVStopa2.Value = oDT.Rows(0).Item("Stopa")
                Me.txtNaziv2.Text = oDT.Rows(0).Item("Naziv")
                Me.txtKategorija2.Text = oDT.Rows(0).Item("Kategorija")
                Me.txtNazivRacun2.Text = oDT.Rows(0).Item("NazivRacun")
                Me.txtVanjskiID2.Text = oDT.Rows(0).Item("VanjskiID")

            End If
            If GetSetting("Bratenex", "OM", "Aplikacija", "1") = "1" Then
                Me.btnBrisi2.Enabled = False
                Me.btnSpremi2.Enabled = False
                Me.btnNoviUnos2.Enabled = False
            Else
                Me.btnBrisi2.Enabled = True
                Me.btnSpremi2.Enabled = True
                Me.btnNoviUnos2.Enabled = False
            End If

            Me.nudPDVStopa2.Select(0, Len(nudPDVStopa2.Text))
            Me.nudPDVStopa2.Focus()
        End If

    End Sub


    Private Sub dgvPorezPDV2_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPorezPDV2.CellContentClick

    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted fires only on a user's choice, so the grid is refilled only when
    ''' the user picks a country.
    ''' </summary>
    Private Sub cboDrzavaPovezivanja_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDrzavaPovezivanja.SelectionChangeCommitted
        Call NapuniPorez2()
    End Sub

    ''' <summary>
    ''' Lists the foreign rates linked to the local rate in nudID. The inner join limits the result
    ''' to linked rows. The left joins keep a link whose foreign rate or country is missing, with
    ''' empty StopaDrzava or Drzava.
    ''' </summary>
    Private Sub PuniPorezMapiranje()
        Me.dgvPorezMap.DataSource = SelectResult("select pdv.id,pdv.stopa,d.Drzava ,pdvmap.PDVID,pdvd.Stopa StopaDrzava,pdvmap.iddrzave " & _
                                         " from  PoreziPDV pdv inner join PoreziPDV_Mapiranje pdvmap on pdv.id=pdvmap.id" & _
                                          " left join PoreziPDV_Drzave pdvd on pdvmap.pdvid=pdvd.PDVID " & _
                                          " left join drzave d on pdvd.IDDrzave =d.id where pdv.id=" & Me.nudID.Value, Nothing, True)

    End Sub

    ''' <summary>
    ''' Saves one link between the local rate in nudID1 and the foreign rate chosen in
    ''' cboPorezDrzave. nudID1 is set only by dgvPorezPDV_Click, so a row must be selected on the
    ''' first tab first.
    ''' </summary>
    Private Sub btnSpremi1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSpremi1.Click
        If OvaBaza.IsGlavna = False Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            System.Windows.Forms.Application.DoEvents()
            Exit Sub

        End If

        ' With no local rate selected, nudID1 is 0 and nothing is saved.
        If Me.nudID1.Value = 0.0 Then
            Exit Sub
        End If

        If Me.nudID1.Value = 0.0 Then
            If Not DozvolaOK(8, gUserID, True) Then Exit Sub

        Else
            If Not DozvolaOK(9, gUserID, True) Then Exit Sub
        End If

        If XtraMessageBox.Show(MLString.ml_string(4869, "Jeste li sigurni da želite snimiti podatke povezivanja poreza ?"), MLString.ml_string(4870, "Porez druge države povezivanje"), _
        MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim sSQL As String : sSQL = ""
        Dim DBCommand As New SqlClient.SqlCommand(sSQL, myConnection)

        Try
            ' Any existing link for the same local ID and foreign PDVID is deleted first, so
            ' saving the same pair twice leaves one row. The delete and the insert run as separate
            ' statements, so if the insert fails the deleted row stays deleted.
            sSQL = " delete from PoreziPDV_Mapiranje where id=" & Me.nudID1.Value & " and PDVID=" & Me.cboPorezDrzave.SelectedValue
            DBCommand.CommandText = sSQL
            DBCommand.ExecuteNonQuery()

            ' IDDRZAVE comes from cboDrzavaPovezivanja2 and PDVID from cboPorezDrzave. The foreign
            ' tax list is filled per country by cboDrzavaPovezivanja2_SelectionChangeCommitted.
            sSQL = " INSERT INTO PoreziPDV_Mapiranje (ID,IDDRZAVE,PDVID) " & _
                       " VALUES ( " & Me.nudID1.Value & _
                       "," & Me.cboDrzavaPovezivanja2.SelectedValue & _
                       "," & Me.cboPorezDrzave.SelectedValue & _
                       ") "


            DBCommand.CommandText = sSQL
            DBCommand.ExecuteNonQuery()
            Call PuniPorezMapiranje()

            Poruka(MLString.ml_string(4871, "PODACI POVEZIVANJA POREZA SNIMLJENI !"))

        Catch ex As Exception

            XtraMessageBox.Show(MLString.ml_string(4872, "GREŠKA PRI SNIMANJU POVEZIVANJA POREZA !"), MLString.ml_string(4870, "Porez druge države povezivanje"), _
            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try

    End Sub

    ''' <summary>
    ''' Copies the clicked link back into the two combos. Setting cboDrzavaPovezivanja2 in code does
    ''' not reload cboPorezDrzave, so the PDVID is found only if that list already holds the
    ''' country's rates.
    ''' </summary>
    Private Sub dgvPorezMap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvPorezMap.Click
        If Me.dgvPorezMap.RowCount > 0 Then
            Me.cboDrzavaPovezivanja2.SelectedValue = Me.dgvPorezMap.SelectedRows(0).Cells("IDDRZAVE").Value
            Me.cboPorezDrzave.SelectedValue = Me.dgvPorezMap.SelectedRows(0).Cells("PDVID").Value
        End If
    End Sub

    Private Sub btnBrisi1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrisi1.Click
        If OvaBaza.IsGlavna = False Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            System.Windows.Forms.Application.DoEvents()
            Exit Sub

        End If


    End Sub

    Private Sub btnBrisi2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrisi2.Click
        If OvaBaza.IsGlavna = False Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            System.Windows.Forms.Application.DoEvents()
            Exit Sub

        End If

    End Sub

    ''' <summary>
    ''' Refills the foreign tax list with the rates of the chosen country, showing Naziv and
    ''' returning PDVID. With no country selected the list is emptied.
    ''' </summary>
    Private Sub cboDrzavaPovezivanja2_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDrzavaPovezivanja2.SelectionChangeCommitted

        If Me.cboDrzavaPovezivanja2.SelectedValue IsNot Nothing Then
            Me.cboPorezDrzave.DataSource = SelectResult("Select PDVID,Naziv from PoreziPDV_drzave where IDDRZAVE=" & Me.cboDrzavaPovezivanja2.SelectedValue & " order by PDVID", Nothing, True)
            Me.cboPorezDrzave.DisplayMember = "Naziv"
            Me.cboPorezDrzave.ValueMember = "PDVID"
        Else
            Me.cboPorezDrzave.DataSource = Nothing
        End If

    End Sub


    Private Sub chkNeoporezivo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkNeoporezivo.KeyDown
        If e.KeyCode = 13 Then SendKeys.Send(Chr(9))

    End Sub

    Private Sub txtNeoporNapomena_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNeoporNapomena.GotFocus
        txtNeoporNapomena.Select(0, Len(txtNeoporNapomena.Text))

    End Sub
    Private Sub txtNeoporNapomena_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNeoporNapomena.KeyDown
        If e.KeyCode = 13 Then SendKeys.Send(Chr(9))

    End Sub

    Private Sub txtNeoporNapomena_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNeoporNapomena.LostFocus


    End Sub

    Private Sub txtNeoporNapomena_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNeoporNapomena.TextChanged

    End Sub

    ''' <summary>
    ''' The note field is shown only for non-taxable rates. Unchecking clears the note, so a later
    ''' save stores an empty NeoporNapomena.
    ''' </summary>
    Private Sub chkNeoporezivo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkNeoporezivo.CheckedChanged
        If chkNeoporezivo.Checked Then
            txtNeoporNapomena.Visible = True
        Else
            txtNeoporNapomena.Clear()
            txtNeoporNapomena.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' After the designer builds the controls, the back colour is set to the value returned by
    ''' postavi_boje. A MsgBoxLocalizer is then made the active DevExpress localizer, which affects
    ''' the XtraMessageBox dialogs this form shows.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        '
        'Poziva se funkcija za postavljanje boja i stilova elemenata forme
        Me.BackColor = postavi_boje(Me)

        ' Prevod MsgBox forme.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer

    End Sub

End Class
