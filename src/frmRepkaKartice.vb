' Manages the RepkaKartice table: a grid lists every card by name, and a detail panel loads,
' creates or updates one card keyed by its code. A code can be typed into the field or read from a
' serial RFID reader. Configured prefixes and suffixes are cut off, and for some reader types set
' in the registry the raw value is converted before the code is looked up when the field loses
' focus. The serial path opens the port and sends a start command; the DataReceived handler passes
' each line to the UI thread, which puts the code in the field and closes the port. Saving and
' starting a new entry stop with a message unless the current database is the main one, and saving
' chooses UPDATE or INSERT by whether the code already exists.
Imports DevExpress.XtraEditors
Public Class frmRepkaKartice

    ''' <summary>
    ''' One port object is reused for every read. WithEvents ties its DataReceived event to
    ''' SerialInput, and it is reopened for each read and closed after each card line.
    ''' </summary>
    Private WithEvents COMPort As New System.IO.Ports.SerialPort

#Region "TXTSIFRA"
    Private Sub txtSifra_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSifra.GotFocus
        ' Selects all of the text so a new code typed or delivered into the field replaces the old
        ' one instead of being appended.
        txtSifra.Select(0, Len(txtSifra.Text))
    End Sub
    Private Sub txtSifra_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSifra.KeyDown
        ' Enter acts like Tab, which moves focus on and so triggers the LostFocus lookup below.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    ''' <summary>
    ''' Runs when focus leaves the code field. It normalises the code (cuts the prefix, cuts the
    ''' suffix, then converts by reader type), then loads any matching card into the panel. Save is
    ''' enabled whenever a code is present, whether the card exists or is new.
    ''' </summary>
    Private Sub txtSifra_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSifra.LostFocus
        Dim intBrojkartice As Long
        Dim strString1, strString2 As String
        ' Only a code typed since the last conversion is converted: Modified is read before the
        ' prefix and suffix steps below set the text.
        Dim bUpisano As Boolean = txtSifra.Modified

        ' Only the first configured prefix that matches is removed. For example, prefix ";" turns
        ' ";12345" into "12345". The third prefix is compared without a non-empty check, but an
        ' empty one cuts zero characters and leaves the text as it is.
        If GetSetting("Bratenex", "OM", "MSRPrefix", "") <> "" Or GetSetting("Bratenex", "OM", "MSRPrefix2", "") <> "" Or GetSetting("Bratenex", "OM", "MSRPrefix3", "") <> "" Then
            If GetSetting("Bratenex", "OM", "MSRPrefix", "") <> "" And Mid(txtSifra.Text, 1, Len(GetSetting("Bratenex", "OM", "MSRPrefix", ""))) = GetSetting("Bratenex", "OM", "MSRPrefix", "") Then
                txtSifra.Text = Mid(txtSifra.Text, Len(GetSetting("Bratenex", "OM", "MSRPrefix", "")) + 1)
            ElseIf GetSetting("Bratenex", "OM", "MSRPrefix2", "") <> "" And Mid(txtSifra.Text, 1, Len(GetSetting("Bratenex", "OM", "MSRPrefix2", ""))) = GetSetting("Bratenex", "OM", "MSRPrefix2", "") Then
                txtSifra.Text = Mid(txtSifra.Text, Len(GetSetting("Bratenex", "OM", "MSRPrefix2", "")) + 1)
            ElseIf Mid(txtSifra.Text, 1, Len(GetSetting("Bratenex", "OM", "MSRPrefix3", ""))) = GetSetting("Bratenex", "OM", "MSRPrefix3", "") Then
                txtSifra.Text = Mid(txtSifra.Text, Len(GetSetting("Bratenex", "OM", "MSRPrefix3", "")) + 1)
            End If
        End If
        ' The suffix step works like the prefix step, from the right end: suffix "?" turns
        ' "12345?" into "12345". An empty third suffix also removes nothing.
        If GetSetting("Bratenex", "OM", "MSRSufix", "") <> "" Or GetSetting("Bratenex", "OM", "MSRSufix2", "") <> "" Or GetSetting("Bratenex", "OM", "MSRSufix3", "") <> "" Then
            If GetSetting("Bratenex", "OM", "MSRSufix", "") <> "" And Microsoft.VisualBasic.Right(txtSifra.Text, Len(GetSetting("Bratenex", "OM", "MSRSufix", ""))) = GetSetting("Bratenex", "OM", "MSRSufix", "") Then
                txtSifra.Text = Mid(txtSifra.Text, 1, Len(txtSifra.Text) - Len(GetSetting("Bratenex", "OM", "MSRSufix", "")))
            ElseIf GetSetting("Bratenex", "OM", "MSRSufix2", "") <> "" And Microsoft.VisualBasic.Right(txtSifra.Text, Len(GetSetting("Bratenex", "OM", "MSRSufix2", ""))) = GetSetting("Bratenex", "OM", "MSRSufix2", "") Then
                txtSifra.Text = Mid(txtSifra.Text, 1, Len(txtSifra.Text) - Len(GetSetting("Bratenex", "OM", "MSRSufix2", "")))
            ElseIf Microsoft.VisualBasic.Right(txtSifra.Text, Len(GetSetting("Bratenex", "OM", "MSRSufix3", ""))) = GetSetting("Bratenex", "OM", "MSRSufix3", "") Then
                txtSifra.Text = Mid(txtSifra.Text, 1, Len(txtSifra.Text) - Len(GetSetting("Bratenex", "OM", "MSRSufix3", "")))
            End If
        End If

        ' Conversion needs a non-empty code that was edited by hand. Reader types 6 and 7 go
        ' through RFIDConvert, 3 is read as hex, 4 is written as hex, and any other value keeps
        ' the text.
        If Len(txtSifra.Text) > 0 And bUpisano Then
            If GetSetting("Bratenex", "OM", "RFIDCitac", "0") = "6" Or GetSetting("Bratenex", "OM", "RFIDCitac", "0") = "7" Then 'Nova kartica sa SC blagajne
                txtSifra.Text = RFIDConvert(txtSifra.Text)
            ElseIf GetSetting("Bratenex", "OM", "RFIDCitac", "0") = "3" Then 'HID
                strString1 = txtSifra.Text
                ' The HID reader gives a hex string, and the "&H" prefix makes the conversion to
                ' Long read it as hex. For example, "1A" gives 26 and "00FF" gives 255, so leading
                ' zeros are lost. Text that is not hex is left as typed.
                Try
                    intBrojkartice = "&H" + strString1.ToString
                    txtSifra.Text = intBrojkartice
                Catch ex As Exception
                End Try
            ElseIf GetSetting("Bratenex", "OM", "RFIDCitac", "0") = "4" Then 'EM Micro RD-screen
                strString1 = txtSifra.Text
                ' Hex turns the numeric text into hex digits, and an odd length gets a leading
                ' "0". For example, "10" gives "A", which becomes "0A", while "4096" gives "1000"
                ' unchanged. Text that is not a number is left as typed.
                Try
                    strString2 = Hex(strString1)
                    If (Len(strString2) / 2) <> (Len(strString2) \ 2) Then
                        txtSifra.Text = "0" + strString2
                    Else
                        txtSifra.Text = strString2
                    End If
                Catch ex As Exception
                End Try
            End If
            ' Clearing Modified stops a second LostFocus from converting an already converted
            ' code. Without it, HID input "1A" would become "26" and then 38.
            txtSifra.Modified = False
        End If

        Try
            ' Quotes in the code are doubled so the literal stays intact. Any failure, such as a
            ' missing row or an unexpected column value, is swallowed and leaves the panel as it
            ' was.
            Dim dt As DataTable = SelectResult("Select * from RepkaKartice where sifra='" & Replace(txtSifra.Text, "'", "''") & "'", Nothing, True)
            If dt.Rows.Count > 0 Then
                txtIme.Text = dt.Rows(0).Item("Ime")
                dtpVrijediOd.Value = dt.Rows(0).Item("VrijediOd")
                dtpVrijediDo.Value = dt.Rows(0).Item("VrijediDo")
                ' VrstaLimita is stored 1-based and the combo is 0-based, so stored value 2
                ' selects index 1. Saving adds the 1 back.
                cboVrstaLimita.SelectedIndex = dt.Rows(0).Item("VrstaLimita") - 1
                nudLimit.Value = dt.Rows(0).Item("Limit")
                txtNazivRepke.Text = dt.Rows(0).Item("NazivRepke")
                lblKreirao.Text = Format(dt.Rows(0).Item("DatumOrg"), "dd.MM.yyyy HH:mm:ss") & " / " & dt.Rows(0).Item("UserOrg")
                ' UserLast is written only by an update, so a card that was never changed after
                ' insert shows an empty last-change label.
                If dt.Rows(0).Item("UserLast") = "" Then
                    lblZadnjaPromjena.Text = ""
                Else
                    lblZadnjaPromjena.Text = Format(dt.Rows(0).Item("DatumLast"), "dd.MM.yyyy HH:mm:ss") & " / " & dt.Rows(0).Item("UserLast")
                End If
            End If
        Catch ex As Exception

        End Try
        ' The code alone is enough to enable saving. btnSpremi_Click then decides between insert
        ' and update.
        If txtSifra.Text <> "" Then btnSpremi.Enabled = True
    End Sub

    Private Sub txtSifra_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSifra.TextChanged

    End Sub
