''' <summary>
''' Keeps the Odjeli department table through a grid and an edit panel: the grid lists departments
''' by ID, clicking a row loads it into the fields, New proposes the next ID after the highest, Save
''' writes the record and Delete removes it. Whether the ID field is enabled is the mode all
''' handlers share: PostaviNoviUnos enables it for a new department, Prikažiodjel disables it for an
''' existing one, btnSpremi_Click inserts or updates according to it, and btnBrisi_Click acts only
''' when it is disabled. Save is enabled only by PostaviSpremi, which runs when the ID field loses
''' focus or a department is loaded. Save and Delete both pass the OvaBaza.IsGlavna check, a
''' DozvolaOK right and a Yes/No prompt before touching the database. After a successful change, the
''' grid is reloaded and PostaviNakonSpremanja returns the panel to its empty, locked state, unless
''' Tag names a quick-entry caller; in that case the caller's department combo is refreshed and the
''' form closes.
''' </summary>
Public Class frmOdjeli

    ''' <summary>
    ''' Escape closes the form from here; the grid has its own Escape handler further down.
    ''' </summary>
    Private Sub frmOdjeli_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmOdjeli_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Postavi must run before the grid is filled so the panel starts empty and locked;
        ' NapuniOdjele then binds the list.
        Postavi()
        NapuniOdjele()
        ' The setting is read with a default of "1" when it is missing; with either value the form
        ' opens with Delete and Save off and only New entry available.
        If GetSetting("Bratenex", "OM", "Aplikacija", "1") = "1" Then
            btnBrisi.Enabled = False
            btnSpremi.Enabled = False
            btnNoviUnos.Enabled = True
        Else
            btnBrisi.Enabled = False
            btnSpremi.Enabled = False
            btnNoviUnos.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Resets the panel to idle: ID and Sort become 0, the three name fields are cleared and
    ''' locked, and only New entry and Cancel stay usable.
    ''' </summary>
    Private Sub Postavi()
        nudOdjelID.Value = 0
        nudSort.Value = 0
        txtOdjelNaziv.Clear()
        txtOdjelStraniNaziv.Clear()
        txtKratkiNaziv.Clear()
        btnBrisi.Enabled = False
        btnSpremi.Enabled = False
        btnNoviUnos.Enabled = True
        btnOdustani.Enabled = True
        ' With the ID field disabled and Save off, no insert or update can start until New entry
        ' or a grid click changes the mode.
        nudOdjelID.Enabled = False
        txtOdjelNaziv.Enabled = False
        txtOdjelStraniNaziv.Enabled = False
        txtKratkiNaziv.Enabled = False
    End Sub

    ''' <summary>
    ''' Prepares a new department: it proposes an ID one above the highest stored, unlocks the
    ''' fields and puts focus on the ID so the user can accept or change it.
    ''' </summary>
    Private Sub PostaviNoviUnos()
        Dim dt As New DataTable
        Dim sSQL As String

        Try
            sSQL = "SELECT Max(ID) from Odjeli"
            dt = SelectResult(sSQL, Nothing, True)
            ' An empty Odjeli table makes Max(ID) return NULL, so the first department gets ID 1;
            ' with IDs 1, 2 and 5 stored, Max is 5 and the proposal is 6.
            If IsDBNull(dt.Rows(0).Item(0)) Then
                nudOdjelID.Value = 1
            Else
                ' Setting the value also fires nudOdjelID_ValueChanged, and a value above the
                ' control's Maximum throws, which lands in the Catch; the fields are still
                ' unlocked below with the old ID.
                nudOdjelID.Value = dt.Rows(0).Item(0) + 1
            End If
        Catch ex As Exception
            Poruka(ml_string(4695, "GREŠKA PRI PRIKAZU SLIJEDEĆEG ODJELA !"))
        End Try

        dt = Nothing
        sSQL = Nothing

        ' Enabling the ID field puts the form in new-record mode, which btnSpremi_Click reads to
        ' choose INSERT.
        nudOdjelID.Enabled = True
        txtOdjelNaziv.Enabled = True
        txtOdjelStraniNaziv.Enabled = True
        txtKratkiNaziv.Enabled = True
        txtOdjelNaziv.Clear()
        nudSort.Value = 0
        txtOdjelStraniNaziv.Clear()
        txtKratkiNaziv.Clear()
        txtVanjskiID.Clear()
        btnBrisi.Enabled = False
        ' Save stays off here; it is enabled only when focus leaves the ID field and
        ' nudOdjelID_LostFocus calls PostaviSpremi.
        btnSpremi.Enabled = False
        btnNoviUnos.Enabled = False
        btnOdustani.Enabled = True
        nudOdjelID.Select(0, Len(nudOdjelID.Value))
        nudOdjelID.Focus()
    End Sub

    ''' <summary>
    ''' Returns to idle after a save or delete: focus goes to New entry, all fields including the
    ''' external ID are cleared and the name fields and ID are locked again.
    ''' </summary>
    Private Sub PostaviNakonSpremanja()
        btnSpremi.Enabled = False
        btnNoviUnos.Enabled = True
        btnBrisi.Enabled = False
        btnOdustani.Enabled = True
        btnNoviUnos.Select()
        ' Resetting the ID to 0 fires nudOdjelID_ValueChanged, which finds no matching row because
        ' IDs start at 1.
        nudOdjelID.Value = 0
        nudSort.Value = 0
        txtOdjelNaziv.Clear()
        txtOdjelStraniNaziv.Clear()
        txtKratkiNaziv.Clear()
        txtVanjskiID.Clear()
        nudOdjelID.Enabled = False
        txtOdjelNaziv.Enabled = False
        txtOdjelStraniNaziv.Enabled = False
        txtKratkiNaziv.Enabled = False
    End Sub

    ''' <summary>
    ''' Enables Save and Delete only when the Aplikacija setting is not "1"; since a missing setting
    ''' reads as "1", that case leaves both buttons off. In new-record mode this also enables
    ''' Delete, which then does nothing because btnBrisi_Click acts only on a loaded record.
    ''' </summary>
    Private Sub PostaviSpremi()
        If GetSetting("Bratenex", "OM", "Aplikacija", "1") = "1" Then
            btnBrisi.Enabled = False
            btnSpremi.Enabled = False
            btnNoviUnos.Enabled = True
            btnOdustani.Enabled = True
        Else
            btnBrisi.Enabled = True
            btnSpremi.Enabled = True
            btnNoviUnos.Enabled = True
            btnOdustani.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The grid is bound straight to the query result; the alias OdjelID is the column name
    ''' Prikažiodjel reads from the selected row, so it must stay as it is.
    ''' </summary>
    Private Sub NapuniOdjele()
        dgOdjeli.DataSource = SelectResult("Select ID as 'OdjelID',Naziv,StraniNaziv as 'Strani naziv', Sort from Odjeli order by ID", Nothing, True)
        Grid()
    End Sub

    ''' <summary>
    ''' Column indexes follow the SELECT order (ID, Naziv, StraniNaziv, Sort); changing that order
    ''' in NapuniOdjele would apply widths and hidden flags to the wrong columns.
    ''' </summary>
    Private Sub Grid()
        dgOdjeli.Columns(0).Width = 84
        dgOdjeli.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgOdjeli.Columns(0).HeaderText = "Odjel"
        dgOdjeli.Columns(1).Width = 300
        dgOdjeli.Columns(1).HeaderText = "Naziv odjela"
        dgOdjeli.Columns(2).Visible = False
        dgOdjeli.Columns(3).Visible = False
    End Sub

    Private Sub btnNoviUnos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoviUnos.Click
        ' When OvaBaza.IsGlavna is False a message is shown and no new entry starts; Save and
        ' Delete repeat the same check.
        If OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        PostaviNoviUnos()
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub nudOdjelID_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudOdjelID.GotFocus
        ' Selecting all text on focus lets typed input replace the value; the same pattern is used
        ' for every edit field.
        nudOdjelID.Select(0, Len(nudOdjelID.Text))
    End Sub

    Private Sub nudOdjelID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudOdjelID.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter is turned into a Tab keystroke so it moves focus to the next control; for this
            ' field that also triggers LostFocus and so enables Save.
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtOdjelNaziv_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOdjelNaziv.GotFocus
        txtOdjelNaziv.Select(0, Len(txtOdjelNaziv.Text))
    End Sub

    Private Sub txtOdjelNaziv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOdjelNaziv.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtOdjelNaziv_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOdjelNaziv.LostFocus
    End Sub

    Private Sub txtOdjelStraniNaziv_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOdjelStraniNaziv.GotFocus
        txtOdjelStraniNaziv.Select(0, Len(txtOdjelStraniNaziv.Text))
    End Sub

    Private Sub txtOdjelStraniNaziv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOdjelStraniNaziv.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtOdjelStraniNaziv_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOdjelStraniNaziv.LostFocus
    End Sub

    Private Sub nudOdjelID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudOdjelID.LostFocus
        ' Leaving the ID field is what makes a new department savable, so a user who never leaves
        ' it cannot press Save.
        PostaviSpremi()
    End Sub

    ''' <summary>
    ''' Highlights the first grid row whose ID cell equals the new value; for example, typing 3
    ''' selects the row with OdjelID 3, and a value with no row leaves the selection unchanged.
    ''' </summary>
    Private Sub nudOdjelID_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudOdjelID.ValueChanged
        Dim i As Integer
        For i = 0 To dgOdjeli.Rows.Count - 1
            If dgOdjeli.Rows(i).Cells(0).Value = nudOdjelID.Value Then
                dgOdjeli.Rows(i).Selected = True
                Exit For
            End If
        Next
    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        If OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        ' Right 14 is checked for a new department (ID field enabled), right 15 otherwise. The confirmation and the zero
        ' check come only after the right is granted.
        If nudOdjelID.Enabled = True Then
            If Not DozvolaOK(14&, gUserID, True) Then
                Exit Sub
            End If
        Else
            If Not DozvolaOK(15&, gUserID, True) Then
                Exit Sub
            End If
        End If

        ' Answering No leaves the fields as they are, so the user can still edit and save again.
        If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4696, "JESTE LI SIGURNI DA ŽELITE SNIMITI PODATKE ZA ODJEL ?"), ml_string(382, "ODJELI"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub


        ' An ID of 0 is refused, and the form is switched to new entry with a freshly proposed ID,
        ' even if a loaded department was being edited.
        If nudOdjelID.Value = 0 Then
            Poruka(ml_string(4697, "UPIŠITE BROJ ODJELA !"))
            PostaviNoviUnos()
            Exit Sub
        End If

        Dim sSQL As String = ""
        ' One command object is reused for every statement below, so Parameters must be cleared
        ' before a statement that carries none, or the old values would be sent with it.
        Dim myCommand As New SqlClient.SqlCommand(sSQL, myConnection)
        Dim dt As DataTable
        Dim i As Integer
        Dim SelektiranaTrenutna As Integer

        If nudOdjelID.Enabled = True Then
            Try
                ' ID and Sort are written into the text as numbers, while the names, user, time
                ' and external ID are passed as parameters; the time is sent as a year-month-day
                ' hours:minutes:seconds string, not as a DateTime.
                sSQL = " INSERT INTO Odjeli ( ID,Naziv,StraniNaziv,Sort,UserOrg,DatumOrg,VanjskiID,TipkaTekst )  VALUES ( " & nudOdjelID.Value & ",@Naziv,@StraniNaziv," & _
                     nudSort.Value & ",@UserOrg,@DatumOrg,@VanjskiID,@TipkaTekst)"
                myCommand.CommandText = sSQL
                myCommand.Parameters.AddWithValue("@Naziv", txtOdjelNaziv.Text)
                myCommand.Parameters.AddWithValue("@StraniNaziv", txtOdjelStraniNaziv.Text)
                myCommand.Parameters.AddWithValue("@UserOrg", My.User.Name)
                myCommand.Parameters.AddWithValue("@DatumOrg", Format(Date.Now, "yyyy-MM-dd HH:mm:ss"))
                myCommand.Parameters.AddWithValue("@VanjskiID", Trim(txtVanjskiID.Text))
                myCommand.Parameters.AddWithValue("@TipkaTekst", txtKratkiNaziv.Text)
                myCommand.ExecuteNonQuery()
                myCommand.Parameters.Clear()

                ' Every distinct (mt, BrBrivovik, PodBrBrivovik) group with Vrsta = 0 gets one row for the
                ' new department, with IDArtikla 0 and RB 9999. Three groups give three inserted
                ' rows. If the table has no such rows, nothing is added.
                dt = SelectResult("Select mt,BrBrivovik,PodBrBrivovik from Sortiranje where Vrsta=0 group by mt,BrBrivovik,PodBrBrivovik ", Nothing, True)
                ' The statements run one at a time without a transaction, so a failure in this
                ' loop shows the save error while the Odjeli row already inserted stays in the
                ' table.
                For i = 0 To dt.Rows.Count - 1
                    myCommand.CommandText = "INSERT INTO SORTIRANJE (MT,BrBrivovik,PodBrBrivovik,Vrsta,IDOdjela,IDArtikla,RB) VALUES (" & _
                    dt.Rows(i)("MT") & "," & _
                    dt.Rows(i)("BrBrivovik") & "," & _
                    dt.Rows(i)("PodBrBrivovik") & ",0," & _
                    nudOdjelID.Value & ",0,9999)"
                    myCommand.ExecuteNonQuery()
                Next

                ' Copying to other databases happens only when the KopirajMaticnePodatke setting
                ' is "1" (missing reads as "0"); a False result only shows an error, and the save
                ' still counts as done.
                If GetSetting("Bratenex", "OM", "KopirajMaticnePodatke", "0") = "1" Then
                    poruka_radim(True, "", "")
                    poruka_radim(False, ml_string(3297, "AŽURIRAM UDALJENU LOKACIJU !"), "")
                    Application.DoEvents()
                    ' The call receives 2 and the department ID as a Long; its result decides
                    ' which of the two messages is shown.
                    If KopirajMaticnePodatkeUDrugeBaze(2, CLng(nudOdjelID.Value)) = False Then
                        Poruka(ml_string(3298, "GREŠKA PRI SPREMANJU PODATAKA !"))
                        Application.DoEvents()
                    Else
                        Poruka(ml_string(3299, "PODACI USPJEŠNO KOPIRANI NA UDALJENE LOKACIJE !"))
                        Application.DoEvents()
                    End If
                    poruka_radim(True, "", "")
                End If

                ' Tag tells who opened this form: BRZI_UNOS reloads frmArtikli_BrziUnos's
                ' department combo ordered by name, selects the saved ID and closes, skipping the
                ' grid refresh and success message below.
                If Me.Tag = "BRZI_UNOS" Then
                    frmArtikli_BrziUnos.cboOdjel.DataSource = SelectResult("Select * from Odjeli order by Naziv", Nothing, True)
                    frmArtikli_BrziUnos.cboOdjel.SelectedValue = nudOdjelID.Value
                    Me.Close()
                    Exit Sub
                ElseIf Me.Tag = "BRZI_UNOS_SASTOJCI" Then
                    frmArtikli_BrziUnos_Sastojci.cboOdjel.DataSource = SelectResult("Select * from Odjeli order by Naziv", Nothing, True)
                    frmArtikli_BrziUnos_Sastojci.cboOdjel.SelectedValue = nudOdjelID.Value
                    'vracamo selektiranu na glavnom artiklu
                    SelektiranaTrenutna = frmArtikli_BrziUnos.cboOdjel.SelectedValue
                    frmArtikli_BrziUnos.cboOdjel.DataSource = SelectResult("Select * from Odjeli order by Naziv", Nothing, True)
                    frmArtikli_BrziUnos.cboOdjel.SelectedValue = SelektiranaTrenutna
                    Me.Close()
                    Exit Sub
                End If

                ' Reached only when Tag names neither caller: the grid is reloaded so the new row
                ' appears, then the panel returns to idle.
                NapuniOdjele()
                PostaviNakonSpremanja()
                Poruka(ml_string(4698, "PODACI ODJELA SNIMLJENI"))

            Catch ex As Exception
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4699, "GREŠKA PRI SNIMANJU ODJELA !"), ml_string(320, "Odjeli"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        Else
            Try
                ' The ID field is locked in edit mode, so WHERE ID always targets the department
                ' loaded by Prikažiodjel; if that row was removed meanwhile, no row changes and
                ' success is still reported.
                sSQL = " UPDATE Odjeli " & _
                 " SET Naziv = @Naziv, " & _
                 " StraniNaziv = @StraniNaziv, " & _
                 " Sort = " & nudSort.Value & ", " & _
                 " UserLast = @UserLast, " & _
                 " DatumLast = @DatumLast, " & _
                 " VanjskiID = @VanjskiID, " & _
                 " TipkaTekst = @TipkaTekst " & _
                 " where ID = " & nudOdjelID.Value

                myCommand.CommandText = sSQL
                myCommand.Parameters.AddWithValue("@Naziv", txtOdjelNaziv.Text)
                myCommand.Parameters.AddWithValue("@StraniNaziv", txtOdjelStraniNaziv.Text)
                myCommand.Parameters.AddWithValue("@UserLast", My.User.Name)
                myCommand.Parameters.AddWithValue("@DatumLast", Format(Date.Now, "yyyy-MM-dd HH:mm:ss"))
                myCommand.Parameters.AddWithValue("@VanjskiID", Trim(txtVanjskiID.Text))
                myCommand.Parameters.AddWithValue("@TipkaTekst", txtKratkiNaziv.Text)
                myCommand.ExecuteNonQuery()
                myCommand.Parameters.Clear()

                ' With the Orderman setting "1", every Orderman row gets PotrebanInit = 1 after an
                ' update; the insert branch does not do this.
                If GetSetting("Bratenex", "OM", "Orderman", "0") = "1" Then
                    sSQL = "UPDATE Orderman SET PotrebanInit=1"
                    myCommand.CommandText = sSQL
                    myCommand.ExecuteNonQuery()
                End If

                If GetSetting("Bratenex", "OM", "KopirajMaticnePodatke", "0") = "1" Then
                    poruka_radim(True, "", "")
                    poruka_radim(False, ml_string(3297, "AŽURIRAM UDALJENU LOKACIJU !"), "")
                    Application.DoEvents()
                    If KopirajMaticnePodatkeUDrugeBaze(2, CLng(nudOdjelID.Value)) = False Then
                        Poruka(ml_string(3298, "GREŠKA PRI SPREMANJU PODATAKA !"))
                        Application.DoEvents()
                    Else
                        Poruka(ml_string(3299, "PODACI USPJEŠNO KOPIRANI NA UDALJENE LOKACIJE !"))
                        Application.DoEvents()
                    End If
                    poruka_radim(True, "", "")
                End If

                If Me.Tag = "BRZI_UNOS" Then
                    frmArtikli_BrziUnos.cboOdjel.DataSource = SelectResult("Select * from Odjeli order by Naziv", Nothing, True)
                    frmArtikli_BrziUnos.cboOdjel.SelectedValue = nudOdjelID.Value
                    Me.Close()
                    Exit Sub
                ElseIf Me.Tag = "BRZI_UNOS_SASTOJCI" Then
                    frmArtikli_BrziUnos_Sastojci.cboOdjel.DataSource = SelectResult("Select * from Odjeli order by Naziv", Nothing, True)
                    frmArtikli_BrziUnos_Sastojci.cboOdjel.SelectedValue = nudOdjelID.Value
                    'vracamo selektiranu na glavnom artiklu
                    SelektiranaTrenutna = frmArtikli_BrziUnos.cboOdjel.SelectedValue
                    frmArtikli_BrziUnos.cboOdjel.DataSource = SelectResult("Select * from Odjeli order by Naziv", Nothing, True)
                    frmArtikli_BrziUnos.cboOdjel.SelectedValue = SelektiranaTrenutna
                    Me.Close()
                    Exit Sub
                End If

                NapuniOdjele()
                PostaviNakonSpremanja()
                Poruka(ml_string(4698, "PODACI ODJELA SNIMLJENI"))
            Catch ex As Exception
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4700, "GREŠKA PRI SNIMANJU PROMJENE ODJELA !"), ml_string(320, "Odjeli"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Loads the department of the first selected grid row into the panel and switches to edit
    ''' mode; with no row selected, SelectedRows(0) throws and the outer empty Catch leaves the form
    ''' unchanged.
    ''' </summary>
    Sub Prikažiodjel()
        Try
            If dgOdjeli.RowCount > 0 Then
                Dim I As Long

                I = dgOdjeli.SelectedRows(0).Cells("OdjelID").Value
                Dim dt As New DataTable
                Dim sSQL As String

                Try
                    ' The ID comes from the grid cell, so it is the numeric key and the query
                    ' returns at most the row for that ID; a missing row exits without touching
                    ' the fields.
                    sSQL = "SELECT * from Odjeli where ID = " & I
                    dt = SelectResult(sSQL, Nothing, True)

                    If dt.Rows.Count = 0 Then
                        dt = Nothing
                        Exit Sub
                    End If

                    ' Setting the ID fires nudOdjelID_ValueChanged, which reselects the same row;
                    ' a NULL in any later column makes that assignment throw, leaving the fields
                    ' partly filled and the ID field still in its previous mode.
                    nudOdjelID.Value = dt.Rows(0).Item("ID")
                    txtOdjelNaziv.Text = dt.Rows(0).Item("Naziv")
                    txtOdjelStraniNaziv.Text = dt.Rows(0).Item("StraniNaziv")
                    txtKratkiNaziv.Text = dt.Rows(0).Item("TipkaTekst")
                    nudSort.Value = dt.Rows(0).Item("Sort")
                    txtVanjskiID.Text = dt.Rows(0).Item("VanjskiID")
                    ' Locking the ID puts the form in edit mode, so Save will UPDATE and Delete
                    ' will act.
                    nudOdjelID.Enabled = False
                    txtOdjelNaziv.Enabled = True
                    txtOdjelStraniNaziv.Enabled = True
                    txtKratkiNaziv.Enabled = True
                    txtOdjelNaziv.Select(0, Len(txtOdjelNaziv.Text))
                    txtOdjelNaziv.Focus()
                    ' PostaviSpremi enables Save and Delete here unless the Aplikacija setting is
                    ' "1".
                    PostaviSpremi()
                Catch ex As Exception
                    Poruka(ml_string(4701, "GREŠKA PRI UČITAVANJU PODATAKA ZA ODJEL ") & I & " !")
                End Try

                dt = Nothing
                sSQL = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub dgOdjeli_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgOdjeli.CellClick
        ' Every cell click reloads from the database, so the panel shows stored values and
        ' discards unsaved edits.
        Prikažiodjel()
    End Sub

    Private Sub dgOdjeli_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgOdjeli.DataBindingComplete
        ' After each rebinding no row is selected, so nothing is highlighted until the user clicks
        ' or an ID is entered.
        dgOdjeli.ClearSelection()
    End Sub

    Private Sub dgOdjeli_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgOdjeli.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub btnBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisi.Click
        If OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        ' Delete runs only on a loaded department, so it takes the right to change one (15), as save does.
        If Not DozvolaOK(15&, gUserID, True) Then
            Exit Sub
        End If
        ' The prompt comes after the main-database and rights checks, so a refused user never sees
        ' it.
        If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4702, "Jeste li sigurni da želite brisati podatke za odjel ?"), ml_string(320, "Odjeli"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub


        Dim sSQL As String = ""
        Dim myCommand As New SqlClient.SqlCommand(sSQL, myConnection)

        ' In new-record mode (ID enabled) the handler ends silently, since there is no stored
        ' department to delete.
        If nudOdjelID.Enabled = False Then
            Try
                ' One batch removes the department and its OdjeliBrzeTipke rows with the same ID;
                ' if the first statement fails, the Catch shows the delete error.
                sSQL = " DELETE from Odjeli where ID = " & nudOdjelID.Value & "; DELETE from OdjeliBrzeTipke where ID = " & nudOdjelID.Value
                myCommand.CommandText = sSQL
                myCommand.ExecuteNonQuery()

                ' As with an update, the Orderman setting "1" marks every Orderman row with
                ' PotrebanInit = 1 after a delete.
                If GetSetting("Bratenex", "OM", "Orderman", "0") = "1" Then
                    sSQL = "UPDATE Orderman SET PotrebanInit=1"
                    myCommand.CommandText = sSQL
                    myCommand.ExecuteNonQuery()
                End If

                ' The grid is reloaded so the deleted row disappears, and the panel returns to
                ' idle.
                NapuniOdjele()
                PostaviNakonSpremanja()
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4703, "Podaci odjela obrisani !"), ml_string(320, "Odjeli"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4704, "GREŠKA PRI BRISANJU ODJELA !"), ml_string(320, "Odjeli"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If
    End Sub

    Private Sub nudSort_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudSort.GotFocus
        ' Selects the whole Sort value on focus so typing replaces it.
        nudSort.Select(0, Len(nudSort.Text))
    End Sub

    Private Sub nudSort_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudSort.KeyDown
        ' Enter moves on to the next field like Tab.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudSort_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudSort.LostFocus
    End Sub

    Private Sub txtVanjskiID_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVanjskiID.GotFocus
        ' Selects the whole external ID on focus so typing replaces it.
        txtVanjskiID.Select(0, Len(txtVanjskiID.Text))
    End Sub

    Private Sub txtVanjskiID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtVanjskiID.KeyDown
        ' Enter moves on to the next field like Tab.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtVanjskiID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVanjskiID.LostFocus
    End Sub

    Private Sub txtKratkiNaziv_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKratkiNaziv.GotFocus
        ' Selects the whole short name on focus so typing replaces it.
        txtKratkiNaziv.Select(0, Len(txtKratkiNaziv.Text))
    End Sub

    Private Sub txtKratkiNaziv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKratkiNaziv.KeyDown
        ' Enter moves on to the next field like Tab.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtKratkiNaziv_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKratkiNaziv.LostFocus
    End Sub

    Private Sub dgOdjeli_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgOdjeli.CellContentClick

    End Sub

    Public Sub New()


        ' ovaj poziv je potreban dizajneru obrazaca.
        InitializeComponent()
        ' The back colour is set from postavi_boje only after InitializeComponent has created the
        ' form's controls; the DevExpress Localizer.Active assignment below is a static setting,
        ' so it applies to every DevExpress editor in the application, not only to this form.
        Me.BackColor = postavi_boje(Me)
        ' Dodajte sve inicijalizacije nakon poziva funkcije InitializeComponent().
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
