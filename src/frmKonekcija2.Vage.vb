' Edits scale-related settings on the connection form: scale devices in VagaPostavke,
' weighed-barcode prefixes in Vaga, terminal file paths, and deletion of saved connections. Scale
' devices follow one cycle: NapuniVage loads the rows for the current MT into dgvVage,
' dgvVage_Click copies a row into the edit controls, btnSpremiVagu inserts or updates, and
' btnBrisiVagu deletes, with both reloading the grid afterwards. nudIDVage is the shared mode
' marker: 0 means the next save inserts, and any other value is the ID to update or delete.
' Barcode prefixes use txtFlagVagano.Enabled the same way: enabled means a new prefix, and
' disabled means the prefix picked from dgFlagVagano is being edited or deleted. Combo selections
' are stored as their index numbers, so the combo item order must match the stored values.
Partial Public Class frmKonekcija2
    Inherits System.Windows.Forms.Form

#Region "Vage"

    ''' <summary>
    ''' Reloads the scale grid and resets the edit combos to their new-entry defaults. Any load
    ''' failure, including a combo with too few items for the index set below, is reported with one
    ''' generic message.
    ''' </summary>
    Private Sub NapuniVage()
        Try
            Dim dt_Vage As DataTable

            ' The MT filter comes from the stored default-MT setting, which is "0" when it is
            ' absent. The aliases IDVage and NazivVage are the column names dgvVage_Click reads,
            ' so renaming them breaks row selection.
            dt_Vage = modSmartOffice.SelectResult("Select ID as IDVage,Naziv as NazivVage,ModelVage,VrstaKomunikacije,IPAdresa,Aktivno,BrojTipki from VagaPostavke where MT=" & GetSetting("Bratenex", "OM", "DefMT", "0") & " order by ID", Nothing, True)
            dgvVage.DataSource = dt_Vage

            ' Only the local reference is dropped. The grid's DataSource still holds the table.
            dt_Vage = Nothing

            ' These indexes are written straight into ModelVage, VrstaKomunikacije and BrojTipki
            ' on save, so they are the values a new scale gets unless the user changes them.
            ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, so the IP
            ' box's enabled state is left as it was.
            cboModelVage.SelectedIndex = 0
            cboVrstaKomunikacije.SelectedIndex = 1
            cboBrojTipki.SelectedIndex = 1
            ' Leaves no row highlighted, which matches the edit fields being in new-entry state.
            dgvVage.ClearSelection()
        Catch ex As Exception
            CMessageBox.Show(MLString.ml_string(4367, "GREŠKA PRI UČITAVANJU VAGA IZ TABLICE VagaPostavke"), "VAGE", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub NapuniFlagVagano()
        ' Column order matters here. Grid styles the columns by position, Flag first and then the
        ' digit count under its display alias.
        dgFlagVagano.DataSource = PostavkeSelectResult("Select Flag ,ZnamSifre as 'Broj znamenki u šifri' from Vaga order by Flag")

        Grid()
    End Sub

    ''' <summary>
    ''' Uses column indexes 0 and 1, so it relies on the two-column query in NapuniFlagVagano.
    ''' </summary>
    Private Sub Grid()
        dgFlagVagano.Columns(0).Width = 50
        dgFlagVagano.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgFlagVagano.Columns(1).Width = 140
        dgFlagVagano.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    End Sub

    ''' <summary>
    ''' Loads the clicked prefix into the edit fields and switches to edit mode. Edit mode is what
    ''' btnSpremiFlag and btnBrisiFlag test through txtFlagVagano.Enabled. The outer empty Catch
    ''' silently ignores failures such as a click with no selected row.
    ''' </summary>
    Private Sub dgFlagVagano_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgFlagVagano.Click

        Try
            If dgFlagVagano.RowCount > 0 Then
                Dim pomFlag As Integer

                ' Reads the first selected row. CInt turns a cell such as "21" into 21, which is
                ' then used in the query text below.
                pomFlag = CInt(dgFlagVagano.SelectedRows(0).Cells("Flag").Value)

                ' Edit mode is entered before the database reread. If the reread finds no row and
                ' exits early, the form stays in edit mode with whatever text the boxes already
                ' held.
                Me.txtFlagVagano.Enabled = False
                btnBrisiFlag.Enabled = True

                Dim dt As New DataTable
                Dim SQL As String

                Try
                    SQL = "SELECT * from Vaga where Flag = " & pomFlag
                    dt = modSmartOffice.SelectResult(SQL, Nothing, True)

                    If dt.Rows.Count = 0 Then
                        dt = Nothing
                        Exit Sub
                    End If

                    ' Values come from the database row, not from the grid cells, so the edit
                    ' fields show the stored values.
                    Me.txtFlagVagano.Text = dt.Rows(0)("Flag")
                    Me.cboZnamSifre.Text = dt.Rows(0)("ZnamSifre")

                Catch ex As Exception
                    Poruka(MLString.ml_string(4368, "GREŠKA PRI UČITAVANJU PODATAKA ZA VAGANE BARCODOVE ") & pomFlag & " !")
                End Try

                dt = Nothing
                SQL = Nothing
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Returns "NOK" when any row currently loaded in dgFlagVagano has a Flag cell equal to the
    ''' given text, and "OK" otherwise, including when the grid is empty. It checks only the loaded
    ''' grid, not the table itself, so the grid must be fresh (NapuniFlagVagano) for the check to
    ''' hold.
    ''' </summary>
    Private Function ProvjeriFlag(ByVal Flag As String) As String
        If dgFlagVagano.RowCount > 0 Then
            For i As Integer = 0 To dgFlagVagano.RowCount - 1
                If dgFlagVagano.Rows(i).Cells("Flag").Value = Flag Then
                    Return "NOK"
                End If
            Next
        Else
            Return "OK"
        End If

        Return "OK"
    End Function

    ''' <summary>
    ''' Saves a prefix after confirmation. txtFlagVagano.Enabled selects INSERT for a new prefix or
    ''' UPDATE for the prefix chosen in the grid. Both paths require exactly two characters. The
    ''' command uses the form-level myConnection, which this method does not open, and
    ''' ExecuteNonQuery needs it open.
    ''' </summary>
    Private Sub btnSpremiFlag_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSpremiFlag.Click
        If CMessageBox.Show(MLString.ml_string(4369, "Jeste li sigurni da želite snimiti podatke ?"), MLString.ml_string(160, "Opcije"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim SQL As String = ""
        Dim cmd As SqlClient.SqlCommand
        ' Created with empty text. Each branch sets CommandText and adds its own parameters before
        ' executing.
        cmd = New SqlClient.SqlCommand(SQL, myConnection)

        If Me.txtFlagVagano.Enabled = True Then
            ' Only the length is checked. For example, "2" and "210" are rejected with the message
            ' below, while "21" passes on to the duplicate check.
            If Len(txtFlagVagano.Text) = 2 Then
                Dim pomFlag As String

                pomFlag = ProvjeriFlag(txtFlagVagano.Text)

                ' Anything but "OK" means the prefix is already in the grid, so nothing is
                ' inserted.
                If pomFlag = "OK" Then
                    Try
                        SQL = " INSERT INTO Vaga ( Flag, ZnamSifre)  VALUES ( @Flag,@ZnamSifre)"
                        cmd.CommandText = SQL
                        cmd.Parameters.AddWithValue("@Flag", txtFlagVagano.Text)
                        cmd.Parameters.AddWithValue("@ZnamSifre", Me.cboZnamSifre.Text)
                        cmd.ExecuteNonQuery()

                        ' The reload makes the new prefix visible and lets later ProvjeriFlag
                        ' calls see it as a duplicate.
                        NapuniFlagVagano()

                        txtFlagVagano.Clear()
                        ' After Clear the text is empty, so this selects zero characters and only
                        ' places the caret before focus returns to the box.
                        txtFlagVagano.Select(0, Len(txtFlagVagano.Text))
                        txtFlagVagano.Focus()

                        CMessageBox.Show(MLString.ml_string(4370, "Podaci za barcode snimljeni !"), MLString.ml_string(160, "Opcije"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Catch ex As Exception
                        CMessageBox.Show(MLString.ml_string(4371, "GREŠKA PRI SNIMANJU PODATAKA ZA BARCODE !"), MLString.ml_string(160, "Opcije"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End Try
                Else
                    CMessageBox.Show(MLString.ml_string(4372, "Odabrani Prefix već postoji !"), MLString.ml_string(160, "Opcije"), MessageBoxButtons.OK, MessageBoxIcon.Information)

                    txtFlagVagano.Select(0, Len(txtFlagVagano.Text))
                    txtFlagVagano.Focus()
                End If

            Else
                CMessageBox.Show(MLString.ml_string(4373, "Prefix mora biti 2 znamenke !"), MLString.ml_string(160, "Opcije"), MessageBoxButtons.OK, MessageBoxIcon.Information)

                txtFlagVagano.Select(0, Len(txtFlagVagano.Text))
                txtFlagVagano.Focus()
            End If
        Else
            If Len(txtFlagVagano.Text) = 2 Then
                Try
                    ' Keyed by Flag. In edit mode the prefix box is disabled, so only the digit
                    ' count can change and the prefix itself cannot.
                    SQL = " UPDATE Vaga  SET ZnamSifre = @ZnamSifre where Flag = @Flag"

                    cmd.CommandText = SQL
                    cmd.Parameters.AddWithValue("@ZnamSifre", Me.cboZnamSifre.Text)
                    cmd.Parameters.AddWithValue("@Flag", txtFlagVagano.Text)
                    cmd.ExecuteNonQuery()

                    NapuniFlagVagano()

                    ' Re-enabling the box returns the form to new-prefix mode. btnBrisiFlag stays
                    ' enabled, but its handler refuses to run while the box is enabled.
                    txtFlagVagano.Enabled = True
                    txtFlagVagano.Clear()
                    txtFlagVagano.Select(0, Len(txtFlagVagano.Text))
                    txtFlagVagano.Focus()

                    CMessageBox.Show(MLString.ml_string(4370, "Podaci za barcode snimljeni !"), MLString.ml_string(160, "Opcije"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    CMessageBox.Show(MLString.ml_string(4374, "GREŠKA PRI SNIMANJU PROMJENE PODATAKA ZA BARCODE !"), MLString.ml_string(160, "Opcije"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
            Else
                CMessageBox.Show(MLString.ml_string(4373, "Prefix mora biti 2 znamenke !"), MLString.ml_string(160, "Opcije"), MessageBoxButtons.OK, MessageBoxIcon.Information)

                txtFlagVagano.Select(0, Len(txtFlagVagano.Text))
                txtFlagVagano.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the prefix chosen in the grid. The enabled-box guard runs before confirmation, so a
    ''' delete is only possible after dgFlagVagano_Click has put the form into edit mode. Because of
    ''' that early exit, the later Enabled = False test always holds.
    ''' </summary>
    Private Sub btnBrisiFlag_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrisiFlag.Click
        If Me.txtFlagVagano.Enabled = True Then
            Poruka(MLString.ml_string(4375, "ODABERITE PREFIX KOJI ŽELITE BRISATI !"))
            Exit Sub
        End If

        If CMessageBox.Show(MLString.ml_string(4376, "Jeste li sigurni da želite brisati podatke za vagani barcode ?"), MLString.ml_string(160, "Opcije"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim SQL As String = ""
        Dim cmd As SqlClient.SqlCommand
        cmd = New SqlClient.SqlCommand(SQL, myConnection)

        If Me.txtFlagVagano.Enabled = False Then
            Try
                SQL = " DELETE from Vaga where Flag = @Flag"

                cmd.CommandText = SQL
                ' The prefix comes from the disabled text box, which dgFlagVagano_Click filled
                ' from the database row.
                cmd.Parameters.AddWithValue("@Flag", txtFlagVagano.Text)
                cmd.ExecuteNonQuery()

                NapuniFlagVagano()

                ' Returns to new-prefix mode and disables delete until another row is clicked.
                txtFlagVagano.Enabled = True
                btnBrisiFlag.Enabled = False

                txtFlagVagano.Clear()
                txtFlagVagano.Select(0, Len(txtFlagVagano.Text))
                txtFlagVagano.Focus()

                CMessageBox.Show(MLString.ml_string(4377, "Podaci za vagani barcode obrisani !"), MLString.ml_string(160, "Opcije"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                CMessageBox.Show(MLString.ml_string(4378, "GREŠKA PRI BRISANJU PODATAKA ZA VAGANI BARCODE !"), MLString.ml_string(160, "Opcije"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End If
    End Sub

#End Region

    ''' <summary>
    ''' OpenFileDialog1 is shared by three buttons. Each handler therefore sets Title, Filter,
    ''' FilterIndex and RestoreDirectory itself before showing it.
    ''' </summary>
    Private Sub btnRTUlaz_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRTUlaz.Click
        OpenFileDialog1.Title = MLString.ml_string(4379, "Odaberite ulaznu datoteku ( puni terminal )...")
        OpenFileDialog1.Filter = MLString.ml_string(4380, "Ulaz (*.txt;*.tbl)|*.txt;*.tbl")
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.RestoreDirectory = True

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtRTUlaz.Text = OpenFileDialog1.FileName
        End If
    End Sub

    ''' <summary>
    ''' With rbFormulaF734Merge checked, the output is a folder chosen with a folder browser.
    ''' Otherwise it is a single file chosen with the shared file dialog.
    ''' </summary>
    Private Sub btnRTIzlaz_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRTIzlaz.Click
        If rbFormulaF734Merge.Checked = True Then
            Dim frmFBD As New System.Windows.Forms.FolderBrowserDialog

            frmFBD.RootFolder = System.Environment.SpecialFolder.Desktop
            ' The browser starts at the root of drive C, under the Desktop root folder.
            frmFBD.SelectedPath = "C:\"
            frmFBD.Description = MLString.ml_string(4381, "Odaberite folder izlaznih datoteka (datoteke iz RT-a)")

            If frmFBD.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtRTIzlaz.Text = frmFBD.SelectedPath
            End If
        Else
            OpenFileDialog1.Title = MLString.ml_string(4382, "Odaberite izlaznu datoteku ( dolazi sa terminala )...")
            OpenFileDialog1.Filter = MLString.ml_string(4383, "Izlaz (*.txt;*.tbl)|*.txt;*.tbl")
            OpenFileDialog1.FilterIndex = 2
            OpenFileDialog1.RestoreDirectory = True

            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtRTIzlaz.Text = OpenFileDialog1.FileName
            End If
        End If
    End Sub

    Private Sub btnProgramRT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnProgramRT.Click
        OpenFileDialog1.Title = MLString.ml_string(4384, "Odaberite program za ručni terminal...")
        OpenFileDialog1.Filter = MLString.ml_string(4385, "Programi (*.exe)|*.exe")
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.RestoreDirectory = True

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtProgramRT.Text = OpenFileDialog1.FileName
        End If
    End Sub

    ''' <summary>
    ''' The old formula option takes no input file, so the path is cleared and its controls are
    ''' disabled.
    ''' </summary>
    Private Sub rbFormulaStara_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbFormulaStara.CheckedChanged
        If rbFormulaStara.Checked = True Then
            txtRTUlaz.Clear()
            txtRTUlaz.Enabled = False
            btnRTUlaz.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Re-enables the input controls but does not restore the path that rbFormulaStara cleared.
    ''' </summary>
    Private Sub rbFormulaNova_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbFormulaNova.CheckedChanged
        If rbFormulaNova.Checked = True Then
            txtRTUlaz.Enabled = True
            btnRTUlaz.Enabled = True
        End If
    End Sub


    Private Sub txtNazivKonekcije_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNazivKonekcije.TextChanged

    End Sub

    ''' <summary>
    ''' Delete on the connections grid removes the selected Config row after a confirmation whose
    ''' default button is No. It then reloads the list and clears the detail fields. A missing
    ''' selection or a failed open lands in the Catch, which closes the connection and shows the
    ''' error text.
    ''' </summary>
    Private Sub dgvKonekcije_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvKonekcije.KeyDown
        Try

            If e.KeyCode = Windows.Forms.Keys.Delete Then
                If CMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(4386, "BRISANJE KONEKCIJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                    Exit Sub
                End If

                ' Saved connections live in the Access database in the mSmartOfficeTalvenor folder, not
                ' in SQL Server. That is why ADODB is used here instead of SqlClient.
                cnAcc.Open("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=<password>;", "", "", -1)

                ' The ID is taken from the selected row's ID cell and built into the statement
                ' text. The shared rs recordset executes the DELETE on cnAcc.
                rs.Open("DELETE from Config where ID=" & dgvKonekcije.SelectedRows(0).Cells("ID").Value, cnAcc, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic, -1)

                ' Closed before the list is reloaded, so the connection is not left open after a
                ' successful delete.
                cnAcc.Close()
                UcitajKonekcije()

                ' Clears the detail fields that still describe the deleted connection.
                ObrisiStavkeKonekcije()


            End If

        Catch ex As Exception
            ' The state is checked first because Close on an already-closed ADODB connection
            ' raises an error.
            If cnAcc.State <> ADODB.ObjectStateEnum.adStateClosed Then cnAcc.Close()
            CMessageBox.Show(ex.Message, MLString.ml_string(4386, "BRISANJE KONEKCIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub txtServer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtServer.TextChanged
    End Sub

    Private Sub txtDatabase_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDatabase.TextChanged
    End Sub

    Private Sub txtUser_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUser.TextChanged
    End Sub

    Private Sub txtPassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPassword.TextChanged
    End Sub

    Private Sub txtPasswordConfirm_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPasswordConfirm.TextChanged
    End Sub

    Private Sub rbSQLServerAuth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSQLServerAuth.CheckedChanged

    End Sub

    ''' <summary>
    ''' Enter moves focus to the next control as Tab would. The same pattern is used on the scale
    ''' edit controls below.
    ''' </summary>
    Private Sub rbSQLServerAuth_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbSQLServerAuth.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' Choosing Windows authentication clears the user, password and confirmation boxes.
    ''' </summary>
    Private Sub rbWinAuth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbWinAuth.CheckedChanged
        If rbWinAuth.Checked = True Then

            txtUser.Clear()
            txtPassword.Clear()
            txtPasswordConfirm.Clear()


        End If
    End Sub

    Private Sub rbWinAuth_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbWinAuth.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboVaga_Vrsta_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVaga_Vrsta.SelectedIndexChanged

    End Sub

    Private Sub cboVaga_Vrsta_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVaga_Vrsta.SelectedValueChanged

    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted fires only on a user choice, not when code sets the combo. Code
    ''' that sets cboVaga_Vrsta must therefore call PostaviVage itself to update the label and
    ''' controls.
    ''' </summary>
    Private Sub cboVaga_Vrsta_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVaga_Vrsta.SelectionChangeCommitted
        PostaviVage()
    End Sub

    ''' <summary>
    ''' Maps the scale-type code text "1" to "5" to a caption and a layout. Code "4" hides the scale
    ''' number and port controls and shows pnlVage. The other codes show number and port and hide
    ''' the panel. Any other text leaves the controls unchanged.
    ''' </summary>
    Private Sub PostaviVage()
        If cboVaga_Vrsta.Text = "1" Then
            lblVrstaVage.Text = "LIBELA STARI MODEL - GWWIN"
            cboVaga_Broj.Visible = True
            lblBrojVaga.Visible = True
            cboVaga_Port.Visible = True
            lblPort.Visible = True
            pnlVage.Visible = False


        ElseIf cboVaga_Vrsta.Text = "2" Then
            lblVrstaVage.Text = "LIBELA NOVI MODEL"
            cboVaga_Broj.Visible = True
            lblBrojVaga.Visible = True
            cboVaga_Port.Visible = True
            lblPort.Visible = True
            pnlVage.Visible = False
        ElseIf cboVaga_Vrsta.Text = "3" Then
            lblVrstaVage.Text = "DIBAL MREŽNA VAGA"
            cboVaga_Broj.Visible = True
            lblBrojVaga.Visible = True
            cboVaga_Port.Visible = True
            lblPort.Visible = True
            pnlVage.Visible = False
        ElseIf cboVaga_Vrsta.Text = "4" Then
            lblVrstaVage.Text = "DIGI TERAOKA SEIKO"
            cboVaga_Broj.Visible = False
            lblBrojVaga.Visible = False
            cboVaga_Port.Visible = False
            lblPort.Visible = False
            pnlVage.Visible = True
            ' Moves focus to the panel's New button, which is where entering a scale of this type
            ' begins.
            btnNovaVaga.Focus()
        ElseIf cboVaga_Vrsta.Text = "5" Then
            lblVrstaVage.Text = "DIBAL DI SKALA K-255"
            cboVaga_Broj.Visible = True
            lblBrojVaga.Visible = True
            cboVaga_Port.Visible = True
            lblPort.Visible = True
            pnlVage.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Setting nudIDVage to 0 makes the next btnSpremiVagu click insert a new row. New stays
    ''' disabled until a save, a delete or a row click enables it again.
    ''' </summary>
    Private Sub btnNovaVaga_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNovaVaga.Click
        txtNazivVage.Clear()
        txtIPAdresa.Clear()
        nudIDVage.Value = 0
        btnBrisiVagu.Enabled = False
        btnSpremiVagu.Enabled = True
        btnNovaVaga.Enabled = False

        txtNazivVage.Focus()
    End Sub

    Private Sub txtFlagVagano_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFlagVagano.TextChanged


    End Sub

    Private Sub txtNazivVage_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNazivVage.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtNazivVage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNazivVage.TextChanged

    End Sub

    Private Sub cboModelVage_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboModelVage.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboModelVage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboModelVage.SelectedIndexChanged
    End Sub

    Private Sub cboVrstaKomunikacije_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboVrstaKomunikacije.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboVrstaKomunikacije_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVrstaKomunikacije.SelectedIndexChanged
    End Sub

    Private Sub txtIPAdresa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIPAdresa.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtIPAdresa_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIPAdresa.TextChanged

    End Sub

    Private Sub chkAktivno_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAktivno.CheckedChanged
    End Sub

    Private Sub chkAktivno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkAktivno.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' Opens its own connection from mConnString; this local myConnection hides the form-level one.
    ''' nudIDVage = 0 chooses INSERT, and any other value chooses UPDATE of that ID. Name, IP and MT
    ''' are passed as parameters, while combo indexes and the active flag are written as numbers
    ''' into the SQL text.
    ''' </summary>
    Private Sub btnSpremiVagu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSpremiVagu.Click
        Dim myCMD As SqlClient.SqlCommand
        Dim myConnection As SqlClient.SqlConnection
        Dim SQL_s As String = ""

        myConnection = New SqlClient.SqlConnection(mConnString)

        myCMD = New SqlClient.SqlCommand(SQL_s, myConnection)
        myConnection.Open()

        Try
            If nudIDVage.Value = 0 Then

                'INSERT

                SQL_s = "INSERT INTO VagaPostavke (Naziv,ModelVage,VrstaKomunikacije,IPAdresa,Aktivno,MT,BrojTipki)" & _
                        " Values ( " & _
                        "@Naziv" & _
                        "," & _
                            cboModelVage.SelectedIndex & _
                        "," & _
                            cboVrstaKomunikacije.SelectedIndex & _
                        "," & _
                        "@IPAdresa" & _
                        "," & _
                            IIf(chkAktivno.Checked = True, 1, 0) & _
                        "," & _
                        "@MT" & _
                        "," & _
                            cboBrojTipki.SelectedIndex & _
                        ")"

                ' Example: model index 2, communication 1, active checked and key-count index 0
                ' give "VALUES ( @Naziv,2,1,@IPAdresa,1,@MT,0)".
                myCMD.CommandText = SQL_s
                myCMD.Parameters.AddWithValue("@Naziv", txtNazivVage.Text)
                myCMD.Parameters.AddWithValue("@IPAdresa", txtIPAdresa.Text)
                ' Uses the same setting NapuniVage filters on, so the new row appears in the
                ' reloaded grid.
                myCMD.Parameters.AddWithValue("@MT", GetSetting("Bratenex", "OM", "DefMT", "0"))
                myCMD.ExecuteNonQuery()

            Else
                'UPDATE

                SQL_s = " UPDATE VagaPostavke SET Naziv = @Naziv" & _
                        "," & _
                        " ModelVage = " & _
                            cboModelVage.SelectedIndex & _
                        "," & _
                        " VrstaKomunikacije = " & _
                            cboVrstaKomunikacije.SelectedIndex & _
                        "," & _
                        " IPAdresa = @IPAdresa" & _
                        "," & _
                        " BrojTipki = " & _
                            cboBrojTipki.SelectedIndex & _
                        "," & _
                        " Aktivno = " & _
                            IIf(chkAktivno.Checked = True, 1, 0) & _
                        " where ID = " & nudIDVage.Value


                ' The update does not touch MT, so an edited scale keeps its original MT.
                myCMD.CommandText = SQL_s
                myCMD.Parameters.AddWithValue("@Naziv", txtNazivVage.Text)
                myCMD.Parameters.AddWithValue("@IPAdresa", txtIPAdresa.Text)
                myCMD.ExecuteNonQuery()
            End If

            ' Closed before the reload, which goes through modSmartOffice.SelectResult and not
            ' this connection.
            myConnection.Close()

            NapuniVage()

            txtNazivVage.Clear()
            txtIPAdresa.Clear()
            ' Resetting to 0 means the next save inserts unless a grid row is clicked first.
            nudIDVage.Value = 0
            btnBrisiVagu.Enabled = False
            btnSpremiVagu.Enabled = False
            btnNovaVaga.Enabled = True
            btnNovaVaga.Focus()
        Catch ex As Exception
            ' After a failure the typed values are kept and nudIDVage is not reset. Only the
            ' buttons return to the New-only state.
            CMessageBox.Show(MLString.ml_string(4387, "GREŠKA PRI SNIMANJU POSTAVKI VAGE U BAZU"), MLString.ml_string(4388, "VAGE"), MessageBoxButtons.OK, MessageBoxIcon.Error)

            myConnection.Close()

            btnBrisiVagu.Enabled = False
            btnSpremiVagu.Enabled = False
            btnNovaVaga.Enabled = True
        End Try
    End Sub

    Private Sub dgvVage_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvVage.CellContentClick
    End Sub

    ''' <summary>
    ''' Deletes the VagaPostavke row whose ID is in nudIDVage. Delete is enabled by dgvVage_Click
    ''' and disabled after every save or delete, so it normally runs on a row chosen in the grid.
    ''' </summary>
    Private Sub btnBrisiVagu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrisiVagu.Click
        Dim myCMD As SqlClient.SqlCommand
        Dim myConnection As SqlClient.SqlConnection
        Dim SQL_s As String = ""

        myConnection = New SqlClient.SqlConnection(mConnString)

        myCMD = New SqlClient.SqlCommand(SQL_s, myConnection)
        myConnection.Open()

        Try

            SQL_s = " DELETE FROM VagaPostavke" & _
                    " WHERE ID = " & nudIDVage.Value

            myCMD.CommandText = SQL_s
            myCMD.ExecuteNonQuery()

            ' Closed before NapuniVage refreshes the grid and the edit fields are cleared.
            myConnection.Close()

            NapuniVage()

            txtNazivVage.Clear()
            txtIPAdresa.Clear()
            nudIDVage.Value = 0
            btnBrisiVagu.Enabled = False
            btnSpremiVagu.Enabled = False
            btnNovaVaga.Enabled = True
            btnNovaVaga.Focus()
        Catch ex As Exception

            CMessageBox.Show(MLString.ml_string(4389, "GREŠKA PRI BRISANJU ODABRANE VAGE"), MLString.ml_string(4388, "VAGE"), MessageBoxButtons.OK, MessageBoxIcon.Error)

            myConnection.Close()

            btnBrisiVagu.Enabled = False
            btnSpremiVagu.Enabled = False
            btnNovaVaga.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Copies the selected row into the edit controls. This is the reverse of btnSpremiVagu: stored
    ''' numbers become combo indexes again, and the ID goes into nudIDVage so the next save updates.
    ''' If any conversion fails, for example a stored index outside a combo's range or a null read
    ''' through CStr, the remaining fields are left unchanged and the empty Catch hides the error.
    ''' </summary>
    Private Sub dgvVage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvVage.Click
        Try
            If dgvVage.RowCount = 0 Then Exit Sub

            btnBrisiVagu.Enabled = True
            btnSpremiVagu.Enabled = True
            btnNovaVaga.Enabled = True

            ' This is set first, so even a partly failed load leaves the form in update mode for
            ' this ID.
            nudIDVage.Value = CDec(dgvVage.SelectedRows(0).Cells("IDVage").Value)
            txtNazivVage.Text = CStr(dgvVage.SelectedRows(0).Cells("NazivVage").Value)
            cboModelVage.SelectedIndex = CInt(dgvVage.SelectedRows(0).Cells("ModelVage").Value)
            ' Set in code, so cboVrstaKomunikacije_SelectionChangeCommitted does not run and the
            ' IP box keeps its current enabled state.
            cboVrstaKomunikacije.SelectedIndex = CInt(dgvVage.SelectedRows(0).Cells("VrstaKomunikacije").Value)
            txtIPAdresa.Text = CStr(dgvVage.SelectedRows(0).Cells("IPAdresa").Value)
            cboBrojTipki.SelectedIndex = CInt(dgvVage.SelectedRows(0).Cells("BrojTipki").Value)
            chkAktivno.Checked = CBool(dgvVage.SelectedRows(0).Cells("Aktivno").Value)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub dgvVage_RowEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvVage.RowEnter

    End Sub

    ''' <summary>
    ''' Communication index 0 uses no IP address, so the box is cleared and disabled. Any other
    ''' index enables it. This runs only on a user choice.
    ''' </summary>
    Private Sub cboVrstaKomunikacije_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVrstaKomunikacije.SelectionChangeCommitted
        If cboVrstaKomunikacije.SelectedIndex = 0 Then
            txtIPAdresa.Enabled = False
            txtIPAdresa.Clear()
        Else
            txtIPAdresa.Enabled = True
        End If
    End Sub

    Private Sub cboBrojTipki_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboBrojTipki.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboBrojTipki_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBrojTipki.SelectedIndexChanged
    End Sub

    Private Sub TabPage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage1.Click

    End Sub

    ''' <summary>
    ''' The version group box is shown only while rbDatalogic is checked.
    ''' </summary>
    Private Sub rbDatalogic_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDatalogic.CheckedChanged
        If rbDatalogic.Checked = True Then
            gbVerzijaDatalogic.Visible = True
        Else
            gbVerzijaDatalogic.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Reads rbDatalogic rather than its own button, so both handlers compute the same visibility
    ''' whichever of the two buttons changes.
    ''' </summary>
    Private Sub rbZebexPDL20_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbZebexPDL20.CheckedChanged
        If rbDatalogic.Checked = True Then
            gbVerzijaDatalogic.Visible = True
        Else
            gbVerzijaDatalogic.Visible = False
        End If
    End Sub

End Class