#End Region

#Region "TXTSIME"
    Private Sub txtIme_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIme.GotFocus
        txtIme.Select(0, Len(txtIme.Text))
    End Sub
    Private Sub txtIme_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIme.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub txtIme_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIme.LostFocus
    End Sub

    Private Sub txtIme_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIme.TextChanged

    End Sub
#End Region

#Region "NUDLIMIT"
    Private Sub nudLimit_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLimit.GotFocus
        ' Like the text fields, the numeric editor selects its whole text on focus so a new limit
        ' replaces the old one.
        nudLimit.Select(0, Len(nudLimit.Text))
    End Sub
    Private Sub nudLimit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudLimit.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub nudLimit_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLimit.LostFocus
    End Sub

    Private Sub nudLimit_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLimit.ValueChanged

    End Sub
#End Region

#Region "TXTNAZIVREPKE"
    Private Sub txtNazivRepke_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNazivRepke.GotFocus
        txtNazivRepke.Select(0, Len(txtNazivRepke.Text))
    End Sub
    Private Sub txtNazivRepke_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNazivRepke.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub txtNazivRepke_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNazivRepke.LostFocus
    End Sub

    Private Sub txtNazivRepke_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNazivRepke.TextChanged

    End Sub
#End Region

#Region "DTPVRIJEDIOD"
    Private Sub dtpVrijediOd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpVrijediOd.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub dtpVrijediOd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpVrijediOd.ValueChanged

    End Sub
