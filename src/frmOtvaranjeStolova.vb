''' <summary>
''' Keeps named groups per MT value in OtvaranjeStolaG, and each group's ordered items in
''' OtvaranjeStolaS, with a printer for each item. An item is either a predefined message (Vrsta 1)
''' or an article (Vrsta 2). Choosing an MT fills dgv with its groups. Clicking a group copies its
''' ID and name into nudID and txtNaziv, loads both item grids and enables the item controls. nudID
''' is the shared state: 0 means a new, unsaved group, and any other value is the group that saves,
''' item additions and deletions act on. Every writing handler first requires OvaBaza.IsGlavna.
''' </summary>
Public Class frmOtvaranjeStolova
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub frmOtvaranjeStolova_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fills the MT combo from the MT table sorted by name. NazivMT is shown, and the MT key
        ' becomes SelectedValue, which later queries concatenate into their SQL.
        Me.cboMT.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
        Me.cboMT.DisplayMember = "NazivMT"
        Me.cboMT.ValueMember = "MT"

        ' With no MT rows there is nothing to group under, so the form shows a notice and closes
        ' before any grid is loaded.
        If Me.cboMT.Items.Count = 0 Then ' 4799   'NEMA UNESENIH MJESTA TROŠKA !
            XtraMessageBox.Show(MLString.ml_string(4799, "NEMA UNESENIH MJESTA TROŠKA !"), _
                                MLString.ml_string(4800, "ŠANKOVI"), MessageBoxButtons.OK, _
                                 MessageBoxIcon.Information)
            Me.Close()
            Exit Sub
        End If

        ' Preselects the stored DefMT setting, and a missing setting yields 0 through the "0"
        ' default and Val. Setting SelectedValue from code does not raise
        ' SelectionChangeCommitted, so the groups are loaded explicitly a few lines below.
        Me.cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        ' Starts with no group chosen: ID 0, item controls off, and only btnNoviUnos usable.
        Isprazni()
        UcitajArtikleOtvaranjeStolova()
        Me.btnNoviUnos.Enabled = True
        Me.btnSpremi.Enabled = False
        Me.btnBrisi.Enabled = False

        btnNoviUnos.Focus()
    End Sub

    ''' <summary>
    ''' Resets the editor to a new, unsaved group. nudID 0 is what makes btnSpremi insert rather
    ''' than update. The item buttons and group boxes are disabled because SpremiArtikl and
    ''' BrisiArtikl need a saved group ID.
    ''' </summary>
    Private Sub Isprazni()
        Me.nudID.Value = 0
        Me.txtNaziv.Clear()

        Me.btnDodajPredef.Enabled = False
        Me.btnDodajArtikl.Enabled = False
        Me.gbPredef.Enabled = False
        Me.gbArtikli.Enabled = False
    End Sub
    Private Sub btnNoviUnos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoviUnos.Click
        ' Master data may only be changed on the main database, and the same guard opens every
        ' handler that writes.
        If Not OvaBaza.IsGlavna Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub ' 3287 'MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!
        End If

        ' Clears the fields and both item grids and deselects dgv, so nothing refers to the
        ' previously clicked group. Only saving is enabled here, because deleting needs a group
        ' clicked in dgv.
        Isprazni()
        IsprazniArtikleGrid()
        Me.dgv.ClearSelection()
        Me.btnSpremi.Enabled = True
        Me.btnBrisi.Enabled = False
        Me.cboMT.Focus()
    End Sub
    ''' <summary>
    ''' Empties both item grids while keeping their column names. The queries match those in
    ''' UcitajPredefPorukeArtikle but filter on Vrsta -1, a value this form never writes, since
    ''' SpremiArtikl writes only 1 or 2.
    ''' </summary>
    Private Sub IsprazniArtikleGrid()
        Dim dt As DataTable = Nothing
        Try
            dt = SelectResult("Select OtvaranjeStolaS.IDArtikla as IDPredef, PredefPoruke.Poruka as NazivPredef, " & _
                                           "OtvaranjeStolaS.Printer as PrinterPredef,OtvaranjeStolaS.BrStavke as BrStavkePredef " & _
                                           "from OtvaranjeStolaS inner join PredefPoruke on PredefPoruke.ID = OtvaranjeStolaS.IDArtikla " & _
                                           "where OtvaranjeStolaS.ID = " & "-1" & " and OtvaranjeStolaS.Vrsta=" & "-1" & " order by BrStavke", Nothing, True)
            Me.dgvPredefPoruke.DataSource = dt
            Me.dgvPredefPoruke.ClearSelection()
        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(4801, "GREŠKA PRI PRIKAZU PREDEFINIRANIH PORUKA") & vbNewLine & vbNewLine & ex.Message, _
                                MLString.ml_string(4802, "OTVARANJE STOLOVA"), _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
        End Try

        Try
            dt = SelectResult("Select OtvaranjeStolaS.IDArtikla, Artikli.Naziv as NazivArtikla," & _
                                           "OtvaranjeStolaS.Printer as PrinterArtikla,OtvaranjeStolaS.BrStavke as BrStavkeArtikli " & _
                                           "from OtvaranjeStolaS inner join Artikli on Artikli.ID = OtvaranjeStolaS.IDArtikla " & _
                                           "where OtvaranjeStolaS.ID = " & "-1" & " and OtvaranjeStolaS.Vrsta=" & "-1" & " order by BrStavke", Nothing, True)
            Me.dgvArtikli.DataSource = dt
            Me.dgvArtikli.ClearSelection()
            ' Also resets nudID to 0, so every caller of this method leaves the form on a new
            ' group. cboMT_SelectionChangeCommitted and btnBrisi_Click rely on this so a later
            ' save does not target a group of another MT or a deleted one.
            Isprazni()
        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(4803, "GREŠKA PRI PRIKAZU ARTIKALA") & vbNewLine & vbNewLine & ex.Message, _
                                MLString.ml_string(4802, "OTVARANJE STOLOVA"), _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        If Not OvaBaza.IsGlavna Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        ' The buttons are set before the save runs, so Spremi and Brisi stay disabled even if it
        ' fails. The item controls are not enabled here, so after inserting a new group the user
        ' must click it in dgv before adding items.
        Me.btnNoviUnos.Enabled = True
        Me.btnBrisi.Enabled = False
        Me.btnSpremi.Enabled = False

        Dim SQLstr As String = ""
        Dim cmd As New SqlClient.SqlCommand("", myConnection)

        Try

            ' nudID 0 means a new group. The INSERT and the SCOPE_IDENTITY select run as one
            ' batch, and ExecuteScalar returns the new ID, e.g. 15. That ID is written back to
            ' nudID, so the next save updates row 15 instead of inserting again.
            If Me.nudID.Value = 0 Then ' za dodati
                SQLstr = "INSERT INTO OtvaranjeStolaG (MT,Naziv) Values (" & Me.cboMT.SelectedValue & ",@Naziv); " & _
                    "SELECT ID FROM OtvaranjeStolaG WHERE (ID = SCOPE_IDENTITY())"
                cmd.CommandText = SQLstr
                cmd.Parameters.AddWithValue("@Naziv", Me.txtNaziv.Text)
                Me.nudID.Value = cmd.ExecuteScalar
            Else ' za ažurirat
                SQLstr = "UPDATE OtvaranjeStolaG SET MT=" & _
                       Me.cboMT.SelectedValue & ", Naziv=@Naziv where ID=" & _
                        Me.nudID.Value
                cmd.CommandText = SQLstr
                cmd.Parameters.AddWithValue("@Naziv", Me.txtNaziv.Text)
                cmd.ExecuteNonQuery()
            End If
            ' Reloads dgv for the MT in the combo, so a new or renamed group appears in its sorted
            ' place.
            UcitajArtikleOtvaranjeStolova()
            Poruka(MLString.ml_string(3316, "PODACI USPJEŠNO SPREMLJENI")) 'PODACI USPJEŠNO SPREMLJENI
            Application.DoEvents()

        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(4804, "GREŠKA PRI SPREMANJU NAZIVA GRUPE - OTVARANJA STOLA") & vbNewLine & vbNewLine & ex.Message, _
                                MLString.ml_string(743, "OTVARANJE STOLA"), _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub dgv_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick

    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus

    End Sub

    ''' <summary>
    ''' Enter moves focus on as Tab would, matching txtNaziv_KeyDown.
    ''' </summary>
    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
            Exit Sub
        End If
    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus

    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Only user changes raise this event. It reloads the group list for the new MT, then
    ''' IsprazniArtikleGrid clears the item grids and resets nudID to 0, so the next save creates a
    ''' group under the new MT.
    ''' </summary>
    Private Sub cboMT_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectionChangeCommitted
        UcitajArtikleOtvaranjeStolova()
        IsprazniArtikleGrid()
    End Sub
    Private Sub UcitajArtikleOtvaranjeStolova()
        Dim dt As DataTable = Nothing
        Try
            ' Lists the chosen MT's groups by name, and its ID and Naziv columns are the ones
            ' dgv_Click reads.
            dt = SelectResult("Select ID, Naziv from OtvaranjeStolaG where MT=" & Me.cboMT.SelectedValue & " order by Naziv", Nothing, True)
            Me.dgv.DataSource = dt
            Me.dgv.ClearSelection()
        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(4805, "GREŠKA PRI PRIKAZU ARTIKALA OTVARANJA STOLA") & vbNewLine & vbNewLine & ex.Message, _
                                MLString.ml_string(4802, "OTVARANJE STOLOVA"), _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Makes the clicked group the current one: its ID and name go into nudID and txtNaziv, its
    ''' items are loaded and all edit controls are enabled. A failure, such as no selected row, is
    ''' caught without any message.
    ''' </summary>
    Private Sub dgv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgv.Click
        If Me.dgv.RowCount = 0 Then Exit Sub
        Try
            Me.nudID.Value = dgv.SelectedRows(0).Cells("ID").Value
            Me.txtNaziv.Text = dgv.SelectedRows(0).Cells("Naziv").Value
            UcitajPredefPorukeArtikle()
            Me.btnNoviUnos.Enabled = True
            Me.btnBrisi.Enabled = True
            Me.btnSpremi.Enabled = True

            Me.btnDodajPredef.Enabled = True
            Me.btnDodajArtikl.Enabled = True
            Me.gbPredef.Enabled = True
            Me.gbArtikli.Enabled = True
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The group ID is read from nudID, which keeps the group after a save reloads dgv and clears
    ''' its selection.
    ''' </summary>
    Private Sub UcitajPredefPorukeArtikle()
        Dim dt As DataTable = Nothing
        Try
            ' Vrsta 1 rows are predefined messages joined on PredefPoruke. The aliases IDPredef,
            ' PrinterPredef and BrStavkePredef are the cell names the grid handlers and
            ' BrisiArtikl read back.
            dt = SelectResult("Select OtvaranjeStolaS.IDArtikla as IDPredef, PredefPoruke.Poruka as NazivPredef, " & _
                                           "OtvaranjeStolaS.Printer as PrinterPredef,OtvaranjeStolaS.BrStavke as BrStavkePredef " & _
                                           "from OtvaranjeStolaS inner join PredefPoruke on PredefPoruke.ID = OtvaranjeStolaS.IDArtikla " & _
                                           "where OtvaranjeStolaS.ID = " & Me.nudID.Value & " and OtvaranjeStolaS.Vrsta = 1" & " order by BrStavke", Nothing, True)
            Me.dgvPredefPoruke.DataSource = dt
            Me.dgvPredefPoruke.ClearSelection()
        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(4801, "GREŠKA PRI PRIKAZU PREDEFINIRANIH PORUKA") & vbNewLine & vbNewLine & ex.Message, _
                                MLString.ml_string(4802, "OTVARANJE STOLOVA"), _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
        End Try

        Try
            ' Vrsta 2 rows are articles joined on Artikli, ordered by BrStavke like the messages.
            ' The grid handlers read back IDArtikla, PrinterArtikla and BrStavkeArtikli.
            dt = SelectResult("Select OtvaranjeStolaS.IDArtikla, Artikli.Naziv as NazivArtikla," & _
                                           "OtvaranjeStolaS.Printer as PrinterArtikla,OtvaranjeStolaS.BrStavke as BrStavkeArtikli " & _
                                           "from OtvaranjeStolaS inner join Artikli on Artikli.ID = OtvaranjeStolaS.IDArtikla " & _
                                           "where OtvaranjeStolaS.ID = " & Me.nudID.Value & " and OtvaranjeStolaS.Vrsta = 2" & " order by BrStavke", Nothing, True)
            Me.dgvArtikli.DataSource = dt
            Me.dgvArtikli.ClearSelection()

        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(4803, "GREŠKA PRI PRIKAZU ARTIKALA") & vbNewLine & vbNewLine & ex.Message, _
                                MLString.ml_string(4802, "OTVARANJE STOLOVA"), _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub btnDodajPredef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDodajPredef.Click
        If Not OvaBaza.IsGlavna Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        ' An empty result means nothing was chosen. Otherwise the code takes the item ID from
        ' before the semicolon and the printer from after it, so "42;P1" gives ID 42 and printer
        ' P1.
        Dim FindStr As String = frmFindPLUOtvaranjeStola.FindPLU(True)

        If FindStr <> "" Then
            Dim words(1) As Object
            words = FindStr.Split(CChar(";"))
            Dim logInKey As Long = CLng(words(0))
            Dim Printer As String = CStr(words(1))

            SpremiArtikl(True, logInKey, Printer)
        End If

    End Sub

    ''' <summary>
    ''' Adds an item to the current group, or, when a row with the same group, Vrsta and IDArtikla
    ''' exists, only replaces its printer, so an item is never listed twice in a group. PredefPoruka
    ''' selects Vrsta 1 for a message or 2 for an article.
    ''' </summary>
    Private Sub SpremiArtikl(ByVal PredefPoruka As Boolean, ByVal ID As Long, ByVal Printer As String)
        Dim SQLstr As String = ""
        Dim cmd As New SqlClient.SqlCommand("", myConnection)
        Dim dt As DataTable = Nothing
        Try
            dt = SelectResult("Select * from OtvaranjeStolaS where ID=" & Me.nudID.Value & " and Vrsta=" & IIf(PredefPoruka, 1, 2) & " and IDArtikla=" & ID, Nothing, True)
            If dt.Rows.Count > 0 Then ' update
                SQLstr = "UPDATE OtvaranjeStolaS SET Printer=@Printer where ID=" & Me.nudID.Value & " and Vrsta=" & IIf(PredefPoruka, 1, 2) & " and IDArtikla=" & ID

            Else ' insert
                ' A new row gets BrStavke one above the highest BrStavke in the whole
                ' OtvaranjeStolaS table, not just this group. With a maximum of 7 anywhere the row
                ' gets 8, and with an empty table isnull gives 0 + 1 = 1.
                SQLstr = "INSERT INTO OtvaranjeStolaS (ID,BrStavke,IDArtikla,Vrsta,Printer) " & _
                         "Select " & Me.nudID.Value & ",isnull(MAX(BrStavke),0)+1 as BrStavke," & ID & "," & IIf(PredefPoruka, 1, 2) & ",@Printer from OtvaranjeStolaS"
            End If

            cmd.CommandText = SQLstr
            cmd.Parameters.AddWithValue("@Printer", Printer)
            cmd.ExecuteNonQuery()
            ' Reloads both item grids of the current group so the new row or printer is shown.
            UcitajPredefPorukeArtikle()

            Poruka(MLString.ml_string(3316, "PODACI USPJEŠNO SPREMLJENI")) 'PODACI USPJEŠNO SPREMLJENI
            Application.DoEvents()

        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(3822, "GREŠKA PRI SPREMANJU PODATAKA") & vbNewLine & vbNewLine & ex.Message, _
                                MLString.ml_string(4806, "OTVARANJE STOILA - SPREMI ARTIKL"), _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub txtNaziv_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNaziv.GotFocus
        ' Selects the whole name on entry so typing replaces it.
        txtNaziv.Select(0, Len(txtNaziv.Text))
    End Sub

    Private Sub txtNaziv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNaziv.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtNaziv_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNaziv.LostFocus

    End Sub

    Private Sub txtNaziv_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNaziv.TextChanged

    End Sub


    ''' <summary>
    ''' Clears any row the grid selects when first shown, so no group looks chosen until the user
    ''' clicks one.
    ''' </summary>
    Private Sub frmOtvaranjeStolova_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        dgv.ClearSelection()
    End Sub

    Private Sub btnBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisi.Click
        If Not OvaBaza.IsGlavna Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        If XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3412, "BRISANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim SQLstr As String = ""
        Dim cmd As New SqlClient.SqlCommand("", myConnection)
        Try

            ' Deletes the group header, limited to the MT in the combo, and then all its items by
            ' group ID. The two statements run as separate commands.
            SQLstr = "DELETE FROM OtvaranjeStolaG where MT=" & Me.cboMT.SelectedValue & " and ID=" & Me.nudID.Value
            cmd.CommandText = SQLstr
            cmd.ExecuteNonQuery()

            SQLstr = "DELETE FROM OtvaranjeStolaS where ID=" & Me.nudID.Value
            cmd.CommandText = SQLstr
            cmd.ExecuteNonQuery()

            Poruka(MLString.ml_string(4807, "GRUPA USPJEŠNO OBRISANA"))
            Application.DoEvents()

            ' Refreshes dgv and empties the item grids. Through IsprazniArtikleGrid, it also
            ' resets nudID to 0 so the deleted ID is no longer used.
            UcitajArtikleOtvaranjeStolova()
            IsprazniArtikleGrid()

            Me.btnBrisi.Enabled = False
            Me.btnNoviUnos.Enabled = True
            Me.btnSpremi.Enabled = False

        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(3414, "GREŠKA PRI BRISANJU") & vbNewLine & vbNewLine & ex.Message, _
                                MLString.ml_string(4808, "BRISANJE GRUPE"), _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Same flow as btnDodajPredef_Click, but FindPLU(False) picks an article, which is stored as
    ''' Vrsta 2.
    ''' </summary>
    Private Sub btnDodajArtikl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDodajArtikl.Click
        If Not OvaBaza.IsGlavna Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        Dim FindStr As String = frmFindPLUOtvaranjeStola.FindPLU(False)

        If FindStr <> "" Then
            Dim words(1) As Object
            words = FindStr.Split(CChar(";"))
            Dim logInKey As Long = CLng(words(0))
            Dim Printer As String = CStr(words(1))

            SpremiArtikl(False, logInKey, Printer)
        End If
    End Sub

    Private Sub dgvPredefPoruke_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPredefPoruke.CellContentClick
        ' Column index 2 is PrinterPredef when the grid's columns follow the query order. The
        ' current printer is passed to FindPrinteri, and an empty result cancels. Otherwise
        ' SpremiArtikl takes its update branch, because the row already exists.
        If e.ColumnIndex = 2 Then
            If Not OvaBaza.IsGlavna Then
                Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
                Application.DoEvents()
                Exit Sub
            End If
            Dim PrinterStr As String = frmOtvaranjeStolovaPrinteri.FindPrinteri(CStr(dgvPredefPoruke.SelectedRows(0).Cells("PrinterPredef").Value))
            If PrinterStr = "" Then Exit Sub

            SpremiArtikl(True, CLng(dgvPredefPoruke.SelectedRows(0).Cells("IDPredef").Value), PrinterStr)
            UcitajPredefPorukeArtikle()
        End If
    End Sub

    Private Sub dgvPredefPoruke_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dgvPredefPoruke.KeyDown
        If Not OvaBaza.IsGlavna Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        ' Delete removes the selected message after confirmation, and BrisiArtikl reads that same
        ' selected row for its BrStavke.
        If e.KeyCode = Keys.Delete Then
            If dgvPredefPoruke.SelectedRows.Count = 0 Then Exit Sub
            If XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?"), _
                                   MLString.ml_string(3412, "BRISANJE"), _
                                   MessageBoxButtons.YesNo, _
                                   MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

            BrisiArtikl(True, CLng(dgvPredefPoruke.SelectedRows(0).Cells("IDPredef").Value))
        End If
    End Sub

    ''' <summary>
    ''' Removes one item from the current group and closes the numbering gap: every item of the
    ''' group, of either Vrsta, with a larger BrStavke moves down by one. With items numbered 3, 5
    ''' and 8, removing 5 leaves 3 and 7. The removed BrStavke comes from the selected row of
    ''' dgvPredefPoruke or dgvArtikli, so that grid needs a selection.
    ''' </summary>
    Private Sub BrisiArtikl(ByVal PredefPoruka As Boolean, ByVal ID As Long)
        Dim SQLstr As String = ""
        Dim cmd As New SqlClient.SqlCommand("", myConnection)
        Dim dt As DataTable = Nothing
        Try

            If PredefPoruka Then
                SQLstr = "DELETE From OtvaranjeStolaS where ID=" & Me.nudID.Value & " and IDArtikla=" & ID & " and Vrsta=1 ;" & _
                         "UPDATE OtvaranjeStolaS set BrStavke=BrStavke-1 where ID=" & Me.nudID.Value & " and BrStavke >" & dgvPredefPoruke.SelectedRows(0).Cells("BrStavkePredef").Value
            Else
                SQLstr = "DELETE From OtvaranjeStolaS where ID=" & Me.nudID.Value & " and IDArtikla=" & ID & " and Vrsta=2 ;" & _
                         "UPDATE OtvaranjeStolaS set BrStavke=BrStavke-1 where ID=" & Me.nudID.Value & " and BrStavke >" & dgvArtikli.SelectedRows(0).Cells("BrStavkeArtikli").Value
            End If

            cmd.CommandText = SQLstr
            cmd.ExecuteNonQuery()
            ' Reloads both grids so the shifted BrStavke values are shown.
            UcitajPredefPorukeArtikle()

            Poruka(MLString.ml_string(4635, "PODACI USPJEŠNO OBRISANI")) 'PODACI USPJEŠNO OBRISANI
            Application.DoEvents()

        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(4809, "GREŠKA PRI BRISANJU PODATAKA") & vbNewLine & vbNewLine & ex.Message, _
                                MLString.ml_string(4810, "OTVARANJE STOILA - BRIŠI ARTIKL"), _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub dgvArtikli_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvArtikli.CellContentClick
        ' Works like the message grid's handler: index 2 is PrinterArtikla when columns follow the
        ' query order, and the existing row's printer is replaced.
        If e.ColumnIndex = 2 Then
            If Not OvaBaza.IsGlavna Then
                Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
                Application.DoEvents()
                Exit Sub
            End If
            Dim PrinterStr As String = frmOtvaranjeStolovaPrinteri.FindPrinteri(CStr(dgvArtikli.SelectedRows(0).Cells("PrinterArtikla").Value))
            If PrinterStr = "" Then Exit Sub

            SpremiArtikl(False, CLng(dgvArtikli.SelectedRows(0).Cells("IDArtikla").Value), PrinterStr)
            UcitajPredefPorukeArtikle()
        End If
    End Sub

    Private Sub dgvArtikli_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dgvArtikli.KeyDown
        If Not OvaBaza.IsGlavna Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        ' Delete removes the selected article, and the Vrsta 2 filter in BrisiArtikl leaves a
        ' message with the same ID untouched.
        If e.KeyCode = Keys.Delete Then
            If dgvArtikli.SelectedRows.Count = 0 Then Exit Sub
            If XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?"), _
                                   MLString.ml_string(3412, "BRISANJE"), _
                                   MessageBoxButtons.YesNo, _
                                   MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

            BrisiArtikl(False, CLng(dgvArtikli.SelectedRows(0).Cells("IDArtikla").Value))
        End If
    End Sub

    ''' <summary>
    ''' After the designer setup, the form takes its back colour from postavi_boje.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a static DevExpress property, so this localizer applies to the
        ' editors of the whole application, not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub
End Class
