' Maintains header records in HHGlava (name, kind, percentage, price kind) and, for the header
' being edited, the numbered list of articles linked to it in HHStavke. Clicking a header row
' loads it into the edit controls and fills dgvArtikli, where the HH column marks linked articles.
' Toggling a row, or the bulk buttons, changes HHStavke directly and then reloads the grid through
' UcitajArtikle. Form state is shared through controls: nudID holds the loaded header ID (0 for
' none) and nudGridIndex the grid row to restore. Every write path first requires
' OvaBaza.IsGlavna.
Imports DevExpress.Utils.Localization
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Public Class frmHH

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Returns the form to its "no header loaded" state. Setting nudID to 0 makes btnSpremi_Click
    ''' choose INSERT and makes dgvArtikli_Click ignore clicks.
    ''' </summary>
    Private Sub Prazni()

        nudID.Value = 0
        txtNaziv.Clear()
        ' If this changes the index, cboVrsta_SelectedIndexChanged runs and re-enables cboCijena
        ' while disabling nudPostotak.
        cboVrsta.SelectedIndex = 0
        cboCijena.SelectedIndex = 0
        nudPostotak.Value = 0

        lblKreirao.Text = ""
        lblZadnjaPromjena.Text = ""

        lblUkupnoHH.Text = "Ukupno artikala u HAPPY HOUR: 0"

        ' Binds a query filtered on ID=-1 instead of clearing DataSource, so the grid keeps the
        ' IDArtikla/NazivArtikla column shape while showing no stavke.
        Dim dt As DataTable = SelectResult("Select IDArtikla,'' as NazivArtikla from HHStavke where ID=-1", Nothing, True)
        dgvArtikli.DataSource = dt
        dgvArtikli.ClearSelection()

    End Sub

    Private Sub frmHH_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Escape works in two steps: the first press clears a form with a typed name, and a press
        ' on an empty name closes the form.
        If e.KeyCode = Keys.Escape Then
            If txtNaziv.Text <> "" Then
                Prazni()
            Else
                Me.Close()
            End If
        End If

    End Sub

    Private Sub frmHH_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Prazni()
        lblOdjeli.Text = ""

        ' Only "new" is available until a header is either started or loaded; Save stays disabled.
        btnNoviUnos.Enabled = True
        btnSpremi.Enabled = False

    End Sub

    ''' <summary>
    ''' Reloads every header ordered by ID. Vrsta 0 displays as 'CIJENA' and any other value as
    ''' 'CIJENA POPUST'.
    ''' </summary>
    Private Sub UcitajGlave()

        Try
            Dim dt As DataTable = SelectResult(" select ID,Naziv,case when vrsta=0 then 'CIJENA' ELSE 'CIJENA POPUST' END AS Vrsta, Postotak, VrstaCijene, UserOrg, DatumOrg, UserLast, DatumLast from HHGlava order by ID", Nothing, True)
            dgvHHGlave.DataSource = dt
            ' Must run after binding, because SrediGridGlave addresses the new columns by name.
            SrediGridGlave()
        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(3891, "GREŠKA PRI UČITAVANJU HAPPY HOUR PODATAKA") & vbNewLine & ex.Message, MLString.ml_string(676, "HAPPY HOUR"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Fills dgvArtikli with active articles of Vrsta 0, 4 or 9, either all of them or
    ''' (SamoOznaceniArtikli) only those already linked to nudID. It then ticks the linked ones and
    ''' restores the remembered row. HH and BrStavke appear in neither query, so they are columns on
    ''' the grid itself that survive rebinding.
    ''' </summary>
    Private Sub UcitajArtikle(Optional ByVal SamoOznaceniArtikli As Boolean = False)

        Dim i As Integer
        Dim Z As Integer
        Dim dt As DataTable
        Dim BrHH As Integer = 0

        Try

            If Not SamoOznaceniArtikli Then
                dt = SelectResult("Select ID as IDArtikla, Naziv as NazivArtikla from Artikli where Aktivan = 1 and (Vrsta = 0 or Vrsta = 4 or Vrsta = 9) order by Naziv", Nothing, True)
            Else
                dt = SelectResult(" Select Artikli.ID as IDArtikla, Artikli.Naziv as NazivArtikla from Artikli inner join HHStavke on HHStavke.IDArtikla=Artikli.ID where Artikli.Aktivan = 1 and (Artikli.Vrsta = 0 or Artikli.Vrsta = 4 or Artikli.Vrsta = 9) and HHStavke.ID=" & nudID.Value & " order by Artikli.Naziv", Nothing, True)
            End If

            dgvArtikli.DataSource = dt
            SrediGridArtikli()

            ' Marks each stavka of the current header on its matching grid row and copies its
            ' BrStavke there. Exit For stops at the first match.
            dt = SelectResult("Select IDArtikla, BrStavke from HHStavke where ID=" & nudID.Value, Nothing, True)

            If dgvArtikli.RowCount > 0 Then
                For i = 0 To dt.Rows.Count - 1
                    For Z = 0 To dgvArtikli.RowCount - 1
                        If dgvArtikli.Rows(Z).Cells("IDArtikla").Value = dt.Rows(i).Item("IDArtikla") Then
                            dgvArtikli.Rows(Z).Cells("HH").Value = True
                            dgvArtikli.Rows(Z).Cells("BrStavke").Value = dt.Rows(i).Item("BrStavke")
                            ' BrHH counts only stavke that matched a visible row. For example,
                            ' with 3 stavke where one article is inactive, the label shows 2.
                            BrHH = BrHH + 1
                            Exit For
                        End If
                    Next
                Next
            End If

            lblUkupnoHH.Text = MLString.ml_string(3892, "Ukupno artikala u HAPPY HOUR: ") & BrHH.ToString

            ' nudGridIndex -1 means no remembered row, so nothing is selected and the view scrolls
            ' to the last row.
            If nudGridIndex.Value = -1 Then
                'nista
                dgvArtikli.CurrentCell = Nothing

                If dgvArtikli.RowCount > 1 Then
                    dgvArtikli.FirstDisplayedScrollingRowIndex = dgvArtikli.RowCount - 1
                End If
            Else
                Try
                    ' Reselects the row last clicked in dgvArtikli_Click so the user keeps their
                    ' place after the reload.
                    dgvArtikli.Rows(nudGridIndex.Value).Selected = True

                    If dgvArtikli.RowCount > 1 Then
                        dgvArtikli.FirstDisplayedScrollingRowIndex = Convert.ToInt32(nudGridIndex.Value)
                    End If

                Catch ex As Exception
                    'index izasao iz granica
                    nudGridIndex.Value = -1
                    dgvArtikli.CurrentCell = Nothing

                    If dgvArtikli.RowCount > 1 Then
                        dgvArtikli.FirstDisplayedScrollingRowIndex = dgvArtikli.RowCount - 1
                    End If

                End Try
            End If

        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(3893, "GREŠKA PRI UČITAVANJU ARTIKALA") & vbNewLine & ex.Message, MLString.ml_string(676, "HAPPY HOUR"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Sets widths, hides the key columns and clears the selection that binding creates. It relies
    ''' on HH and BrStavke existing.
    ''' </summary>
    Private Sub SrediGridArtikli()

        dgvArtikli.Columns("IDArtikla").Width = 100
        dgvArtikli.Columns("NazivArtikla").Width = 356
        dgvArtikli.Columns("HH").Width = 40

        dgvArtikli.Columns("IDArtikla").Visible = False
        dgvArtikli.Columns("BrStavke").Visible = False

        dgvArtikli.Columns("NazivArtikla").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgvArtikli.Columns("HH").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        dgvArtikli.ClearSelection()

    End Sub

    Private Sub SrediGridGlave()

        dgvHHGlave.Columns("ID").Width = 100
        dgvHHGlave.Columns("Naziv").Width = 300
        dgvHHGlave.Columns("Vrsta").Width = 120
        dgvHHGlave.Columns("Postotak").Width = 60
        dgvHHGlave.Columns("VrstaCijene").Width = 60

        ' ID stays in the bound data, hidden, because dgvHHGlave_Click and the Delete key read it
        ' from the selected row.
        dgvHHGlave.Columns("ID").Visible = False
        dgvHHGlave.Columns("UserOrg").Visible = False
        dgvHHGlave.Columns("DatumOrg").Visible = False
        dgvHHGlave.Columns("UserLast").Visible = False
        dgvHHGlave.Columns("DatumLast").Visible = False

        dgvHHGlave.Columns("Naziv").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgvHHGlave.Columns("Vrsta").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvHHGlave.Columns("Postotak").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvHHGlave.Columns("VrstaCijene").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        dgvHHGlave.Columns("Postotak").DefaultCellStyle.Format = "N2"
        ' A NULL percentage is displayed as 0.
        dgvHHGlave.Columns("Postotak").DefaultCellStyle.NullValue = 0

        dgvHHGlave.ClearSelection()

    End Sub

    Private Sub txtNaziv_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNaziv.GotFocus

    End Sub

    Private Sub txtNaziv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNaziv.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' Enter acts like Tab so the user can move through the fields from the keyboard. The
            ' same pattern is used on the other edit controls.
            SendKeys.Send(vbTab)
        End If

    End Sub

    Private Sub txtNaziv_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNaziv.LostFocus

    End Sub

    Private Sub txtNaziv_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNaziv.TextChanged

    End Sub

    Private Sub cboVrsta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboVrsta.GotFocus

    End Sub

    Private Sub cboVrsta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboVrsta.KeyDown

        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If

    End Sub

    Private Sub cboVrsta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboVrsta.LostFocus

    End Sub

    ''' <summary>
    ''' Switches between price mode (index 0) and discount mode (index 1). Both branches reset
    ''' cboCijena to its first entry and nudPostotak to 0. Because of that, any code that sets the
    ''' kind must set the price kind and percentage afterwards, as dgvHHGlave_Click does.
    ''' </summary>
    Private Sub cboVrsta_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVrsta.SelectedIndexChanged

        If cboVrsta.SelectedIndex = 0 Then
            'cijena
            cboCijena.SelectedIndex = 0
            cboCijena.Enabled = True
            nudPostotak.Value = 0
            nudPostotak.Enabled = False
        ElseIf cboVrsta.SelectedIndex = 1 Then
            'popust
            cboCijena.SelectedIndex = 0
            cboCijena.Enabled = False
            nudPostotak.Value = 0
            nudPostotak.Enabled = True
        End If

    End Sub

    Private Sub cboCijena_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCijena.GotFocus

    End Sub

    Private Sub cboCijena_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboCijena.KeyDown

        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If

    End Sub

    Private Sub cboCijena_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCijena.LostFocus

    End Sub

    Private Sub cboCijena_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCijena.SelectedIndexChanged

    End Sub

    Private Sub nudPostotak_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPostotak.GotFocus

        ' Selects the whole number on focus so typing replaces it.
        nudPostotak.Select(0, Len(nudPostotak.Text))

    End Sub

    Private Sub nudPostotak_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudPostotak.KeyDown

        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If

    End Sub

    Private Sub nudPostotak_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPostotak.LostFocus

    End Sub

    Private Sub nudPostotak_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudPostotak.ValueChanged

    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click

        ' Headers may only be changed on the main database.
        If Not OvaBaza.IsGlavna Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        Dim s As String = ""
        Dim cmd As New SqlClient.SqlCommand("", myConnection)

        Try
            ' nudID 0 means a new header. Any other value is the ID loaded by dgvHHGlave_Click.
            If nudID.Value = 0 Then
                'ADD
                s = " INSERT INTO HHGlava (Naziv,Vrsta,Postotak,VrstaCijene,UserOrg,DatumOrg)  Values (@Naziv," & cboVrsta.SelectedIndex & "," & Replace(nudPostotak.Value, ",", ".") & "," & cboCijena.SelectedIndex + 3 & ",@User,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "');SELECT ID, Naziv,Vrsta,Postotak,VrstaCijene,UserOrg,DatumOrg FROM HHGlava WHERE (ID = SCOPE_IDENTITY())"
                cmd.CommandText = s
                ' Apostrophes are stripped from the name before it is sent as a parameter.
                cmd.Parameters.AddWithValue("@Naziv", Replace(txtNaziv.Text, "'", "") & "")
                cmd.Parameters.AddWithValue("@User", "" & gUserName)
                nudID.Value = cmd.ExecuteScalar
            Else
                'UPDATE
                s = " UPDATE HHGlava SET Naziv =@Naziv, Vrsta=" & cboVrsta.SelectedIndex & ", Postotak=" & Replace(nudPostotak.Value, ",", ".") & ", VrstaCijene=" & cboCijena.SelectedIndex + 3 & ", UserLast=@User, DatumLast='" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' where ID=" & nudID.Value
                cmd.CommandText = s
                cmd.Parameters.AddWithValue("@Naziv", Replace(txtNaziv.Text, "'", "") & "")
                cmd.Parameters.AddWithValue("@User", "" & gUserName)
                cmd.ExecuteNonQuery()
            End If

        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(3894, "GREŠKA PRI SPREMANJU") & vbNewLine & ex.Message, MLString.ml_string(676, "HAPPY HOUR"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' These steps run even when the save failed. The form is reset (Prazni puts nudID back to
        ' 0) and the header list is reloaded.
        btnSpremi.Enabled = False
        btnNoviUnos.Enabled = True

        UcitajGlave()
        Prazni()
        btnNoviUnos.Focus()

    End Sub

    Private Sub dgvHHGlave_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvHHGlave.CellContentClick

    End Sub

    ''' <summary>
    ''' Loads the selected header into the edit controls and its articles into dgvArtikli. With no
    ''' selected row, SelectedRows(0) throws, and the catch resets the form.
    ''' </summary>
    Private Sub dgvHHGlave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvHHGlave.Click

        If dgvHHGlave.RowCount = 0 Then Exit Sub

        Try
            Dim dt As DataTable = SelectResult("Select * from HHGlava where ID=" & dgvHHGlave.SelectedRows(0).Cells("ID").Value, Nothing, True)

            nudID.Value = dt.Rows(0).Item("ID")
            txtNaziv.Text = dt.Rows(0).Item("Naziv")
            ' Order matters here. Setting Vrsta fires cboVrsta_SelectedIndexChanged, which resets
            ' cboCijena and nudPostotak, so those two must be assigned after it.
            cboVrsta.SelectedIndex = dt.Rows(0).Item("Vrsta")
            ' Reverses the +3 offset applied in btnSpremi_Click.
            cboCijena.SelectedIndex = dt.Rows(0).Item("VrstaCijene") - 3
            nudPostotak.Value = dt.Rows(0).Item("Postotak")

            lblKreirao.Text = Format(dt.Rows(0).Item("DatumOrg"), "dd.MM.yyyy HH:mm:ss") & " / " & dt.Rows(0).Item("UserOrg")
            ' An empty UserLast marks a header that was never updated, so no last-change line is
            ' shown.
            If dt.Rows(0).Item("UserLast") = "" Then
                lblZadnjaPromjena.Text = ""
            Else
                lblZadnjaPromjena.Text = Format(dt.Rows(0).Item("DatumLast"), "dd.MM.yyyy HH:mm:ss") & " / " & dt.Rows(0).Item("UserLast")
            End If

            ' The article load is bracketed by poruka_radim(False/True, ...). DoEvents lets
            ' pending UI messages run before the longer work starts, and the other bulk handlers
            ' follow the same pattern.
            poruka_radim(False, "", "")
            Application.DoEvents()

            UcitajArtikle()

            poruka_radim(True, "", "")

            ' With a header loaded, Save performs an UPDATE and "new" is locked until the form is
            ' cleared.
            btnSpremi.Enabled = True
            btnNoviUnos.Enabled = False

        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(3891, "GREŠKA PRI UČITAVANJU HAPPY HOUR PODATAKA") & vbNewLine & ex.Message, MLString.ml_string(676, "HAPPY HOUR"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Prazni()
            btnSpremi.Enabled = False
            btnNoviUnos.Enabled = True
        End Try

    End Sub

    Private Sub dgvHHGlave_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvHHGlave.KeyDown

        ' This check runs before the key is inspected, so on a non-main database any key pressed
        ' in this grid shows the message.
        If Not OvaBaza.IsGlavna Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        If dgvHHGlave.RowCount = 0 Then Exit Sub

        Try
            If e.KeyCode = Keys.Delete Then
                'XtraMessagebox - Sigurno
                If XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3889, "BRISANJE HAPPY HOUR"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then Exit Sub

                Dim s As String = ""
                Dim cmd As New SqlClient.SqlCommand("", myConnection)

                ' Deletes the header and every row in HH and HHStavke with the same ID in one
                ' batch.
                s = " DELETE FROM HHGlava where ID=" & dgvHHGlave.SelectedRows(0).Cells("ID").Value & ";  DELETE FROM HH where ID=" & dgvHHGlave.SelectedRows(0).Cells("ID").Value & ";  DELETE FROM HHStavke where ID=" & dgvHHGlave.SelectedRows(0).Cells("ID").Value
                cmd.CommandText = s
                cmd.ExecuteNonQuery()

                UcitajGlave()

                Prazni()
            End If

        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(3890, "GREŠKA PRI BRISANJU HAPPY HOUR PODATAKA") & vbNewLine & ex.Message, MLString.ml_string(676, "HAPPY HOUR"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click

        Prazni()
        UcitajGlave()

    End Sub

    Private Sub btnNoviUnos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoviUnos.Click

        If Not OvaBaza.IsGlavna Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        btnSpremi.Enabled = True
        btnNoviUnos.Enabled = False

        Prazni()
        txtNaziv.Focus()

    End Sub

    Private Sub dgvHHGlave_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvHHGlave.RowEnter

    End Sub

    Private Sub dgvArtikli_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvArtikli.CellContentClick

    End Sub

    ''' <summary>
    ''' Toggles the clicked article in or out of the loaded header, then reloads the grid. Nothing
    ''' happens until a header is loaded (nudID not 0).
    ''' </summary>
    Private Sub dgvArtikli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvArtikli.Click

        If Not OvaBaza.IsGlavna Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        If dgvArtikli.RowCount = 0 Then Exit Sub
        If nudID.Value = 0 Then Exit Sub

        Dim z As Integer
        Dim s As String = ""
        Dim cmd As New SqlClient.SqlCommand("", myConnection)

        Try
            ' Stores the row position so UcitajArtikle can reselect it and scroll back to it after
            ' the reload.
            nudGridIndex.Value = dgvArtikli.SelectedRows(0).Index

            For z = 0 To dgvArtikli.RowCount - 1
                If dgvArtikli.Rows(z).Selected Then

                    If dgvArtikli.SelectedRows(0).Cells("HH").Value = True Then
                        ' Removing an article also shifts down every higher BrStavke so the
                        ' numbering stays contiguous. For example, with 1,2,3,4 and article 2
                        ' removed, 3 and 4 become 2 and 3.
                        s = " DELETE FROM HHStavke where ID=" & nudID.Value & " and IDArtikla=" & dgvArtikli.SelectedRows(0).Cells("IDArtikla").Value & "; " & " UPDATE HHStavke set BrStavke=BrStavke-1 where ID=" & nudID.Value & " and BrStavke >" & dgvArtikli.SelectedRows(0).Cells("BrStavke").Value
                        cmd.CommandText = s
                        cmd.ExecuteNonQuery()

                        UcitajArtikle()
                    Else
                        ' A newly added article is appended after the current highest BrStavke.
                        s = "INSERT INTO HHStavke ( ID, BrStavke, IDArtikla ) Values (" & nudID.Value & "," & mBrStavke(nudID.Value) & "," & dgvArtikli.SelectedRows(0).Cells("IDArtikla").Value & ")"
                        cmd.CommandText = s
                        cmd.ExecuteNonQuery()

                        UcitajArtikle()
                    End If

                    Exit For
                End If
            Next

        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(3895, "GREŠKA PRI UPISU STAVKE") & vbNewLine & ex.Message, MLString.ml_string(676, "HAPPY HOUR"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the next free BrStavke for header mID: the maximum plus 1, or 1 when the header has
    ''' no stavke yet. For example, a maximum of 7 gives 8.
    ''' </summary>
    Private Function mBrStavke(ByVal mID As Int64) As Int64

        Try
            Dim dt As DataTable = SelectResult(" Select max(BrStavke) as BrStavke from HHStavke where ID=" & mID, Nothing, True)
            If IsDBNull(dt.Rows(0).Item("BrStavke")) Then
                mBrStavke = 1
            Else
                mBrStavke = dt.Rows(0).Item("BrStavke") + 1
            End If
        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Adds every active article from the departments chosen in frmFindOdjeli to the loaded header,
    ''' as far as those articles are present in dgvArtikli. It then renumbers the stavke.
    ''' </summary>
    Private Sub btnOdjel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdjel.Click

        If Not OvaBaza.IsGlavna Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        If dgvArtikli.RowCount = 0 Then Exit Sub

        Dim i As Integer
        Dim Z As Integer
        Dim s As String = ""
        Dim str_odjeli As String
        Dim ar_odjeli() As String
        Dim cmd As New SqlClient.SqlCommand("", myConnection)

        ' FindOdjeli returns the chosen departments as a comma-separated string, or an empty
        ' string when nothing was chosen.
        lblOdjeli.Text = frmFindOdjeli.FindOdjeli()

        System.Windows.Forms.Application.DoEvents()

        str_odjeli = ""
        ar_odjeli = New String(0) {}

        If lblOdjeli.Text <> "" Then
            'odjeli za upit

            ar_odjeli = Split(lblOdjeli.Text, ",")

            If ar_odjeli.Count > 0 And lblOdjeli.Text <> "" Then
                ' Builds an OR filter from the list. For example, "3,5" becomes " and (
                ' Artikli.Odjel = 3 or Artikli.Odjel = 5 ) ".
                str_odjeli = " and ("

                For i = 0 To ar_odjeli.Count - 1
                    str_odjeli = str_odjeli & " Artikli.Odjel = " & ar_odjeli(i)
                    If i = ar_odjeli.Count - 1 Then
                        str_odjeli = str_odjeli & " ) "
                    Else
                        str_odjeli = str_odjeli & " or"
                    End If

                Next

            Else
                str_odjeli = ""
            End If

        End If

        ' With no departments chosen, the handler only refreshes the grid.
        If str_odjeli = "" Then
            UcitajArtikle()
            Exit Sub
        End If

        poruka_radim(False, "", "")
        Application.DoEvents()

        Dim dt As DataTable
        dt = SelectResult("Select ID from Artikli where Aktivan=1 " & str_odjeli & " order by id", Nothing, True)

        If dgvArtikli.RowCount > 0 Then
            For i = 0 To dt.Rows.Count - 1
                For Z = 0 To dgvArtikli.RowCount - 1
                    If dgvArtikli.Rows(Z).Cells("IDArtikla").Value = dt.Rows(i).Item("ID") Then
                        ' An article that is already linked is deleted first and then inserted
                        ' again with the next number. Re-adding therefore moves it to the end and
                        ' never duplicates it, but it leaves a gap where it used to be.
                        If dgvArtikli.Rows(Z).Cells("HH").Value = True Then
                            s = " DELETE FROM HHStavke where ID=" & nudID.Value & " and IDArtikla=" & dt.Rows(i).Item("ID")
                            cmd.CommandText = s
                            cmd.ExecuteNonQuery()
                        End If
                        s = "INSERT INTO HHStavke ( ID, BrStavke, IDArtikla ) Values (" & nudID.Value & "," & mBrStavke(nudID.Value) & "," & dt.Rows(i).Item("ID") & ")"
                        cmd.CommandText = s
                        cmd.ExecuteNonQuery()
                        Exit For
                    End If
                Next
            Next

            'Makni razmake
            dt = SelectResult("Select Brstavke from HHStavke where ID=" & nudID.Value & " order by BrStavke", Nothing, True)
            For i = 0 To dt.Rows.Count - 1
                s = " UPDATE HHStavke set BrStavke = " & i + 1 & " where ID=" & nudID.Value & " and BrStavke=" & dt.Rows(i).Item("BrStavke")
                cmd.CommandText = s
                cmd.ExecuteNonQuery()
            Next

            UcitajArtikle()
        End If

        ' Cleared here only on this path; the early exit above leaves lblOdjeli showing whatever
        ' FindOdjeli returned.
        lblOdjeli.Text = ""

        poruka_radim(True, "", "")

    End Sub

    ''' <summary>
    ''' Same add-and-renumber procedure as btnOdjel_Click, applied to active articles with Hrana=0.
    ''' </summary>
    Private Sub btnPice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPice.Click

        If Not OvaBaza.IsGlavna Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        If dgvArtikli.RowCount = 0 Then Exit Sub

        Dim i As Integer
        Dim Z As Integer
        Dim s As String = ""
        Dim cmd As New SqlClient.SqlCommand("", myConnection)

        poruka_radim(False, "", "")
        Application.DoEvents()

        Dim dt As DataTable
        dt = SelectResult("Select ID from Artikli where Aktivan=1 and Hrana=0 order by id", Nothing, True)

        If dgvArtikli.RowCount > 0 Then
            For i = 0 To dt.Rows.Count - 1
                For Z = 0 To dgvArtikli.RowCount - 1
                    If dgvArtikli.Rows(Z).Cells("IDArtikla").Value = dt.Rows(i).Item("ID") Then
                        If dgvArtikli.Rows(Z).Cells("HH").Value = True Then
                            s = " DELETE FROM HHStavke where ID=" & nudID.Value & " and IDArtikla=" & dt.Rows(i).Item("ID")
                            cmd.CommandText = s
                            cmd.ExecuteNonQuery()
                        End If
                        s = "INSERT INTO HHStavke ( ID, BrStavke, IDArtikla ) Values (" & nudID.Value & "," & mBrStavke(nudID.Value) & "," & dt.Rows(i).Item("ID") & ")"
                        cmd.CommandText = s
                        cmd.ExecuteNonQuery()
                        Exit For
                    End If
                Next
            Next

            'Makni razmake
            dt = SelectResult("Select Brstavke from HHStavke where ID=" & nudID.Value & " order by BrStavke", Nothing, True)
            For i = 0 To dt.Rows.Count - 1
                s = " UPDATE HHStavke set BrStavke = " & i + 1 & " where ID=" & nudID.Value & " and BrStavke=" & dt.Rows(i).Item("BrStavke")
                cmd.CommandText = s
                cmd.ExecuteNonQuery()
            Next

            UcitajArtikle()
        End If

        poruka_radim(True, "", "")

    End Sub

    ''' <summary>
    ''' Same add-and-renumber procedure as btnOdjel_Click, applied to active articles with Hrana=1.
    ''' </summary>
    Private Sub btnHrana_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHrana.Click

        If Not OvaBaza.IsGlavna Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        If dgvArtikli.RowCount = 0 Then Exit Sub

        Dim i As Integer
        Dim Z As Integer
        Dim s As String = ""
        Dim cmd As New SqlClient.SqlCommand("", myConnection)

        poruka_radim(False, "", "")
        Application.DoEvents()

        Dim dt As DataTable
        dt = SelectResult("Select ID from Artikli where Aktivan=1 and Hrana=1 order by id", Nothing, True)

        If dgvArtikli.RowCount > 0 Then
            For i = 0 To dt.Rows.Count - 1
                For Z = 0 To dgvArtikli.RowCount - 1
                    If dgvArtikli.Rows(Z).Cells("IDArtikla").Value = dt.Rows(i).Item("ID") Then
                        If dgvArtikli.Rows(Z).Cells("HH").Value = True Then
                            s = " DELETE FROM HHStavke where ID=" & nudID.Value & " and IDArtikla=" & dt.Rows(i).Item("ID")
                            cmd.CommandText = s
                            cmd.ExecuteNonQuery()
                        End If
                        s = "INSERT INTO HHStavke ( ID, BrStavke, IDArtikla ) Values (" & nudID.Value & "," & mBrStavke(nudID.Value) & "," & dt.Rows(i).Item("ID") & ")"
                        cmd.CommandText = s
                        cmd.ExecuteNonQuery()
                        Exit For
                    End If
                Next
            Next

            'Makni razmake
            dt = SelectResult("Select Brstavke from HHStavke where ID=" & nudID.Value & " order by BrStavke", Nothing, True)
            For i = 0 To dt.Rows.Count - 1
                s = " UPDATE HHStavke set BrStavke = " & i + 1 & " where ID=" & nudID.Value & " and BrStavke=" & dt.Rows(i).Item("BrStavke")
                cmd.CommandText = s
                cmd.ExecuteNonQuery()
            Next

            UcitajArtikle()
        End If

        poruka_radim(True, "", "")

    End Sub

    ''' <summary>
    ''' Same add-and-renumber procedure as btnOdjel_Click, applied to every active article. Only
    ''' articles present in dgvArtikli are linked, so the grid's current mode limits what gets
    ''' added.
    ''' </summary>
    Private Sub btnDodajSve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDodajSve.Click

        If Not OvaBaza.IsGlavna Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        If dgvArtikli.RowCount = 0 Then Exit Sub

        Dim i As Integer
        Dim Z As Integer
        Dim s As String = ""
        Dim cmd As New SqlClient.SqlCommand("", myConnection)

        poruka_radim(False, "", "")
        Application.DoEvents()

        Dim dt As DataTable
        dt = SelectResult("Select ID from Artikli where Aktivan=1 order by id", Nothing, True)

        If dgvArtikli.RowCount > 0 Then
            For i = 0 To dt.Rows.Count - 1
                For Z = 0 To dgvArtikli.RowCount - 1
                    If dgvArtikli.Rows(Z).Cells("IDArtikla").Value = dt.Rows(i).Item("ID") Then
                        If dgvArtikli.Rows(Z).Cells("HH").Value = True Then
                            s = " DELETE FROM HHStavke where ID=" & nudID.Value & " and IDArtikla=" & dt.Rows(i).Item("ID")
                            cmd.CommandText = s
                            cmd.ExecuteNonQuery()
                        End If
                        s = "INSERT INTO HHStavke ( ID, BrStavke, IDArtikla ) Values (" & nudID.Value & "," & mBrStavke(nudID.Value) & "," & dt.Rows(i).Item("ID") & ")"
                        cmd.CommandText = s
                        cmd.ExecuteNonQuery()
                        Exit For
                    End If
                Next
            Next

            'Makni razmake
            dt = SelectResult("Select Brstavke from HHStavke where ID=" & nudID.Value & " order by BrStavke", Nothing, True)
            For i = 0 To dt.Rows.Count - 1
                s = " UPDATE HHStavke set BrStavke = " & i + 1 & " where ID=" & nudID.Value & " and BrStavke=" & dt.Rows(i).Item("BrStavke")
                cmd.CommandText = s
                cmd.ExecuteNonQuery()
            Next

            UcitajArtikle()
        End If

        poruka_radim(True, "", "")

    End Sub

    Private Sub btnMakniSve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMakniSve.Click

        If Not OvaBaza.IsGlavna Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        If dgvArtikli.RowCount = 0 Then Exit Sub

        Dim s As String = ""
        Dim cmd As New SqlClient.SqlCommand("", myConnection)

        poruka_radim(False, "", "")
        Application.DoEvents()

        ' Removes every stavka of the loaded header in one statement, so no renumbering is needed.
        s = " DELETE FROM HHStavke where ID=" & nudID.Value
        cmd.CommandText = s
        cmd.ExecuteNonQuery()

        UcitajArtikle()

        poruka_radim(True, "", "")

    End Sub

    Private Sub btnSviArtikli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSviArtikli.Click

        poruka_radim(False, "", "")
        Application.DoEvents()

        ' Shows all eligible articles, with linked ones ticked.
        UcitajArtikle()

        poruka_radim(True, "", "")

    End Sub

    Private Sub btnSamoOdabrani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSamoOdabrani.Click

        poruka_radim(False, "", "")
        Application.DoEvents()

        ' Shows only articles already linked to the loaded header.
        UcitajArtikle(True)

        poruka_radim(True, "", "")

    End Sub

    Public Sub New()

        InitializeComponent()

        ' Runs after InitializeComponent so the form's controls exist when the colour is set.
        Me.BackColor = postavi_boje(Me)

        ' Localizer.Active is shared, so from this point the MsgBoxLocalizer strings apply to
        ' DevExpress editors across the whole application.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer

    End Sub

End Class