#End Region

#Region "DTPVRIJEDIDO"
    Private Sub dtpVrijediDo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpVrijediDo.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub dtpVrijediDo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpVrijediDo.ValueChanged

    End Sub
#End Region

#Region "CBOVRSTALIMITA"
    Private Sub cboVrstaLimita_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboVrstaLimita.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub cboVrstaLimita_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVrstaLimita.SelectedIndexChanged

    End Sub
#End Region

#Region "FORM"
    ''' <summary>
    ''' Closing the port on exit means no DataReceived callback runs against a form that is being
    ''' torn down.
    ''' </summary>
    Private Sub frmRepkaKartice_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        CloseMySerialPort()
    End Sub

    Private Sub frmRepkaKartice_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form the same way the cancel button does.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' RFIDCitac values 1 and 2 show the serial controls and preselect port entries 4 and 6. All
    ''' other values hide them, and the code can then only be typed. The form starts in a browse
    ''' state: save is disabled and focus is on the new-entry button.
    ''' </summary>
    Private Sub frmRepkaKartice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If GetSetting("Bratenex", "OM", "RFIDCitac", "0") = "1" Then
            cboRFIDPort.SelectedIndex = 4
            cboRFIDPort.Visible = True
            btnProcitajRFID.Visible = True
        ElseIf GetSetting("Bratenex", "OM", "RFIDCitac", "0") = "2" Then
            cboRFIDPort.SelectedIndex = 6
            cboRFIDPort.Visible = True
            btnProcitajRFID.Visible = True
        Else
            cboRFIDPort.Visible = False
            btnProcitajRFID.Visible = False
        End If
        NapuniRepkaKartice()
        cboVrstaLimita.SelectedIndex = 0
        btnSpremi.Enabled = False
        btnNoviUnos.Enabled = True
        btnNoviUnos.Focus()
    End Sub
    ''' <summary>
    ''' Reloads the grid with four columns sorted by name. ClearSelection leaves no row selected
    ''' until the user clicks, so the grid click handler reads only a row chosen by the user.
    ''' </summary>
    Private Sub NapuniRepkaKartice()
        Try
            Dim dt As DataTable = SelectResult("Select Sifra, Ime, VrijediOd, VrijediDo from RepkaKartice order by Ime", Nothing, True)
            dgvRepkaKartice.DataSource = dt
            dgvRepkaKartice.ClearSelection()
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(5640, "GREŠKA PRI UČITAVANJU KARTICA REPREZENTACIJE") + vbNewLine + ex.Message, ml_string(5641, "REPKA KARTICE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "BTNNOVIUNOS"
    ''' <summary>
    ''' After the main-database check, the panel is cleared for a new card. The new-entry button
    ''' stays disabled until a save re-enables it.
    ''' </summary>
    Private Sub btnNoviUnos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoviUnos.Click
        If OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        Prazni()
        btnNoviUnos.Enabled = False
    End Sub
    ''' <summary>
    ''' Resets the detail fields and unlocks the code field and the RFID button, which a grid click
    ''' locks. The validity dates and the limit type keep their last values. Focus goes to the port
    ''' selector when serial reading is configured, otherwise to the code field.
    ''' </summary>
    Private Sub Prazni()
        txtSifra.Clear()
        txtIme.Clear()
        nudLimit.Value = 0
        txtNazivRepke.Clear()
        lblKreirao.Text = ""
        lblZadnjaPromjena.Text = ""
        txtSifra.Enabled = True
        btnProcitajRFID.Enabled = True
        If cboRFIDPort.Visible Then
            cboRFIDPort.Focus()
        Else
            txtSifra.Focus()
        End If
    End Sub
