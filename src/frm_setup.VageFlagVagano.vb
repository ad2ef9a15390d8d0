' Manages four groups of setup data on this form: scale definitions in VagaPostavke filtered by
' the DefMT setting, weighed-barcode prefixes in table Vaga, entries in the Config table of a
' local Access database, and file and folder paths for a hand terminal. On success, each save or
' delete runs one SQL statement, reloads its grid and resets its edit fields. Two controls hold
' the edit mode. txtFlagVagano is enabled for a new prefix and disabled once a grid row is picked.
' nudIDVage is 0 for a new scale and holds the row ID once one is picked. Grid clicks copy the
' selected row into the editor, so a row must be clicked before save or delete act on an existing
' record.
Imports C = SmartOffice.mdlZajednicki
Imports ADODB
Imports DevExpress.XtraSplashScreen
Imports System.IO.File
Imports Chilkat

Partial Public Class frm_setup
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Loads the scales for the current DefMT registry setting (default "0") into dgvVage. It then
    ''' resets the edit combos to model index 0, communication index 1 and key count index 1.
    ''' dgvVage_Click reads the columns by the aliases IDVage and NazivVage, so those aliases must
    ''' stay in step with it.
    ''' </summary>
    Private Sub NapuniVage()

        Try
            Dim dta As DataTable

            ' The same setting is written into MT when a new scale is inserted. A saved scale
            ' therefore shows up here only while the setting has not changed.
            dta = SelectResult("Select ID as IDVage,Naziv as NazivVage,ModelVage,VrstaKomunikacije,IPAdresa,Aktivno,BrojTipki from VagaPostavke where MT=" & GetSetting("Bratenex", "OM", "DefMT", "0") & " order by ID", Nothing, True)
            dgvVage.DataSource = dta
            ' Only the local reference is dropped; the grid keeps the table as its data source.
            dta = Nothing
            cboModelVage.SelectedIndex = 0
            cboVrstaKomunikacije.SelectedIndex = 1
            cboBrojTipki.SelectedIndex = 1
            ' No row is left selected, so the user must click one before dgvVage_Click fills the
            ' edit fields.
            dgvVage.ClearSelection()
        Catch ex As Exception
            ' Any failure lands here, including a combo with too few items for the default index
            ' set above.
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4367, "GREŠKA PRI UČITAVANJU VAGA IZ TABLICE VagaPostavke"), ("VAGE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the prefix grid, giving the digit count column a display header through its alias.
    ''' Grid then styles the columns by position.
    ''' </summary>
    Private Sub NapuniFlagVagano()

        dgFlagVagano.DataSource = PostavkeSelectResult("Select Flag ,ZnamSifre as 'Broj znamenki u šifri' from Vaga order by Flag")
        Grid()
    End Sub
    ''' <summary>
    ''' Column 0 is Flag and column 1 is the digit count, matching the select order in
    ''' NapuniFlagVagano. With fewer than two columns this throws.
    ''' </summary>
    Private Sub Grid()

        dgFlagVagano.Columns(0).Width = 50
        dgFlagVagano.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        dgFlagVagano.Columns(1).Width = 140
        dgFlagVagano.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

    End Sub
    ''' <summary>
    ''' Switches the prefix editor into edit mode: the selected Flag is reloaded from Vaga, the
    ''' prefix box is disabled and delete is enabled. btnSpremiFlag_Click and btnBrisiFlag_Click
    ''' treat a disabled box as meaning a prefix is selected.
    ''' </summary>
    Private Sub dgFlagVagano_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgFlagVagano.Click

        Try

            If dgFlagVagano.RowCount > 0 Then

                Dim vb_Index As Integer
                ' Throws if no row is selected or the cell cannot become an Integer. The outer
                ' Catch swallows that with no message.
                vb_Index = dgFlagVagano.SelectedRows(0).Cells("Flag").Value

                ' The mode switch happens before the lookup, so it stays in place even when no
                ' matching row is found below.
                txtFlagVagano.Enabled = False
                btnBrisiFlag.Enabled = True

                Dim dta As New DataTable
                Dim sSql As String
                Try
                    sSql = "SELECT * from Vaga where Flag = " & vb_Index
                    dta = SelectResult(sSql, Nothing, True)

                    ' When no row matches, the method returns without filling the fields.
                    If dta.Rows.Count = 0 Then
                        dta = Nothing
                        Exit Sub
                    End If

                    txtFlagVagano.Text = dta.Rows(0)("Flag")
                    cboZnamSifre.Text = dta.Rows(0)("ZnamSifre")

                Catch ex As Exception
                    Poruka(MLString.ml_string(4368, "GREŠKA PRI UČITAVANJU PODATAKA ZA VAGANE BARCODOVE ") & vb_Index & " !")
                End Try
                dta = Nothing
                sSql = Nothing
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Returns "NOK" when a grid row already carries the given Flag and "OK" otherwise. It checks
    ''' only the rows loaded in dgFlagVagano, not the table itself.
    ''' </summary>
    Private Function ProvjeriFlag(ByVal Flag As String) As String
        If dgFlagVagano.RowCount > 0 Then
            For i As Integer = 0 To (dgFlagVagano.RowCount - 1)

                If dgFlagVagano.Rows(i).Cells("Flag").Value = Flag Then
                    ProvjeriFlag = "NOK"
                    ' Exit Function returns the "NOK" just assigned, so the "OK" assignments below
                    ' are not reached.
                    Exit Function
                End If
            Next
        Else
            ProvjeriFlag = "OK"
        End If
        ' Reached when the grid is empty or no row matched.
        ProvjeriFlag = "OK"
        Return ProvjeriFlag
    End Function

    ''' <summary>
    ''' Saves the prefix editor. An enabled prefix box means a new prefix and leads to an INSERT. A
    ''' disabled box means a grid row was picked, and only its digit count is updated. Both paths
    ''' require exactly two characters and reload the grid on success.
    ''' </summary>
    Private Sub btnSpremiFlag_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSpremiFlag.Click

        If DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4369, "Jeste li sigurni da želite snimiti podatke ?"), MLString.ml_string(160, "Opcije"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim sSql As String
        sSql = ""
        ' The command uses the shared myConnection; each branch sets its text before executing.
        Dim dc As New SqlClient.SqlCommand(sSql, myConnection)
        Dim NewFlag As String

        If txtFlagVagano.Enabled = True Then

            ' Len counts characters, so "5" is rejected and "05" passes. Non-digit text of length
            ' two passes too, but fails later in CInt and reaches the Catch.
            If Len(txtFlagVagano.Text) = 2 Then

                ' Duplicate check against the rows currently in the grid.
                NewFlag = ProvjeriFlag(txtFlagVagano.Text)

                If NewFlag = "OK" Then

                    Try
                        ' CInt turns prefix "05" with digit count "4" into VALUES ( 5,4), so a
                        ' leading zero is not stored.
                        sSql = " INSERT INTO Vaga ( Flag, ZnamSifre) " & " VALUES ( " & CInt(txtFlagVagano.Text) & "," & CInt(cboZnamSifre.Text) & ")"
                        dc.CommandText = sSql
                        dc.ExecuteNonQuery()
                        NapuniFlagVagano()
                        txtFlagVagano.Clear()
                        ' After Clear the text is empty, so this selects nothing and leaves the
                        ' caret at the start.
                        txtFlagVagano.Select(0, Len(txtFlagVagano.Text))
                        txtFlagVagano.Focus()
                        DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4370, "Podaci za barcode snimljeni !"), MLString.ml_string(160, "Opcije"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Catch ex As Exception
                        DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4371, "GREŠKA PRI SNIMANJU PODATAKA ZA BARCODE !"), MLString.ml_string(160, "Opcije"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End Try
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4372, "Odabrani Prefix već postoji !"), MLString.ml_string(160, "Opcije"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    txtFlagVagano.Select(0, Len(txtFlagVagano.Text))
                    txtFlagVagano.Focus()
                End If
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4373, "Prefix mora biti 2 znamenke !"), MLString.ml_string(160, "Opcije"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtFlagVagano.Select(0, Len(txtFlagVagano.Text))
                txtFlagVagano.Focus()
            End If
        Else
            If Len(txtFlagVagano.Text) = 2 Then
                Try
                    ' Flag only locates the row; the box has been disabled since the grid click.
                    ' For example, prefix 21 with digit count 5 gives SET ZnamSifre = 5 where Flag
                    ' = 21.
                    sSql = " UPDATE Vaga " & " SET ZnamSifre = " & CInt(cboZnamSifre.Text) & " where Flag = " & CInt(txtFlagVagano.Text)
                    dc.CommandText = sSql
                    dc.ExecuteNonQuery()
                    NapuniFlagVagano()
                    ' Re-enabling the box returns the editor to new-prefix mode.
                    txtFlagVagano.Enabled = True
                    txtFlagVagano.Clear()
                    txtFlagVagano.Select(0, Len(txtFlagVagano.Text))
                    txtFlagVagano.Focus()
                    DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4370, "Podaci za barcode snimljeni !"), MLString.ml_string(160, "Opcije"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4374, "GREŠKA PRI SNIMANJU PROMJENE PODATAKA ZA BARCODE !"), MLString.ml_string(160, "Opcije"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4373, "Prefix mora biti 2 znamenke !"), MLString.ml_string(160, "Opcije"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtFlagVagano.Select(0, Len(txtFlagVagano.Text))
                txtFlagVagano.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the prefix last picked in the grid. An enabled prefix box means none is picked, so
    ''' the user is asked to choose one.
    ''' </summary>
    Private Sub btnBrisiFlag_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrisiFlag.Click
        If txtFlagVagano.Enabled = True Then
            Poruka(MLString.ml_string(4375, "ODABERITE PREFIX KOJI ŽELITE BRISATI !"))
        Else
            If DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4376, "Jeste li sigurni da želite brisati podatke za vagani barcode ?"), MLString.ml_string(160, "Opcije"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            Dim sSql As String
            sSql = ""
            Dim dc As New SqlClient.SqlCommand(sSql, myConnection)

            ' Always true here, since the outer Else is reached only with the box disabled.
            If txtFlagVagano.Enabled = False Then
                Try
                    sSql = " DELETE from Vaga where Flag = " & CInt(txtFlagVagano.Text)
                    dc.CommandText = sSql
                    dc.ExecuteNonQuery()
                    NapuniFlagVagano()
                    ' Leaves edit mode and disables delete again, the state the editor has before
                    ' a grid click.
                    txtFlagVagano.Enabled = True
                    btnBrisiFlag.Enabled = False
                    txtFlagVagano.Clear()
                    txtFlagVagano.Select(0, Len(txtFlagVagano.Text))
                    txtFlagVagano.Focus()
                    DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4377, "Podaci za vagani barcode obrisani !"), MLString.ml_string(160, "Opcije"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4378, "GREŠKA PRI BRISANJU PODATAKA ZA VAGANI BARCODE !"), MLString.ml_string(160, "Opcije"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills txtRTUlaz with the chosen input file; cancelling keeps the previous path.
    ''' OpenFileDialog1 is shared by several pickers, so each sets its own title and filter before
    ''' showing it.
    ''' </summary>
    Private Sub btnRTUlaz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRTUlaz.Click

        OpenFileDialog1.Title = MLString.ml_string(4379, "Odaberite ulaznu datoteku ( puni terminal )...")
        OpenFileDialog1.Filter = MLString.ml_string(4380, "Ulaz (*.txt;*.tbl)|*.txt;*.tbl")
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.RestoreDirectory = True
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtRTUlaz.Text = OpenFileDialog1.FileName
        End If

    End Sub
    Private Sub btnRTIzlaz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRTIzlaz.Click

        ' With the merge formula selected, the output is a folder; otherwise it is a single file,
        ' like the input.
        If rbFormulaF734Merge.Checked Then
            Dim fbd As New FolderBrowserDialog
            fbd.RootFolder = System.Environment.SpecialFolder.Desktop
            ' The dialog opens with C:\ selected inside the Desktop-rooted tree.
            fbd.SelectedPath = "C:\"
            fbd.Description = MLString.ml_string(4381, "Odaberite folder izlaznih datoteka (datoteke iz RT-a)")

            If fbd.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtRTIzlaz.Text = fbd.SelectedPath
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
    ''' <summary>
    ''' Stores the chosen terminal program path in txtProgramRT; cancelling keeps the old value.
    ''' </summary>
    Private Sub btnProgramRT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProgramRT.Click

        OpenFileDialog1.Title = MLString.ml_string(4384, "Odaberite program za ručni terminal...")
        OpenFileDialog1.Filter = MLString.ml_string(4385, "Programi (*.exe)|*.exe")
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.RestoreDirectory = True
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtProgramRT.Text = OpenFileDialog1.FileName
        End If

    End Sub
    ''' <summary>
    ''' The old formula uses no input file, so the path is cleared and its controls disabled.
    ''' rbFormulaNova_CheckedChanged re-enables them but does not restore the cleared path.
    ''' </summary>
    Private Sub rbFormulaStara_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbFormulaStara.CheckedChanged
        If rbFormulaStara.Checked = True Then
            txtRTUlaz.Clear()
            txtRTUlaz.Enabled = False
            btnRTUlaz.Enabled = False
        End If

    End Sub
    Private Sub rbFormulaNova_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbFormulaNova.CheckedChanged
        If rbFormulaNova.Checked = True Then
            txtRTUlaz.Enabled = True
            btnRTUlaz.Enabled = True
        End If

    End Sub


    Private Sub txtNazivKonekcije_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNazivKonekcije.TextChanged

    End Sub

    ''' <summary>
    ''' On the Delete key, removes the selected connection from the Config table after a
    ''' confirmation whose default button is No. The Access database is opened through the shared
    ''' ADODB connection cnAcc and closed right after the statement.
    ''' </summary>
    Private Sub dgvKonekcije_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvKonekcije.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                If DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(4386, "BRISANJE KONEKCIJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
                cnAcc.Open("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;", "", "", -1)
                ' Opening the shared recordset rs with a DELETE runs the statement. The ID comes
                ' from the selected grid row; with no selection this throws and is reported in the
                ' Catch.
                rs.Open("DELETE from Config where ID=" & dgvKonekcije.SelectedRows(0).Cells("ID").Value, cnAcc, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic, -1)
                cnAcc.Close()
                ' The list is reloaded first and the detail fields are cleared after, so the
                ' deleted entry is no longer shown.
                UcitajKonekcije()
                ObrisiStavkeKonekcije()
            End If
        Catch ex As Exception
            ' Closes only when not already closed, since ADODB raises an error when closing a
            ' closed connection.
            If cnAcc.State <> ADODB.ObjectStateEnum.adStateClosed Then cnAcc.Close()
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, MLString.ml_string(4386, "BRISANJE KONEKCIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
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
    Private Sub rbSQLServerAuth_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbSQLServerAuth.KeyDown

        ' Sending a Tab moves focus to the next control, so Enter acts like Tab here and in the
        ' other KeyDown handlers below.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))

    End Sub
    ''' <summary>
    ''' Windows authentication needs no user name or password, so the three credential boxes are
    ''' emptied.
    ''' </summary>
    Private Sub rbWinAuth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbWinAuth.CheckedChanged
        If rbWinAuth.Checked = True Then
            txtUser.Clear()
            txtPassword.Clear()
            txtPasswordConfirm.Clear()
        End If

    End Sub
    Private Sub rbWinAuth_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbWinAuth.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))

    End Sub

    Private Sub cboVaga_Vrsta_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVaga_Vrsta.SelectedIndexChanged

    End Sub

    Private Sub cboVaga_Vrsta_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboVaga_Vrsta.SelectedValueChanged

    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted fires only on a user change, so setting cboVaga_Vrsta in code does
    ''' not run PostaviVage.
    ''' </summary>
    Private Sub cboVaga_Vrsta_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVaga_Vrsta.SelectionChangeCommitted

        PostaviVage()

    End Sub

    ''' <summary>
    ''' Adjusts the scale section to the type in cboVaga_Vrsta, compared as the text "1" to "5".
    ''' Types 1, 2, 3 and 5 show the scale number and port controls and hide pnlVage. Type 4 does
    ''' the reverse and moves focus to btnNovaVaga. Any other text leaves every control as it is.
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
    ''' Starts a new scale. ID 0 makes the next save an INSERT, delete is disabled, and new stays
    ''' disabled until a save, a failed save or a delete re-enables it.
    ''' </summary>
    Private Sub btnNovaVaga_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovaVaga.Click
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

        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))

    End Sub
    Private Sub txtNazivVage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNazivVage.TextChanged

    End Sub
    Private Sub cboModelVage_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboModelVage.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))

    End Sub
    Private Sub cboModelVage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboModelVage.SelectedIndexChanged

    End Sub
    Private Sub cboVrstaKomunikacije_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboVrstaKomunikacije.KeyDown

        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))

    End Sub
    Private Sub cboVrstaKomunikacije_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVrstaKomunikacije.SelectedIndexChanged

    End Sub
    Private Sub txtIPAdresa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIPAdresa.KeyDown

        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))

    End Sub
    Private Sub txtIPAdresa_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIPAdresa.TextChanged

    End Sub
    Private Sub chkAktivno_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAktivno.CheckedChanged

    End Sub
    Private Sub chkAktivno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkAktivno.KeyDown

        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))

    End Sub
    ''' <summary>
    ''' Saves the scale editor. With nudIDVage at 0 it inserts a new row for the current DefMT
    ''' setting; any other value updates that row. Name and IP address are passed as parameters. The
    ''' combo indices and the active flag are written as integers, so the position of each combo
    ''' item is what gets stored.
    ''' </summary>
    Private Sub btnSpremiVagu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremiVagu.Click
        Dim SqlString As String
        SqlString = ""
        ' Uses its own connection built from mConnString. Open is outside the Try, so a failed
        ' connection is not reported by the message below.
        Dim Conn As New SqlClient.SqlConnection(mConnString)
        Dim Cmd As New SqlClient.SqlCommand(SqlString, Conn)
        Conn.Open()

        Try
            If nudIDVage.Value = 0 Then
                'Ovo treba snimiti novu vagu jel je ID = 0

                SqlString = "INSERT INTO VagaPostavke (Naziv,ModelVage,VrstaKomunikacije,IPAdresa,Aktivno,MT,BrojTipki) " & _
                            "Values ( " & "@Naziv," & cboModelVage.SelectedIndex & _
                            "," & cboVrstaKomunikacije.SelectedIndex & ",@IPAdresa," & IIf(chkAktivno.Checked = True, 1, 0) & "," & GetSetting("Bratenex", "OM", "DefMT", "0") & "," & cboBrojTipki.SelectedIndex & ")"

                ' For example, model index 2, communication index 1, active checked, DefMT "3" and
                ' key index 1 give the values (@Naziv,2,1,@IPAdresa,1,3,1).
                Cmd.CommandText = SqlString
                Cmd.Parameters.AddWithValue("@Naziv", txtNazivVage.Text)
                Cmd.Parameters.AddWithValue("@IPAdresa", txtIPAdresa.Text)
                Cmd.ExecuteNonQuery()
            Else

                'Update vage jer je ID <> 0 
                SqlString = " UPDATE VagaPostavke " & _
                            "SET Naziv = " & "@Naziv," & _
                            " ModelVage = " & cboModelVage.SelectedIndex & "," & _
                            " VrstaKomunikacije = " & cboVrstaKomunikacije.SelectedIndex & "," & _
                            " IPAdresa = " & "@IPAdresa," & _
                            " BrojTipki = " & cboBrojTipki.SelectedIndex & "," & _
                            " Aktivno = " & IIf(chkAktivno.Checked = True, 1, 0) & " where ID = " & nudIDVage.Value
                ' MT is not updated, so the scale stays under the setting it was inserted with.
                ' For ID 7 the statement ends in where ID = 7.
                Cmd.CommandText = SqlString
                Cmd.Parameters.AddWithValue("@Naziv", txtNazivVage.Text)
                Cmd.Parameters.AddWithValue("@IPAdresa", txtIPAdresa.Text)
                Cmd.ExecuteNonQuery()
            End If
            ' The connection is closed before NapuniVage, which reads through SelectResult
            ' instead.
            Conn.Close()
            NapuniVage()
            txtNazivVage.Clear()
            txtIPAdresa.Clear()
            ' Resetting the ID to 0 returns the editor to insert mode.
            nudIDVage.Value = 0
            btnBrisiVagu.Enabled = False
            btnSpremiVagu.Enabled = False
            btnNovaVaga.Enabled = True
            btnNovaVaga.Focus()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4387, "GREŠKA PRI SNIMANJU POSTAVKI VAGE U BAZU"), MLString.ml_string(4388, "VAGE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' After a failure, save and delete are disabled and the typed fields stay. The user
            ' must continue with new or a grid click.
            Conn.Close()
            btnBrisiVagu.Enabled = False
            btnSpremiVagu.Enabled = False
            btnNovaVaga.Enabled = True

        End Try

    End Sub
    Private Sub dgvVage_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvVage.CellContentClick

    End Sub
    ''' <summary>
    ''' Deletes the scale whose ID is in nudIDVage; with ID 0 the DELETE matches no row and the list
    ''' is just reloaded. Among the handlers here, only dgvVage_Click enables this button; the other
    ''' paths disable it.
    ''' </summary>
    Private Sub btnBrisiVagu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisiVagu.Click
        Dim SqlString As String
        SqlString = ""
        Dim Conn As New SqlClient.SqlConnection(mConnString)
        Dim Cmd As New SqlClient.SqlCommand(SqlString, Conn)
        Conn.Open()
        Try
            SqlString = " DELETE FROM VagaPostavke WHERE ID = " & nudIDVage.Value
            Cmd.CommandText = SqlString
            Cmd.ExecuteNonQuery()
            Conn.Close()
            NapuniVage()
            txtNazivVage.Clear()
            txtIPAdresa.Clear()
            nudIDVage.Value = 0
            btnBrisiVagu.Enabled = False
            btnSpremiVagu.Enabled = False
            btnNovaVaga.Enabled = True
            btnNovaVaga.Focus()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4389, "GREŠKA PRI BRISANJU ODABRANE VAGE"), MLString.ml_string(4388, "VAGE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Conn.Close()
            btnBrisiVagu.Enabled = False
            btnSpremiVagu.Enabled = False
            btnNovaVaga.Enabled = True

        End Try

    End Sub

    ''' <summary>
    ''' Copies the selected scale into the editor and enables save and delete, so the next save
    ''' updates that ID. Columns are read by the aliases from NapuniVage. The stored indices go
    ''' straight into the combos, so a value outside a combo's item range throws.
    ''' </summary>
    Private Sub dgvVage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvVage.Click

        Try
            If dgvVage.RowCount = 0 Then Exit Sub
            btnBrisiVagu.Enabled = True
            btnSpremiVagu.Enabled = True
            btnNovaVaga.Enabled = True
            ' Any exception here, such as no selected row or a null cell, is swallowed. The fields
            ' are then filled only up to the failing line.
            nudIDVage.Value = dgvVage.SelectedRows(0).Cells("IDVage").Value
            txtNazivVage.Text = dgvVage.SelectedRows(0).Cells("NazivVage").Value
            cboModelVage.SelectedIndex = dgvVage.SelectedRows(0).Cells("ModelVage").Value
            ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, so the IP box
            ' keeps its previous enabled state.
            cboVrstaKomunikacije.SelectedIndex = dgvVage.SelectedRows(0).Cells("VrstaKomunikacije").Value
            txtIPAdresa.Text = dgvVage.SelectedRows(0).Cells("IPAdresa").Value
            cboBrojTipki.SelectedIndex = dgvVage.SelectedRows(0).Cells("BrojTipki").Value
            chkAktivno.Checked = dgvVage.SelectedRows(0).Cells("Aktivno").Value
        Catch ex As Exception

        End Try

    End Sub

    Private Sub dgvVage_RowEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvVage.RowEnter

    End Sub

    Private Sub cboVrstaKomunikacije_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVrstaKomunikacije.SelectionChangeCommitted

        'Ukoliko je komunikacija tipa RS232 (0) onda je IP Adresa Disabled i prazna 
        If cboVrstaKomunikacije.SelectedIndex = 0 Then
            ' Because the box is cleared, a scale with index 0 is saved with an empty IP address.
            txtIPAdresa.Enabled = False
            txtIPAdresa.Clear()
        Else
            txtIPAdresa.Enabled = True
        End If

    End Sub
End Class
