''' <summary>
''' Maintains AdresarEvidencijski records for the entry chosen in cboMT. On load the combo is filled
''' from the MT table and Ucitaj lists that entry's records in dgv. Clicking a grid row calls
''' PrikaziKupca, which copies the full record into the edit controls. btnSpremi_Click validates
''' those controls and then inserts or updates, choosing by nudID.Value: 0 means a new record and
''' any other value is the ID being edited, so Prazni, PrikaziKupca and the save path all drive that
''' mode through nudID. Both new entry and save stop early with a message when OvaBaza.IsGlavna is
''' False.
''' </summary>
Public Class frmAdresarEvidencijski

#Region "        txtMB"
    ''' <summary>
    ''' Selecting the whole text on focus lets typing replace the old value. Every text box region
    ''' below repeats this pattern and the Enter handling.
    ''' </summary>
    Private Sub txtMB_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMB.GotFocus
        txtMB.Select(0, Len(txtMB.Text))
        txtMB.Focus()
    End Sub

    ''' <summary>
    ''' Enter is turned into a Tab keystroke, so Enter moves focus to the next control in tab order.
    ''' e.Handled is not set, so the control still receives the Enter key itself.
    ''' </summary>
    Private Sub txtMB_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMB.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtMB_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMB.LostFocus
        'Procedure.
    End Sub

    Private Sub txtMB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMB.TextChanged
        'Procedure.
    End Sub
#End Region

#Region "        txtPB"
    Private Sub txtPB_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPB.GotFocus
        txtPB.Select(0, Len(txtPB.Text))
        txtPB.Focus()
    End Sub

    Private Sub txtPB_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPB.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtPB_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPB.LostFocus
        'Procedure.
    End Sub

    Private Sub txtPB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPB.TextChanged
        'Procedure.
    End Sub
#End Region

#Region "        txtNaziv"
    Private Sub txtNaziv_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNaziv.GotFocus
        txtNaziv.Select(0, Len(txtNaziv.Text))
        txtNaziv.Focus()
    End Sub

    Private Sub txtNaziv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNaziv.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtNaziv_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNaziv.LostFocus
        'Procedure.
    End Sub

    Private Sub txtNaziv_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNaziv.TextChanged
        'Procedure.
    End Sub
#End Region

#Region "        txtAdresa"
    Private Sub txtAdresa_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAdresa.GotFocus
        txtAdresa.Select(0, Len(txtAdresa.Text))
        txtAdresa.Focus()
    End Sub

    Private Sub txtAdresa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAdresa.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtAdresa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAdresa.LostFocus
        'Procedure.
    End Sub

    Private Sub txtAdresa_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAdresa.TextChanged
        'Procedure.
    End Sub
#End Region

#Region "        txtGrad"
    Private Sub txtGrad_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGrad.GotFocus
        txtGrad.Select(0, Len(txtGrad.Text))
        txtGrad.Focus()
    End Sub

    Private Sub txtGrad_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGrad.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtGrad_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGrad.LostFocus
        'Procedure.
    End Sub

    Private Sub txtGrad_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGrad.TextChanged
        'Procedure.
    End Sub
#End Region

#Region "        txtVanjskiID"
    Private Sub txtVanjskiID_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVanjskiID.GotFocus
        txtVanjskiID.Select(0, Len(txtVanjskiID.Text))
        txtVanjskiID.Focus()
    End Sub

    Private Sub txtVanjskiID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtVanjskiID.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtVanjskiID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVanjskiID.LostFocus
        'Procedure.
    End Sub

    Private Sub txtVanjskiID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVanjskiID.TextChanged
        'Procedure.
    End Sub
#End Region

#Region "        cboMT"
    ''' <summary>
    ''' The combo also moves on with Enter, like the text boxes.
    ''' </summary>
    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' Both SelectedValueChanged and SelectedIndexChanged are handled, so one change of selection
    ''' can run Ucitaj twice. These events can also fire while Load assigns DataSource, before
    ''' ValueMember is set. At that moment SelectedValue is the row object rather than the MT
    ''' number, and Ucitaj's Catch absorbs the failed query.
    ''' </summary>
    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedValueChanged, cboMT.SelectedIndexChanged
        Ucitaj()
    End Sub