#End Region

#Region "BTNSPREMI"
    ''' <summary>
    ''' Saves the panel. The code gets the same prefix and suffix trimming as in LostFocus, because
    ''' the text may have been set by a serial read without ever leaving the field. Then an existing
    ''' code is updated and a new one inserted.
    ''' </summary>
    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        If OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        Dim strSQL As String
        Dim dt As DataTable
        strSQL = ""
        ' A single command on the shared connection is used for either branch. Only the matching
        ' branch adds its parameters.
        Dim cmm As New SqlClient.SqlCommand("", myConnection)
        Try
            If GetSetting("Bratenex", "OM", "MSRPrefix", "") <> "" Or GetSetting("Bratenex", "OM", "MSRPrefix2", "") <> "" Or GetSetting("Bratenex", "OM", "MSRPrefix3", "") <> "" Then
                If GetSetting("Bratenex", "OM", "MSRPrefix", "") <> "" And Mid(txtSifra.Text, 1, Len(GetSetting("Bratenex", "OM", "MSRPrefix", ""))) = GetSetting("Bratenex", "OM", "MSRPrefix", "") Then
                    txtSifra.Text = Mid(txtSifra.Text, Len(GetSetting("Bratenex", "OM", "MSRPrefix", "")) + 1)
                ElseIf GetSetting("Bratenex", "OM", "MSRPrefix2", "") <> "" And Mid(txtSifra.Text, 1, Len(GetSetting("Bratenex", "OM", "MSRPrefix2", ""))) = GetSetting("Bratenex", "OM", "MSRPrefix2", "") Then
                    txtSifra.Text = Mid(txtSifra.Text, Len(GetSetting("Bratenex", "OM", "MSRPrefix2", "")) + 1)
                ElseIf Mid(txtSifra.Text, 1, Len(GetSetting("Bratenex", "OM", "MSRPrefix3", ""))) = GetSetting("Bratenex", "OM", "MSRPrefix3", "") Then
                    txtSifra.Text = Mid(txtSifra.Text, Len(GetSetting("Bratenex", "OM", "MSRPrefix3", "")) + 1)
                End If
            End If
            If GetSetting("Bratenex", "OM", "MSRSufix", "") <> "" Or GetSetting("Bratenex", "OM", "MSRSufix2", "") <> "" Or GetSetting("Bratenex", "OM", "MSRSufix3", "") <> "" Then
                If GetSetting("Bratenex", "OM", "MSRSufix", "") <> "" And Microsoft.VisualBasic.Right(txtSifra.Text, Len(GetSetting("Bratenex", "OM", "MSRSufix", ""))) = GetSetting("Bratenex", "OM", "MSRSufix", "") Then
                    txtSifra.Text = Mid(txtSifra.Text, 1, Len(txtSifra.Text) - Len(GetSetting("Bratenex", "OM", "MSRSufix", "")))
                ElseIf GetSetting("Bratenex", "OM", "MSRSufix2", "") <> "" And Microsoft.VisualBasic.Right(txtSifra.Text, Len(GetSetting("Bratenex", "OM", "MSRSufix2", ""))) = GetSetting("Bratenex", "OM", "MSRSufix2", "") Then
                    txtSifra.Text = Mid(txtSifra.Text, 1, Len(txtSifra.Text) - Len(GetSetting("Bratenex", "OM", "MSRSufix2", "")))
                ElseIf Microsoft.VisualBasic.Right(txtSifra.Text, Len(GetSetting("Bratenex", "OM", "MSRSufix3", ""))) = GetSetting("Bratenex", "OM", "MSRSufix3", "") Then
                    txtSifra.Text = Mid(txtSifra.Text, 1, Len(txtSifra.Text) - Len(GetSetting("Bratenex", "OM", "MSRSufix3", "")))
                End If
            End If

            ' The existence check decides the branch. The UPDATE keys on the Sifra value read back
            ' from this row, not on the text box.
            dt = SelectResult("Select Sifra from RepkaKartice where sifra='" & Replace(txtSifra.Text, "'", "''") & "'", Nothing, True)
            If dt.Rows.Count > 0 Then
                strSQL = " UPDATE RepkaKartice SET " & _
                    " Ime=@Ime," & _
                    " VrijediOd=@VrijediOd," & _
                    " VrijediDo=@VrijediDo," & _
                    " VrstaLimita=@VrstaLimita," & _
                    " Limit=@Limit," & _
                    " NazivRepke=@NazivRepke," & _
                    " UserLast=@UserLast," & _
                    " DatumLast=@DatumLast" & _
                    " where Sifra=@Sifra"
                cmm.CommandText = strSQL
                cmm.Parameters.AddWithValue("@Ime", txtIme.Text)
                ' Validity dates are sent as text with minute precision, for example "2024-01-31
                ' 23:59". The audit stamps below also carry seconds.
                cmm.Parameters.AddWithValue("@VrijediOd", Format(dtpVrijediOd.Value, "yyyy-MM-dd HH:mm"))
                cmm.Parameters.AddWithValue("@VrijediDo", Format(dtpVrijediDo.Value, "yyyy-MM-dd HH:mm"))
                cmm.Parameters.AddWithValue("@VrstaLimita", cboVrstaLimita.SelectedIndex + 1)
                cmm.Parameters.AddWithValue("@Limit", nudLimit.Value)
                cmm.Parameters.AddWithValue("@NazivRepke", txtNazivRepke.Text)
                ' Concatenating with "" turns a Nothing user name into an empty string, so the
                ' parameter is never Nothing.
                cmm.Parameters.AddWithValue("@UserLast", gUserName & "")
                cmm.Parameters.AddWithValue("@DatumLast", Format(Date.Now, "yyyy-MM-dd HH:mm:ss"))
                cmm.Parameters.AddWithValue("@Sifra", dt.Rows(0).Item("Sifra"))
                cmm.ExecuteNonQuery()
            Else
                ' Only an insert writes the creator and creation time (UserOrg, DatumOrg). Later
                ' updates leave them as they are and fill UserLast and DatumLast instead.
                strSQL = "INSERT INTO RepkaKartice (Sifra, Ime, VrijediOd, VrijediDo, VrstaLimita, Limit, NazivRepke, UserOrg, DatumOrg ) " & _
                    " Values ( @Sifra, @Ime, @VrijediOd, @VrijediDo, @VrstaLimita, @Limit, @NazivRepke, @UserOrg, @DatumOrg)"
                cmm.CommandText = strSQL
                cmm.Parameters.AddWithValue("@Sifra", txtSifra.Text)
                cmm.Parameters.AddWithValue("@Ime", txtIme.Text)
                cmm.Parameters.AddWithValue("@VrijediOd", Format(dtpVrijediOd.Value, "yyyy-MM-dd HH:mm"))
                cmm.Parameters.AddWithValue("@VrijediDo", Format(dtpVrijediDo.Value, "yyyy-MM-dd HH:mm"))
                cmm.Parameters.AddWithValue("@VrstaLimita", cboVrstaLimita.SelectedIndex + 1)
                cmm.Parameters.AddWithValue("@Limit", nudLimit.Value)
                cmm.Parameters.AddWithValue("@NazivRepke", txtNazivRepke.Text)
                cmm.Parameters.AddWithValue("@UserOrg", gUserName & "")
                cmm.Parameters.AddWithValue("@DatumOrg", Format(Date.Now, "yyyy-MM-dd HH:mm:ss"))
                cmm.ExecuteNonQuery()
            End If
            ' After success the form returns to the browse state and the grid is reloaded so it
            ' shows the saved card. On failure the message is shown and the panel keeps its values
            ' for another try.
            btnSpremi.Enabled = False
            btnNoviUnos.Enabled = True
            Prazni()
            NapuniRepkaKartice()
            btnNoviUnos.Focus()
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(5642, "GREŠKA PRI SPREMANJU KARTICE REPREZENTACIJE") + vbNewLine + ex.Message, ml_string(5641, "REPKA KARTICE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "BTNODUSTANI"
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub
#End Region

#Region "DGVREPKARTICE"
    Private Sub dgvRepkaKartice_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRepkaKartice.CellContentClick
    End Sub

    ''' <summary>
    ''' Loads the clicked row into the panel for editing. Any open serial read is closed first so a
    ''' late card line cannot overwrite the loaded code.
    ''' </summary>
    Private Sub dgvRepkaKartice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvRepkaKartice.Click
        If dgvRepkaKartice.RowCount = 0 Then Exit Sub
        Dim dt As DataTable
        Try
            CloseMySerialPort()

            ' The full row is read again by code because the grid holds only four columns. If no
            ' row is selected, the resulting exception is swallowed and nothing changes.
            dt = SelectResult("Select * from RepkaKartice where Sifra='" & Replace(CStr(dgvRepkaKartice.SelectedRows(0).Cells("Sifra").Value), "'", "''") & "'", Nothing, True)
            txtSifra.Text = dt.Rows(0).Item("Sifra")
            txtIme.Text = dt.Rows(0).Item("Ime")
            dtpVrijediOd.Value = dt.Rows(0).Item("VrijediOd")
            dtpVrijediDo.Value = dt.Rows(0).Item("VrijediDo")
            cboVrstaLimita.SelectedIndex = dt.Rows(0).Item("VrstaLimita") - 1
            nudLimit.Value = dt.Rows(0).Item("Limit")
            txtNazivRepke.Text = dt.Rows(0).Item("NazivRepke")
            lblKreirao.Text = Format(dt.Rows(0).Item("DatumOrg"), "dd.MM.yyyy HH:mm:ss") & " / " & dt.Rows(0).Item("UserOrg")
            If dt.Rows(0).Item("UserLast") = "" Then
                lblZadnjaPromjena.Text = ""
            Else
                lblZadnjaPromjena.Text = Format(dt.Rows(0).Item("DatumLast"), "dd.MM.yyyy HH:mm:ss") & " / " & dt.Rows(0).Item("UserLast")
            End If
            ' Locking the code field and the RFID button keeps the key fixed while an existing
            ' card is edited. ProcitajRFIDKarticu tests this same Enabled flag.
            txtSifra.Enabled = False
            btnProcitajRFID.Enabled = False
            btnSpremi.Enabled = True
            btnNoviUnos.Enabled = False
            txtIme.Focus()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub dgvRepkaKartice_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvRepkaKartice.SelectionChanged
    End Sub
#End Region

#Region "CBORFIDPORT"
    Private Sub cboRFIDPort_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboRFIDPort.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub cboRFIDPort_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRFIDPort.SelectedIndexChanged

    End Sub
#End Region

#Region "RFIDKARTICA"
    Private Sub btnProcitajRFID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcitajRFID.Click
        ProcitajRFIDKarticu()
    End Sub
    ''' <summary>
    ''' When an existing card is loaded (code field disabled), reading is skipped and focus moves to
    ''' the name. Otherwise the code is cleared and the port is reopened at 115200 baud on the
    ''' selected port, so the next card line fills the field.
    ''' </summary>
    Private Sub ProcitajRFIDKarticu()
        If txtSifra.Enabled = False Then
            txtIme.Select(0, Len(txtIme.Text))
            txtIme.Focus()
            Exit Sub
        End If

        txtSifra.Clear()
        txtSifra.Select(0, Len(txtSifra.Text))
        txtSifra.Focus()
        CloseMySerialPort()
        Try
            ' Open failures are reported inside OpenMySerialPort. This catch shows errors thrown
            ' while configuring the port, such as from an unusable port name.
            OpenMySerialPort(cboRFIDPort.Text, 115200)
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, ml_string(4504, "Greška pri otvaranju COM porta za RFID čitač"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    'Open serial port
    Public Sub OpenMySerialPort(ByVal portname As String, ByVal portspeed As Integer)
        ' IsOpen function returns True if the serial port is open.

        If COMPort.IsOpen Then

            ' Before reconfiguring an open port, RTS and DTR are dropped and the port is closed.
            ' Pending messages are pumped and a 200 ms pause is allowed before the port is reused.
            COMPort.RtsEnable = False
            COMPort.DtrEnable = False

            COMPort.Close()
            System.Windows.Forms.Application.DoEvents()
            System.Threading.Thread.Sleep(200)

        End If

        ' Specify the serial port name
        COMPort.PortName = portname

        ' Specify the serial port speed
        COMPort.BaudRate = portspeed
        ' WriteTimeout is the number of milliseconds before a time-out 
        ' occurs when a write operation does not finish.

        COMPort.WriteTimeout = 2000
        ' ReadTimeout is the number of milliseconds before a time-out 
        ' occurs when a read operation does not finish.

        COMPort.ReadTimeout = 2000

        ' Attempt serial port open.

        Try
            ' A failed open is only shown to the user. The IsOpen checks below then skip the
            ' control-line setup, the BREAK and the start command.
            COMPort.Open()
        Catch e As Exception
            MsgBox(e.Message)
        End Try

        ' Enable default buffers. If something went wrong,
        ' do not attempt and send BREAK

        If COMPort.IsOpen Then
            COMPort.RtsEnable = True
            COMPort.DtrEnable = True

            ' Send a serial BREAK. This holds the TX line LOW.. forcing a "break"
            ' A break is commonly used to 'reset' older serial devices.

            COMPort.BreakState = True

            ' The BREAK lasts about one character time (11 bits times 1000 ms divided by the baud
            ' rate) plus 2 ms. At 115200 baud that is about 2.1 ms, passed to Sleep as 2. At 9600
            ' baud it is about 3.1 ms, passed as 3.
            System.Threading.Thread.Sleep(11000 / COMPort.BaudRate + 2)

            COMPort.BreakState = False
        End If
        ' The reader answers this command with ACK_CMD_OC_ON, which ProcessSerialData ignores
        ' without closing the port, so the port stays open for the card line that follows.
        If COMPort.IsOpen Then COMPort.WriteLine("CMD_OC_ON")

    End Sub

    ' Close serial port
    Public Sub CloseMySerialPort()
        Try
            ' Does nothing when the port is already closed, so the form can call it before every
            ' read, on grid clicks and on closing.
            If COMPort.IsOpen Then COMPort.Close()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, ml_string(4505, "Greška pri zatvaranju COM porta za RFID čitač"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ' Incoming serial input event
    ' port is the serial port with the event
    Public Sub SerialInput(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles COMPort.DataReceived
        Try ' exceptions occur intentionally when form closes 
            ' DataReceived is raised on a worker thread. ReadLine waits for a full line, up to the
            ' 2000 ms read timeout, and BeginInvoke passes that line to the UI thread because the
            ' controls must be changed there.
            Me.BeginInvoke(New StringSubPointer(AddressOf Me.ProcessSerialData), COMPort.ReadLine)
        Catch
        End Try

    End Sub
    ''' <summary>
    ''' Delegate whose signature matches ProcessSerialData, so BeginInvoke can pass one line of text
    ''' to it.
    ''' </summary>
    Delegate Sub StringSubPointer(ByVal Buffer As String)
    ''' <summary>
    ''' Handles one line from the reader on the UI thread. A card event yields a 10-character code,
    ''' the acknowledgement is ignored, and any other line is taken as a raw code. Every path except
    ''' the acknowledgement closes the port, so each opening reads one card.
    ''' </summary>
    Public Sub ProcessSerialData(ByVal Buffer As String)
        If Mid(Buffer, 1, 12) = "EVT_OC_READ_" Then
            Console.Beep(1000, 200)
            ' The code starts right after the 12-character event tag. For example,
            ' "EVT_OC_READ_0012345678" gives "0012345678".
            txtSifra.Text = Mid(Buffer, 13, 10)
            txtIme.Select(0, Len(txtIme.Text))
            txtIme.Focus()
        ElseIf Buffer = "ACK_CMD_OC_ON" Then
            Exit Sub
        Else
            ' Everything up to and including the first character with code 2 is cut off. For
            ' example, that character followed by "ABC" gives "ABC". A line without it is used as
            ' it is.
            For I As Integer = 1 To Len(Buffer)
                If Asc(Mid(Buffer, I, 1)) = 2 Then
                    Buffer = Mid(Buffer, I + 1, Len(Buffer) - I)
                    Exit For
                End If
            Next

            txtSifra.Text = Buffer
            txtIme.Select(0, Len(txtIme.Text))
            txtIme.Focus()
        End If

        CloseMySerialPort()
    End Sub
#End Region

    ''' <summary>
    ''' Like the other editing actions, this stops with a message when the current database is not
    ''' the main one.
    ''' </summary>
    Private Sub btnBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisi.Click
        If OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

    End Sub

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The back colour comes from postavi_boje for this form. Localizer.Active is a static
        ' DevExpress setting, so MsgBoxLocalizer applies to DevExpress editors process-wide, not
        ' only to this form.
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

End Class
