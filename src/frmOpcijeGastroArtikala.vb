''' <summary>
''' Maintains two linked lookup tables through two grids and a set of editors: groups in
''' GrupeGastroArtikala and their numbered options in OpcijeArtiklaGastro. Clicking a group row
''' copies it into the group editors and sets mBrojGrupe, the shared current group. Every option
''' query, option number proposal and option save is filtered by that group. Clicking an option row
''' fills the option editors and can switch mBrojGrupe to that option's group. Writes run only on
''' the main database after a permission check, each save reloads its grid and clears its editors,
''' and OdabirGrupeOpcija reuses the form as a modal picker that returns a group number.
''' </summary>
Public Class frmOpcijeGastroArtikala

#Region " SMART SYSTEM "

    ''' <summary>
    ''' Stays True unless the form was closed through btnOdabir. OdabirGrupeOpcija sets it to True
    ''' before showing the form, so closing with the window's close box also counts as cancel.
    ''' </summary>
    Private mbCancel As Boolean

    Private Sub nudBrGrupe_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBrGrupe.GotFocus
        ' Selecting the contents on entry lets a typed number replace the old one instead of being
        ' appended to it.
        nudBrGrupe.Select(0, Len(nudBrGrupe.Value))
    End Sub

    Private Sub nudBrGrupe_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudBrGrupe.KeyDown
        ' Enter (key code 13) is turned into Tab so the user can move through the editors with
        ' Enter; the same pattern repeats in the other KeyDown handlers below.
        If e.KeyCode = 13 Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudBrGrupe_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBrGrupe.LostFocus

    End Sub

    ''' <summary>
    ''' Loads one group by number and shows its name, or clears the name when no group has that
    ''' number, so typing a new number leaves the name empty for a new group. Only the name box is
    ''' updated; mBrojGrupe and the radio buttons are not, and the returned table is ignored by the
    ''' callers shown.
    ''' </summary>
    Private Function PrikaziGrupu(ByVal mIDGrupe As Integer) As DataTable

        Dim tblGrupa As DataTable = SelectResult("Select IDGrupe,NazivGrupe,VrstaArtikala,VrstaOpcije from GrupeGastroArtikala where IDGrupe = " & mIDGrupe, Nothing, True)
        If tblGrupa.Rows.Count = 0 Then
            txtNazivGrupe.Clear()
        Else
            txtNazivGrupe.Text = tblGrupa.Rows(0)("NazivGrupe")
        End If
        Return tblGrupa
    End Function

    ''' <summary>
    ''' Looks the option up within the current group mBrojGrupe, not across all groups: option 2 of
    ''' group 3 and option 2 of group 5 are different rows. When nothing matches, the editors keep
    ''' what they already hold, and assigning nudBrOpcije.Value the number it already has does not
    ''' raise ValueChanged again.
    ''' </summary>
    Private Function PrikaziOpciju(ByVal mIDOpcije As Integer) As DataTable

        Dim tblOpcija As DataTable = SelectResult("Select IDGrupe,IDOpcije,NazivOpcije,Aktivno from OpcijeArtiklaGastro where IDOpcije = " & mIDOpcije & " and IDGrupe = " & mBrojGrupe, Nothing, True)
        If tblOpcija.Rows.Count = 0 Then
        Else
            nudBrOpcije.Value = tblOpcija.Rows(0)("IDOpcije")
            txtNazivOpcije.Text = tblOpcija.Rows(0)("NazivOpcije")
            chkAktivno.Checked = tblOpcija.Rows(0)("Aktivno")
        End If
        Return tblOpcija
    End Function

    Private Sub nudBrGrupe_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudBrGrupe.ValueChanged
        ' Fires on every change, including the assignments in PrazniGrupe, btnNoviUnosGrupe_Click
        ' and dgvGrupeOpcija_Click, so each of those also triggers a database lookup.
        PrikaziGrupu(nudBrGrupe.Value)
    End Sub

    Private Sub txtNazivGrupe_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNazivGrupe.GotFocus
        txtNazivGrupe.Select(0, Len(txtNazivGrupe.Text))
    End Sub

    Private Sub txtNazivGrupe_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNazivGrupe.KeyDown
        If e.KeyCode = 13 Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtNazivGrupe_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNazivGrupe.LostFocus

    End Sub

    Private Sub txtNazivGrupe_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNazivGrupe.TextChanged

    End Sub

    Private Sub nudBrOpcije_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBrOpcije.GotFocus
        nudBrOpcije.Select(0, Len(nudBrOpcije.Text))
    End Sub

    Private Sub nudBrOpcije_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudBrOpcije.KeyDown
        If e.KeyCode = 13 Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudBrOpcije_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBrOpcije.LostFocus

    End Sub

    Private Sub nudBrOpcije_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudBrOpcije.ValueChanged
        PrikaziOpciju(nudBrOpcije.Value)
    End Sub

    Private Sub txtNazivOpcije_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNazivOpcije.GotFocus
        txtNazivOpcije.Select(0, Len(txtNazivOpcije.Text))
    End Sub

    Private Sub txtNazivOpcije_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNazivOpcije.KeyDown
        If e.KeyCode = 13 Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtNazivOpcije_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNazivOpcije.LostFocus

    End Sub

    Private Sub txtNazivOpcije_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNazivOpcije.TextChanged

    End Sub

    Private Sub chkAktivno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkAktivno.KeyDown
        If e.KeyCode = 13 Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub btnNoviUnosGrupe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoviUnosGrupe.Click
        ' Master data may only be edited on the main database; the same check opens every write
        ' handler.
        If OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            System.Windows.Forms.Application.DoEvents()
        Else
            ' Permission 39 gates starting a new entry, while the save handlers check permission
            ' 40.
            If DozvolaOK(39, gUserID, True) = False Then
                Exit Sub
            Else
                PrazniGrupe()
                ' Deselecting the grid and zeroing mBrojGrupe leaves no group current, so the
                ' option buttons refuse to work until a group row is clicked again.
                dgvGrupeOpcija.ClearSelection()
                lblNazivGrupe.Text = ""
                mBrojGrupe = 0

                ' Proposes the next free number: with groups 1, 2 and 5 saved this sets 6, whose
                ' ValueChanged lookup finds no row and leaves the name empty.
                nudBrGrupe.Value = ZadnjaGrupaOpcija()
                nudBrGrupe.Focus()
            End If
        End If
    End Sub

    Private Sub btnNoviUnosOpcije_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoviUnosOpcije.Click

        If OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            System.Windows.Forms.Application.DoEvents()
        Else
            If DozvolaOK(39, gUserID, True) = False Then
                Exit Sub
            Else
                ' Options are keyed by group, so a new option needs a current group chosen by a
                ' grid click.
                If mBrojGrupe = 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4705, "Prije upisa opcije odaberite grupu kojoj će opcija pripadati."), ml_string(1663, "Grupe i opcije gastro artikala"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

                PrazniOpcije()
                ' Unchecking reloads the option grid for the current group only, which matches the
                ' per-group number that ZadnjaOpcija proposes.
                chkPrikaziSveOpcije.Checked = False
                nudBrOpcije.Value = ZadnjaOpcija()
                nudBrOpcije.Focus()
            End If
        End If
    End Sub

    Private Sub PrazniGrupe()
        ' Setting 0 raises ValueChanged and so a lookup of group 0. The radio buttons and
        ' mBrojGrupe are left as they are.
        nudBrGrupe.Value = 0
        txtNazivGrupe.Text = Nothing
        chkVrstaOpcije.Checked = False

    End Sub

    Private Sub PrazniOpcije()
        nudBrOpcije.Value = 0
        txtNazivOpcije.Text = Nothing
        ' New options start out active.
        chkAktivno.Checked = True

    End Sub

    Private Sub dgvGrupeOpcija_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvGrupeOpcija.Click
        PrazniGrupe()
        PrazniOpcije()
        ' If the box was checked, this reloads the option grid with the previous mBrojGrupe,
        ' because the new group is only taken from the row further down; the reload after the If
        ' then replaces that list.
        chkPrikaziSveOpcije.Checked = False

        If dgvGrupeOpcija.RowCount > 0 AndAlso dgvGrupeOpcija.SelectedRows.Count > 0 Then
            nudBrGrupe.Value = dgvGrupeOpcija.SelectedRows(0).Cells("IDGrupe").Value
            txtNazivGrupe.Text = dgvGrupeOpcija.SelectedRows(0).Cells("NazivGrupe").Value
            ' A VrstaArtikala of 1 checks rbZaHranu, 2 checks rbZaPice, and any other value checks
            ' rbZaSve; btnSpremiGrupe_Click maps the buttons back to 1, 2 and 0.
            If dgvGrupeOpcija.SelectedRows(0).Cells("VrstaArtikala").Value = 1 Then
                rbZaHranu.Checked = True
            ElseIf dgvGrupeOpcija.SelectedRows(0).Cells("VrstaArtikala").Value = 2 Then
                rbZaPice.Checked = True
            Else
                rbZaSve.Checked = True
            End If
            mBrojGrupe = dgvGrupeOpcija.SelectedRows(0).Cells("IDGrupe").Value
            lblNazivGrupe.Text = dgvGrupeOpcija.SelectedRows(0).Cells("NazivGrupe").Value
            chkVrstaOpcije.Checked = dgvGrupeOpcija.SelectedRows(0).Cells("VrstaOpcije").Value
        End If
        ' When no row is selected, mBrojGrupe keeps its earlier value, so the option grid is
        ' reloaded for the group that was current before.
        If mBrojGrupe <> 0 Then
            Dim dtOpcije As DataTable = SelectResult("Select IDGrupe,IDOpcije,NazivOpcije,Aktivno from OpcijeArtiklaGastro WHERE IDGrupe = " & mBrojGrupe & " order by IDGrupe, IDOpcije ", Nothing, True)
            dgvOpcijeArtikala.DataSource = dtOpcije
            dgvOpcijeArtikala.ClearSelection()
        End If
    End Sub

    Private Sub dgvOpcijeArtikala_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvOpcijeArtikala.CellContentClick

    End Sub

    Private Sub dgvOpcijeArtikala_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvOpcijeArtikala.Click
        PrazniOpcije()
        Try
            ' The number is assigned first, and its ValueChanged lookup still runs with the old
            ' mBrojGrupe. The two following lines then overwrite the name and active flag with the
            ' grid values, so the grid row wins.
            If dgvOpcijeArtikala.RowCount > 0 Then
                nudBrOpcije.Value = dgvOpcijeArtikala.SelectedRows(0).Cells("BrojOpcije").Value
                txtNazivOpcije.Text = dgvOpcijeArtikala.SelectedRows(0).Cells("NazivOpcije").Value
                chkAktivno.Checked = dgvOpcijeArtikala.SelectedRows(0).Cells("Aktivno").Value

                ' With chkPrikaziSveOpcije checked the grid lists options of all groups, so the
                ' option's own group is read back from the database and made current, and later
                ' option saves go to that group. Any failure here, including an empty result, is
                ' swallowed and leaves the editors partly filled.
                Dim tblGrupe As DataTable = SelectResult("Select IDGrupe,NazivGrupe,VrstaArtikala,VrstaOpcije from GrupeGastroArtikala where IDGrupe = " & dgvOpcijeArtikala.SelectedRows(0).Cells("BrojGrupe").Value, Nothing, True)
                mBrojGrupe = tblGrupe.Rows(0)("IDGrupe")
                lblNazivGrupe.Text = tblGrupe.Rows(0)("NazivGrupe")

            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmOpcijeGastroArtikala_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PrazniGrupe()
        PrazniOpcije()
        ' Any exception in loading is swallowed, leaving the buttons in their designer state.
        Try

            Dim tblGrupe As DataTable = SelectResult("Select IDGrupe, NazivGrupe, VrstaArtikala, VrstaOpcije from GrupeGastroArtikala order by IDGrupe", Nothing, True)
            dgvGrupeOpcija.DataSource = tblGrupe
            ' Only the local reference is dropped; the grid keeps the bound table, which is
            ' reloaded again only after a group save.
            tblGrupe = Nothing

            ' The Aplikacija value is read from the registry under Bratenex/OM. When it is missing
            ' it defaults to "1", which disables all new, save and delete buttons.
            If GetSetting("Bratenex", "OM", "Aplikacija", "1") = "1" Then
                btnNoviUnosGrupe.Enabled = False
                btnSpremiGrupe.Enabled = False
                btnBrisiGrupe.Enabled = False
                btnNoviUnosOpcije.Enabled = False
                btnSpremiOpcije.Enabled = False
                btnBrisiOpcije.Enabled = False
            Else
                btnNoviUnosGrupe.Enabled = True
                btnSpremiGrupe.Enabled = True
                btnBrisiGrupe.Enabled = True
                btnNoviUnosOpcije.Enabled = True
                btnSpremiOpcije.Enabled = True
                btnBrisiOpcije.Enabled = True
            End If
        Catch ex As Exception

        End Try

    End Sub



    Private Sub btnSpremiGrupe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremiGrupe.Click

        If OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            System.Windows.Forms.Application.DoEvents()
            Exit Sub
        Else
            If DozvolaOK(40, gUserID, True) = False Then
                Exit Sub
            Else

                ' Answering No exits before validation, so the question is asked even when the
                ' number or name is missing.
                If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4706, "JESTE LI SIGURNI DA ŽELITE SNIMITI PODATKE ZA GRUPU OPCIJA ?"), ml_string(4707, "GRUPE I OPCIJE GASTRO ARTIKALA"), System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

                ' A zero number or an empty name shows a message and puts the cursor back into
                ' that editor without saving.
                If nudBrGrupe.Value = 0 Then
                    Poruka(ml_string(3899, "UPIŠITE BROJ GRUPE !"))
                    nudBrGrupe.Select(0, Len(nudBrGrupe.Text))

                ElseIf txtNazivGrupe.Text = "" Then
                    Poruka(ml_string(3900, "UPIŠITE NAZIV GRUPE !"))
                    txtNazivGrupe.Select(0, Len(txtNazivGrupe.Text))

                Else
                    Dim sSql As String = ""
                    Dim dtGrp As DataTable
                    ' The command starts with empty text, and CommandText is set once the insert
                    ' or update statement is known. It runs on myConnection without a transaction,
                    ' unlike the option save.
                    Dim cmd As New SqlClient.SqlCommand(sSql, myConnection)

                    Dim VrstaArt As Integer = 0
                    ' Maps the radio buttons to VrstaArtikala as 1, 2 or 0, the reverse of the
                    ' mapping in dgvGrupeOpcija_Click.
                    If rbZaHranu.Checked Then
                        VrstaArt = 1
                    ElseIf rbZaPice.Checked Then
                        VrstaArt = 2
                    Else
                        VrstaArt = 0
                    End If


                    Try
                        ' Whether the typed number already exists decides between insert and
                        ' update, so saving with the number of an existing group overwrites that
                        ' group's name and kinds.
                        dtGrp = SelectResult("Select IDGrupe from GrupeGastroArtikala where IDGrupe=" & nudBrGrupe.Value, Nothing, True)

                        If dtGrp.Rows.Count = 0 Then 'insert
                            ' The name and user go in as parameters, while the number, kind and
                            ' checkbox flag are built into the text. The timestamp is the local
                            ' clock formatted as yyyy-MM-dd HH:mm:ss. The insert records
                            ' My.User.Name, while the update below records gUserName.
                            sSql = " INSERT INTO GrupeGastroArtikala ( IDGrupe, NazivGrupe, UserOrg,DatumOrg,VrstaArtikala, VrstaOpcije) " & _
                                        " VALUES ( " & nudBrGrupe.Value & ",@NazivGrupe,@UserOrg,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & _
                                        VrstaArt & "," & IIf(chkVrstaOpcije.Checked, 1, 0) & ")"

                            cmd.CommandText = sSql
                            cmd.Parameters.AddWithValue("@NazivGrupe", txtNazivGrupe.Text)
                            cmd.Parameters.AddWithValue("@UserOrg", My.User.Name)
                            cmd.ExecuteNonQuery()
                        Else 'update
                            sSql = " UPDATE GrupeGastroArtikala SET NazivGrupe = @NazivGrupe," & _
                                   "UserLast=@UserLast," & _
                                   "DatumLast='" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & _
                                   "VrstaArtikala =" & VrstaArt & "," & _
                                   "VrstaOpcije =" & IIf(chkVrstaOpcije.Checked, 1, 0) & _
                                   " WHERE IDGrupe=" & nudBrGrupe.Value

                            cmd.CommandText = sSql
                            cmd.Parameters.AddWithValue("@NazivGrupe", txtNazivGrupe.Text)
                            cmd.Parameters.AddWithValue("@UserLast", gUserName)
                            cmd.ExecuteNonQuery()
                        End If

                        ' Reloads all groups so the grid shows the saved row, then clears the
                        ' editors and the current group, as a new entry does.
                        dtGrp = SelectResult("Select IDGrupe,NazivGrupe,VrstaArtikala,VrstaOpcije from GrupeGastroArtikala order by IDGrupe", Nothing, True)
                        dgvGrupeOpcija.DataSource = dtGrp

                        PrazniGrupe()
                        dgvGrupeOpcija.ClearSelection()
                        lblNazivGrupe.Text = ""
                        mBrojGrupe = 0

                        btnNoviUnosGrupe.Focus()
                        Poruka(ml_string(3901, "PODACI SNIMLJENI"))

                    Catch ex As Exception
                        ' Any failure in the check, the write or the reload lands here, and the
                        ' reload and clearing steps are then skipped.
                        DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4708, "GREŠKA PRI SNIMANJU GRUPE OPCIJA !"), ml_string(1663, "Grupe i opcije gastro artikala"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End Try

                End If
            End If


        End If
    End Sub

    Private Function ZadnjaGrupaOpcija() As Integer
        ' MAX over an empty table still returns one row whose value is NULL, which gives 1.
        ' Otherwise the result is the highest number plus one, so a gap such as a missing 3
        ' between 2 and 4 is never reused.
        Dim dtZadnja As DataTable = SelectResult("Select max(IDGrupe) as Br from GrupeGastroArtikala", Nothing, True)
        If IsDBNull(dtZadnja.Rows(0)("Br")) Then
            ZadnjaGrupaOpcija = 1
        Else
            ZadnjaGrupaOpcija = dtZadnja.Rows(0)("Br") + 1
        End If

        Return ZadnjaGrupaOpcija
    End Function

    Private Function ZadnjaOpcija() As Integer
        ' Numbers options per group: if group 3 holds options 1 to 4 this returns 5, and a group
        ' with no options starts at 1.
        Dim dtZadnja As DataTable = SelectResult("Select max(IDOpcije) as Br from OpcijeArtiklaGastro where IDGrupe = " & mBrojGrupe, Nothing, True)
        If IsDBNull(dtZadnja.Rows(0)("Br")) Then
            ZadnjaOpcija = 1
        Else
            ZadnjaOpcija = dtZadnja.Rows(0)("Br") + 1
        End If

        Return ZadnjaOpcija
    End Function

    Private Sub dgvGrupeOpcija_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGrupeOpcija.CellContentClick

    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        ' Closing this way makes OdabirGrupeOpcija return 0.
        mbCancel = True
        Me.Close()
    End Sub

    Private Sub frmOpcijeGastroArtikala_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Clearing in Shown, after the grids are bound and displayed, leaves no row looking
        ' selected, so the editors are filled only by a user click.
        dgvGrupeOpcija.ClearSelection()
        dgvOpcijeArtikala.ClearSelection()
    End Sub

    Private Sub btnSpremiOpcije_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremiOpcije.Click
        If OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            System.Windows.Forms.Application.DoEvents()
            Exit Sub
        Else
            If DozvolaOK(40, gUserID, True) = False Then
                Exit Sub
            Else

                ' The current group is checked before the confirmation question, unlike in
                ' btnSpremiGrupe_Click.
                If mBrojGrupe = 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4709, "Odaberite grupu kojoj će opcija pripadati."), ml_string(1663, "Grupe i opcije gastro artikala"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4710, "Jeste li sigurni da želite snimiti podatke za opciju ?"), ml_string(1663, "Grupe i opcije gastro artikala"), System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

                ' Unchecking reloads the grid for the current group before the save.
                chkPrikaziSveOpcije.Checked = False

                If nudBrOpcije.Value = 0 Then
                    Poruka(ml_string(4711, "UPIŠITE BROJ OPCIJE !"))
                    nudBrOpcije.Select(0, Len(nudBrOpcije.Text))

                ElseIf txtNazivOpcije.Text = "" Then
                    Poruka(ml_string(4712, "UPIŠITE OPIS OPCIJE !"))
                    txtNazivOpcije.Select(0, Len(txtNazivOpcije.Text))

                Else
                    Dim sSql As String = ""

                    Dim cmd As New SqlClient.SqlCommand(sSql, myConnection)
                    Dim trans As SqlClient.SqlTransaction = Nothing

                    Try
                        ' Delete and insert share one transaction. An existing option with the
                        ' same group and number is replaced, and if the insert fails the rollback
                        ' restores the old row.
                        trans = myConnection.BeginTransaction()
                        cmd.Transaction = trans
                        sSql = " DELETE FROM OpcijeArtiklaGastro where IDOpcije = " & nudBrOpcije.Value & " and IDGrupe = " & mBrojGrupe
                        cmd.CommandText = sSql
                        cmd.ExecuteNonQuery()
                        'Insert operacija
                        sSql = " INSERT INTO OpcijeArtiklaGastro ( IDGrupe, IDOpcije, NazivOpcije, UserOrg, DatumOrg, UserLast, DatumLast, Aktivno) " & _
                                    " VALUES ( " & mBrojGrupe & "," & nudBrOpcije.Value & ",@NazivOpcije,@UserName,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "',@UserName,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & IIf(chkAktivno.Checked, 1, 0) & ")"

                        ' Both the creation and last-change columns get the current user and time,
                        ' so a replaced option loses its original creator and date. @UserName
                        ' appears twice in the text and is bound once.
                        cmd.CommandText = sSql
                        cmd.Parameters.AddWithValue("@NazivOpcije", txtNazivOpcije.Text)
                        cmd.Parameters.AddWithValue("@UserName", My.User.Name)
                        cmd.ExecuteNonQuery()
                        trans.Commit()
                        ' The same command is reused after the commit, and detaching the finished
                        ' transaction lets it run the later update.
                        cmd.Transaction = Nothing


                        ' Refreshes only the current group's options, then clears the editors for
                        ' the next entry.
                        Dim dtOpcije As DataTable = SelectResult("Select IDGrupe,IDOpcije,NazivOpcije,Aktivno from OpcijeArtiklaGastro WHERE IDGrupe = " & mBrojGrupe & " order by IDGrupe, IDOpcije ", Nothing, True)
                        dgvOpcijeArtikala.DataSource = dtOpcije
                        PrazniOpcije()
                        dgvOpcijeArtikala.ClearSelection()
                        btnNoviUnosOpcije.Focus()
                        ' When this second registry setting is "1", every row of that table gets
                        ' PotrebanInit set to 1 after each option save. This update runs outside
                        ' the committed transaction.
                        If GetSetting("Bratenex", "OM", "Orderman", "0") = "1" Then
                            sSql = "UPDATE Orderman SET PotrebanInit=1"
                            cmd.CommandText = sSql
                            cmd.ExecuteNonQuery()
                        End If
                        Poruka(ml_string(3901, "PODACI SNIMLJENI"))
                    Catch ex As Exception
                        ' After a commit the transaction's Connection is Nothing, so a failure in
                        ' the reload or the flag update does not attempt a rollback of data
                        ' already saved. A failure before the commit rolls back both the delete
                        ' and the insert.
                        If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()

                        DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4713, "GREŠKA PRI SNIMANJU OPCIJE !"), ml_string(1663, "Grupe i opcije gastro artikala"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End Try

                End If
            End If
        End If
    End Sub

    Private Sub chkPrikaziSveOpcije_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPrikaziSveOpcije.CheckedChanged

        ' Checked shows options of every group, sorted by group and then number. Unchecked shows
        ' only mBrojGrupe, which means the rows of group 0 when no group is current.
        If chkPrikaziSveOpcije.Checked = True Then
            Dim dtOpcije As DataTable = SelectResult("Select IDGrupe,IDOpcije,NazivOpcije,Aktivno from OpcijeArtiklaGastro order by IDGrupe, IDOpcije ", Nothing, True)
            dgvOpcijeArtikala.DataSource = dtOpcije
        Else
            Dim dtOpcije As DataTable = SelectResult("Select IDGrupe,IDOpcije,NazivOpcije,Aktivno from OpcijeArtiklaGastro WHERE IDGrupe = " & mBrojGrupe & " order by IDGrupe, IDOpcije ", Nothing, True)
            dgvOpcijeArtikala.DataSource = dtOpcije
        End If
        dgvOpcijeArtikala.ClearSelection()
    End Sub

    Private Sub btnBrisiOpcije_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisiOpcije.Click
        If OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            System.Windows.Forms.Application.DoEvents()
        Else
            If DozvolaOK(40, gUserID, True) = False Then
            Else

            End If
        End If
    End Sub

    Private Sub btnBrisiGrupe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisiGrupe.Click
        If OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            System.Windows.Forms.Application.DoEvents()
        Else
            If DozvolaOK(40, gUserID, True) = False Then
            Else


            End If
        End If
    End Sub

    Private Sub btnOdabir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOdabir.Click
        ' Marks the close as a selection, so OdabirGrupeOpcija returns the number in nudBrGrupe.
        mbCancel = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows the form modally with btnOdabir visible. Returns the group number in nudBrGrupe, or 0
    ''' unless the form was closed with btnOdabir.
    ''' </summary>
    Public Function OdabirGrupeOpcija() As Integer
        Dim zaBrzi As String
        zaBrzi = "BRZI_UNOS"
        Me.Tag = zaBrzi
        ' btnOdabir is shown only for this call and is hidden again on both return paths.
        btnOdabir.Visible = True
        Try
            ' Only btnOdabir clears mbCancel; any other close returns no group.
            mbCancel = True
            ' An exception from ShowDialog is swallowed and leaves mbCancel True, so 0 is
            ' returned.
            Me.ShowDialog()
        Catch ex As Exception

        End Try

        If Not mbCancel Then
            btnOdabir.Visible = False
            ' Returns whatever the numeric box holds at close. This may be a typed number not yet
            ' saved, or 0 right after a group save, since the save clears the editors.
            Return nudBrGrupe.Value
        Else
            btnOdabir.Visible = False
            Return 0
        End If
    End Function

#End Region

#Region " INITIALIZE "

    ''' <summary>
    ''' The current group, or 0 when none is current. It is set by grid clicks, reset by a new group
    ''' entry or a group save, and read by every option query, by ZadnjaOpcija and by the option
    ''' save.
    ''' </summary>
    Private mBrojGrupe As Integer

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        Me.BackColor = postavi_boje(Me)

        ' Localizer.Active is a static setting, so this replaces the message box localizer for the
        ' whole application each time the form is created.
        DevExpress.XtraEditors.Controls.Localizer.Active = New SmartOffice.MsgBoxLocalizer
    End Sub

#End Region


End Class