#End Region

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Setting nudID to 0 puts btnSpremi_Click into insert mode. The rbAktivan radio buttons are
    ''' not reset here, so the active/inactive choice keeps its last value into the next entry.
    ''' </summary>
    Private Sub Prazni()
        nudID.Value = 0
        txtMB.Clear()
        txtPB.Clear()
        txtNaziv.Clear()
        txtAdresa.Clear()
        txtPTT.Clear()
        txtGrad.Clear()
        txtVanjskiID.Clear()

        txtTel.Clear()
        txtFax.Clear()
        txtEmail.Clear()
        txtIzdavateljKnjiziceVozila.Clear()
        txtSerijskiBrojKnjiziceVozila.Clear()
        txtDržava.Clear()
        nudIDDrzave.Value = 0
    End Sub

    ''' <summary>
    ''' Same IsGlavna guard as the save button, so a blank entry form cannot be started on a
    ''' non-main database.
    ''' </summary>
    Private Sub btnNoviUnos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoviUnos.Click
        If (OvaBaza.IsGlavna = False) Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Return
        End If

        Prazni()

        ' The buttons are toggled so that only saving the cleared form is offered until it is
        ' saved or a row is clicked.
        btnNoviUnos.Enabled = False
        btnSpremi.Enabled = True
    End Sub

    ''' <summary>
    ''' The combo is bound before Ucitaj runs, because the grid query reads cboMT.SelectedValue.
    ''' </summary>
    Private Sub frmAdresarEvidencijski_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The default MT comes from a stored setting. Val turns a missing or non-numeric setting
        ' into 0, which matches no MT value that the query returned unless the table holds one.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        Ucitaj()

        btnNoviUnos.Enabled = True
        btnSpremi.Enabled = False
        ' The Aplikacija setting "1" locks the form to the default MT and "2" lets the user pick
        ' one. Any other value leaves cboMT.Enabled as the designer set it.
        If (GetSetting("Bratenex", "OM", "Aplikacija", "1") = "1") Then
            cboMT.Enabled = False
        ElseIf (GetSetting("Bratenex", "OM", "Aplikacija", "1") = "2") Then
            cboMT.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Lists only ID and Naziv for the selected MT, sorted by Naziv. If the query throws, the grid
    ''' keeps whatever it showed before.
    ''' </summary>
    Private Sub Ucitaj()
        Try
            dgv.DataSource = SelectResult("Select ID, Naziv from AdresarEvidencijski where MT=" & cboMT.SelectedValue & " order by Naziv", Nothing, True)
            ' Clearing the selection means no row looks loaded until the user clicks one, and
            ' dgv_Click then sees the clicked row in SelectedRows.
            dgv.ClearSelection()
        Catch ex As Exception
            'Do Nothing
        End Try
    End Sub

    Private Sub dgv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.Click
        ' Clicks on an empty grid, or on the grid when no row is selected, do nothing.
        If (dgv.RowCount = 0) OrElse (dgv.SelectedRows.Count = 0) Then Return

        PrikaziKupca(CLng(dgv.SelectedRows(0).Cells("ID").Value))
    End Sub

    ''' <summary>
    ''' Loads one record, filtered by both the current MT and the ID, into the edit controls. If no
    ''' row matches, the controls keep their previous values but both buttons are still enabled. Any
    ''' exception, such as a column holding NULL that cannot go into a Text property, clears the
    ''' whole form through Prazni, even after some controls were already filled. In that case the
    ''' button states are left as they were.
    ''' </summary>
    Private Sub PrikaziKupca(ByVal ID As Long)
        Dim dtKupac As DataTable = Nothing

        Try
            dtKupac = SelectResult("Select * from AdresarEvidencijski where MT=" & cboMT.SelectedValue & " and ID=" & ID, Nothing, True)

            If (dtKupac.Rows.Count > 0) Then
                nudID.Value = CDec(dtKupac.Rows(0)("ID"))
                txtMB.Text = dtKupac.Rows(0)("MB")
                txtPB.Text = dtKupac.Rows(0)("PB")
                txtNaziv.Text = dtKupac.Rows(0)("Naziv")
                txtAdresa.Text = dtKupac.Rows(0)("Adresa")
                txtPTT.Text = dtKupac.Rows(0)("PTT")
                txtGrad.Text = dtKupac.Rows(0)("Grad")

                txtVanjskiID.Text = dtKupac.Rows(0)("VanjskiID")
                txtTel.Text = dtKupac.Rows(0)("Tel")
                txtFax.Text = dtKupac.Rows(0)("Fax")
                txtEmail.Text = dtKupac.Rows(0)("Email")
                txtIzdavateljKnjiziceVozila.Text = dtKupac.Rows(0)("IzdavateljKnjiziceVozila")
                txtSerijskiBrojKnjiziceVozila.Text = dtKupac.Rows(0)("SerijskiBrojKnjiziceVozila")
                txtDržava.Text = dtKupac.Rows(0)("Drzava")
                nudIDDrzave.Value = dtKupac.Rows(0)("id_drzave")
                ' Each radio button is set explicitly so their CheckedChanged handlers swap
                ' picAktivan and picNeaktivan to match the stored Aktivno value.
                If dtKupac.Rows(0)("Aktivno") = True Then
                    rbAktivanDA.Checked = True
                    rbAktivanNE.Checked = False
                Else
                    rbAktivanDA.Checked = False
                    rbAktivanNE.Checked = True
                End If
            End If

            ' After a load the user can either save changes to this record or start a new one.
            btnNoviUnos.Enabled = True
            btnSpremi.Enabled = True

        Catch ex As Exception
            Prazni()
        End Try
    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        ' cmd runs on myConnection. A CommandTimeout of 0 lets the insert or update wait without a
        ' time limit.
        Dim cmd As New SqlClient.SqlCommand("", myConnection)
        Dim sql As String
        Dim ID As Long
        cmd.CommandTimeout = 0
        Dim dt As DataTable = Nothing


        If (OvaBaza.IsGlavna = False) Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Return
        End If

        sql = ""

        Try
            ' Every early Return below, as well as the success and error paths, calls
            ' poruka_radim(True, "", "") before showing its message. This keeps the calls paired
            ' with this opening call.
            poruka_radim(False, "", "")

            ' When the ObavezanIDPartneraVanjski setting is "1", VanjskiID must be filled in here,
            ' and its uniqueness is checked further down.
            If (GetSetting("Bratenex", "OM", "ObavezanIDPartneraVanjski", "0") = "1") Then
                If (Len(txtVanjskiID.Text) = 0) Then
                    poruka_radim(True, "", "")
                    DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3321, "UPIŠITE VanjskiID"), ml_string(3322, "AdresarEvidencijski"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    txtVanjskiID.Focus()
                    Return
                End If
            End If

            ' PB and Naziv are only checked for being non-empty, so text made only of spaces
            ' passes.
            If (Len(txtPB.Text) = 0) Then
                poruka_radim(True, "", "")
                Poruka(ml_string(3288, "UPIŠITE OIB !"))
                txtPB.SelectAll()
                txtPB.Focus()
                Return
            End If

            If (Len(txtNaziv.Text) = 0) Then
                poruka_radim(True, "", "")
                Poruka(ml_string(3323, "UPIŠITE NAZIV !"))
                txtNaziv.Select(0, Len(txtNaziv.Text))
                txtNaziv.Focus()
                Return
            End If

            If (GetSetting("Bratenex", "OM", "ObavezanIDPartneraVanjski", "0") = "1") Then
                ' The VanjskiID uniqueness check has no MT filter, so it spans all entries. It
                ' excludes the record being edited through ID<>nudID. For a new record nudID is 0,
                ' so every existing row is compared.
                dt = SelectResultThread("Select * from AdresarEvidencijski where VanjskiID = '" & Replace(txtVanjskiID.Text, "'", "''") & "' and ID<>" & nudID.Value)

                If (dt.Rows.Count > 0) Then 'tu odmah zasto izasao iz funkcije i ispisao poruku
                    poruka_radim(True, "", "")
                    DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3324, "VanjskiID već postoji u bazi podataka kod partnera ") & dt.Rows(0)("Naziv"), ml_string(3322, "AdresarEvidencijski"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    txtVanjskiID.Focus()
                    Return
                End If
            End If

            ' A duplicate PB is checked only within the same MT and is just a warning. Answering
            ' No aborts the save and Yes continues. PTT and Grad are joined with a space only for
            ' display in the dialog.
            dt = SelectResult("Select Naziv,Adresa,PTT + ' ' + Grad as Grad from AdresarEvidencijski where MT=" & cboMT.SelectedValue & " and PB='" & Replace(txtPB.Text, "'", "''") & "' and ID<>" & nudID.Value, Nothing, True)
            If (dt.Rows.Count > 0) Then
                poruka_radim(True, "", "")
                If (DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3290, "OIB ") & txtPB.Text &
                            ml_string(3291, " VEĆ POSTOJI.") & vbCrLf & vbCrLf &
                            ml_string(95, "Partner:") & vbCrLf & dt.Rows(0)("Naziv") & vbCrLf & dt.Rows(0)("Adresa") & vbCrLf & dt.Rows(0)("Grad") & vbCrLf & vbCrLf &
                            ml_string(3292, "ŽELITE LI SPREMITI PODATKE PARTNERA ?"), ml_string(3293, "PROVJERA OIB-A"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No) Then
                    Return
                End If
                ' poruka_radim(False, "", "") is called again because the True call before the
                ' dialog ended the earlier False call.
                poruka_radim(False, "", "")
            End If

            '**************************NOVI ZAPIS******************************
            If (nudID.Value = 0) Then
                ' A new ID is built from the highest existing ID in this MT. Its last 8 digits are
                ' taken with % 100000000, and 1 is added. IsNull makes an MT with no records start
                ' at 1. For example, MT=12 with Max(ID)=990001200000000041 gives Br=41 and the
                ' string "99"+"00012"+"000"+"00000042", which is the ID 990001200000000042.
                Dim dtID As DataTable = SelectResultThread("Select IsNull(Max(ID) % 100000000, 0) as Br from AdresarEvidencijski where MT=" & cboMT.SelectedValue)
                ' MT values longer than 5 digits are not truncated, so the string grows. The same
                ' happens once the 8-digit counter passes 99999999. If the result then exceeds the
                ' Long range, CLng throws and the outer Catch reports it.
                ID = CLng(99 & (cboMT.SelectedValue.ToString.PadLeft(5, "0"c) & "000" & (dtID.Rows(0)("Br") + 1).ToString.PadLeft(8, "0"c)))

                ' IDENTITY_INSERT is switched on and off inside the same batch, so the explicit ID
                ' is accepted for this one insert on this session. PTT is written to both PTT and
                ' PTT2. DatumOrg uses the local clock in yyyy-MM-dd HH:mm:ss format, and UserOrg
                ' comes from My.User.Name.
                sql = "SET IDENTITY_INSERT AdresarEvidencijski ON" &
                    "; INSERT INTO AdresarEvidencijski (ID,MT,MB,PB,Naziv,Adresa,PTT,Grad,UserOrg,DatumOrg,VanjskiID,Tel,Fax,Email,IzdavateljKnjiziceVozila,SerijskiBrojKnjiziceVozila,PTT2,Drzava,id_drzave,Aktivno) Values (" &
                    ID & "," & cboMT.SelectedValue & ",'" &
                    Replace(txtMB.Text, "'", "''") & "','" &
                    Replace(txtPB.Text, "'", "''") & "','" &
                    Replace(txtNaziv.Text, "'", "''") & "','" &
                    Replace(txtAdresa.Text, "'", "''") & "','" &
                    Replace(txtPTT.Text, "'", "''") & "','" &
                    Replace(txtGrad.Text, "'", "''") & "','" &
                    Replace(My.User.Name, "'", "''") & "','" &
                      Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "','" &
                    Replace(txtVanjskiID.Text, "'", "''") & "','" &
                    Replace(txtTel.Text, "'", "''") & "','" &
                    Replace(txtFax.Text, "'", "''") & "','" &
                    Replace(txtEmail.Text, "'", "''") & "','" &
                    Replace(txtIzdavateljKnjiziceVozila.Text, "'", "''") & "','" &
                    Replace(txtSerijskiBrojKnjiziceVozila.Text, "'", "''") & "','" &
                    Replace(txtPTT.Text, "'", "''") & "','" &
                    Replace(txtDržava.Text, "'", "''") & "'," &
                    nudIDDrzave.Value & "," &
                     IIf(rbAktivanDA.Checked, 1, 0) &
                    "); SET IDENTITY_INSERT AdresarEvidencijski OFF"

                cmd.CommandText = sql
                cmd.ExecuteNonQuery()

                ' The generated ID is stored so the reselect loop below can find the new row in
                ' the reloaded grid.
                nudID.Value = CDec(ID)

            Else
                '**************************AZURIRANJE PODATAKA******************************
                sql =
                    "UPDATE AdresarEvidencijski SET PB='" & Replace(txtPB.Text, "'", "''") & "'," &
                        " MB='" & Replace(txtMB.Text, "'", "''") & "'," &
                        " Naziv='" & Replace(txtNaziv.Text, "'", "''") & "'," &
                        " Adresa='" & Replace(txtAdresa.Text, "'", "''") & "'," &
                        " PTT='" & Replace(txtPTT.Text, "'", "''") & "'," &
                        " Grad='" & Replace(txtGrad.Text, "'", "''") & "'," &
                        " VanjskiID='" & Replace(txtVanjskiID.Text, "'", "''") & "'," &
                        " Tel='" & Replace(txtTel.Text, "'", "''") & "'," &
                        " Fax='" & Replace(txtFax.Text, "'", "''") & "'," &
                        " Email='" & Replace(txtEmail.Text, "'", "''") & "'," &
                        " IzdavateljKnjiziceVozila='" & Replace(txtIzdavateljKnjiziceVozila.Text, "'", "''") & "'," &
                        " SerijskiBrojKnjiziceVozila='" & Replace(txtSerijskiBrojKnjiziceVozila.Text, "'", "''") & "'," &
                        " PTT2='" & Replace(txtPTT.Text, "'", "''") & "'," &
                        " Drzava='" & Replace(txtDržava.Text, "'", "''") & "'," &
                        " id_drzave=" & nudIDDrzave.Value & "," &
                        " Aktivno =" & IIf(rbAktivanDA.Checked, 1, 0) &
                        " where ID=" & nudID.Value & " and MT=" & cboMT.SelectedValue

                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
            End If

            btnSpremi.Enabled = False
            btnNoviUnos.Enabled = True
            poruka_radim(True, "", "")
            Poruka(ml_string(3316, "PODACI USPJEŠNO SPREMLJENI"))

            ' The grid is reloaded so that a new or renamed record appears in its sorted place.
            Ucitaj()

            ' The saved row is found by ID, selected and scrolled so that it sits up to three rows
            ' below the top. For example, i=10 shows row 7 first, while i=2 shows from row 0. Any
            ' failure here is ignored because the data is already saved.
            Try
                If (dgv.RowCount > 0) Then
                    For i As Integer = 0 To dgv.RowCount - 1
                        If (dgv.Rows(i).Cells("ID").Value = nudID.Value) Then
                            dgv.ClearSelection()
                            dgv.Rows(i).Selected = True
                            If (i >= 3) Then
                                dgv.FirstDisplayedScrollingRowIndex = i - 3
                            Else
                                dgv.FirstDisplayedScrollingRowIndex = 0
                            End If
                            Exit For
                        End If
                    Next
                End If
            Catch ex As Exception

            End Try

            ' Clearing the form resets nudID to 0, so the next save inserts a new record unless a
            ' grid row is clicked first.
            Prazni()


        Catch ex As Exception
            ' Any failure, whether from validation queries, ID building or the SQL command, ends
            ' here. The form's contents stay unchanged so the user can correct them and save
            ' again.
            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3325, "GREŠKA PRI SPREMANJU PODATAKA U ADRESAR EVIDENCIJSKI.") & vbCrLf & vbCrLf & ex.Message, ml_string(3326, "ADRESAR EVIDENCIJSKI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


#Region "        txtIzdavateljKnjiziceVozila"
    Private Sub txtIzdavateljKnjiziceVozila_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIzdavateljKnjiziceVozila.GotFocus
        txtIzdavateljKnjiziceVozila.Select(0, Len(txtIzdavateljKnjiziceVozila.Text))
        txtIzdavateljKnjiziceVozila.Focus()
    End Sub

    Private Sub txtIzdavateljKnjiziceVozila_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIzdavateljKnjiziceVozila.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtIzdavateljKnjiziceVozila_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIzdavateljKnjiziceVozila.LostFocus
        'Procedure.
    End Sub

    Private Sub txtIzdavateljKnjiziceVozila_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIzdavateljKnjiziceVozila.TextChanged
        'Procedure.
    End Sub
#End Region

#Region "        txtSerijskiBrojKnjiziceVozila"
    Private Sub txtSerijskiBrojKnjiziceVozila_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSerijskiBrojKnjiziceVozila.GotFocus
        txtSerijskiBrojKnjiziceVozila.Select(0, Len(txtSerijskiBrojKnjiziceVozila.Text))
        txtSerijskiBrojKnjiziceVozila.Focus()
    End Sub

    Private Sub txtSerijskiBrojKnjiziceVozila_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSerijskiBrojKnjiziceVozila.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtSerijskiBrojKnjiziceVozila_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSerijskiBrojKnjiziceVozila.LostFocus
        'Procedure.
    End Sub

    Private Sub txtSerijskiBrojKnjiziceVozila_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSerijskiBrojKnjiziceVozila.TextChanged
        'Procedure.
    End Sub
#End Region

#Region "        txtTel"
    Private Sub txtTel_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTel.GotFocus
        txtTel.Select(0, Len(txtTel.Text))
        txtTel.Focus()
    End Sub

    Private Sub txtTel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTel.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtTel_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTel.LostFocus
        'Procedure.
    End Sub

    Private Sub txtTel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTel.TextChanged
        'Procedure.
    End Sub
#End Region

#Region "        txtFax"
    Private Sub txtFax_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFax.GotFocus
        txtFax.Select(0, Len(txtFax.Text))
        txtFax.Focus()
    End Sub

    Private Sub txtFax_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFax.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtFax_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFax.LostFocus
        'Procedure.
    End Sub

    Private Sub txtFax_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFax.TextChanged
        'Procedure.
    End Sub
#End Region

#Region "        txtEmail"
    Private Sub txtEmail_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmail.GotFocus
        txtEmail.Select(0, Len(txtEmail.Text))
        txtEmail.Focus()
    End Sub

    Private Sub txtEmail_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEmail.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtEmail_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmail.LostFocus
        'Procedure.
    End Sub

    Private Sub txtEmail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmail.TextChanged
        'Procedure.
    End Sub
#End Region

#Region "        txtPTT"
    Private Sub txtPTT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPTT.GotFocus
        txtPTT.Select(0, Len(txtPTT.Text))
        txtPTT.Focus()
    End Sub

    Private Sub txtPTT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPTT.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtPTT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPTT.LostFocus
        'Procedure.
    End Sub

    Private Sub txtPTT_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPTT.TextChanged
        'Procedure.
    End Sub
#End Region

    ''' <summary>
    ''' Only the radio button that becomes checked updates the pictures. The unchecking event is
    ''' ignored because the other handler covers that case.
    ''' </summary>
    Private Sub rbAktivanDA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbAktivanDA.CheckedChanged
        If (rbAktivanDA.Checked = True) Then
            picAktivan.Visible = True
            picNeaktivan.Visible = False
        End If
    End Sub

    Private Sub rbAktivanNE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbAktivanNE.CheckedChanged
        If (rbAktivanNE.Checked = True) Then
            picAktivan.Visible = False
            picNeaktivan.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Assigning DevExpress Localizer.Active replaces the shared localizer, so the change affects
    ''' every XtraEditors control and message box in the process, not only this form.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub
End Class
