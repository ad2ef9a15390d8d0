' Maintains the Operateri table through a grid and a detail form. The grid lists operators, and
' clicking a row loads every field of that record into the detail controls. btnSpremi_Click
' validates those controls and inserts or updates the row with SQL built from them. The form moves
' between a browse state, with detail fields disabled and btnNoviUnos offered, and an edit state
' entered by btnNoviUnos or a grid click; Postavi, DisableKontrole and PostaviNakonSpremanja
' return it to browse. The operator code can be typed, converted on Enter according to the
' RFIDCitac setting, or read from a serial card reader whose DataReceived handler forwards each
' message to ProcessSerialData on the UI thread. A separate action overwrites operators with rows
' from the Oracle KADAR table in one SQL Server transaction.
Imports SmartOffice
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Public Class frmOperateri

    ''' <summary>
    ''' Applies the style module's colour to the form and installs MsgBoxLocalizer as the active
    ''' DevExpress editor localizer. Localizer.Active is a shared setting, so the localizer applies
    ''' to every DevExpress editor in the process, not only to this form.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub
    Private Sub frmOperateri_Activated(sender As Object, e As EventArgs) Handles Me.Activated
    End Sub
    ''' <summary>
    ''' Closes the reader port so no further DataReceived event reaches a closing form. It then
    ''' calls NapuniOper with an empty string on the default instance of frmMTBrivovikPPOper. This
    ''' happens on every way of closing, including Escape and btnOdustani.
    ''' </summary>
    Private Sub frmOperateri_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        CloseMySerialPort()
        frmMTBrivovikPPOper.NapuniOper("")
    End Sub
    ''' <summary>
    ''' Escape works in two steps. While txtSifra is enabled (edit state), it discards the edit: it
    ''' disables and clears the detail fields and returns focus to btnNoviUnos. Only in browse state
    ''' does it close the form.
    ''' </summary>
    Private Sub frmOperateri_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If txtSifra.Enabled Then
                DisableKontrole()
                Postavi()
                btnNoviUnos.Focus()
            Else
                Me.Close()
            End If
        End If
    End Sub
    Private Sub frmOperateri_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The MT list is filled first because cboKasa is built from cboMT's selected value. The
        ' handler is then called directly so that cboKasa holds the registers of the selected MT
        ' once ValueMember is set.
        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        cboMT_SelectedValueChanged(cboMT, EventArgs.Empty)
        NapuniOper()
        ' The import button is shown only when the Lorraren value in the OM settings section is
        ' "1".
        If GetSetting("Bratenex", "OM", "Lorraren", "0") = "1" Then
            btnPovuciIzStepa.Visible = True
        Else
            btnPovuciIzStepa.Visible = False
        End If
        ' The RFIDCitac setting picks the reader mode. Values 1, 2 and 5 show the reader controls
        ' and preselect entries 4, 6 and 0 of cboRFIDPort. Every other value hides them, including
        ' 3, 4, 6 and 7, which in this form only change how txtSifra is converted on Enter.
        If GetSetting("Bratenex", "OM", "RFIDCitac", "0") = "1" Then
            cboRFIDPort.SelectedIndex = 4
            cboRFIDPort.Visible = True
            btnProcitajRFID.Visible = True
            lblPort.Visible = True
        ElseIf GetSetting("Bratenex", "OM", "RFIDCitac", "0") = "2" Then
            cboRFIDPort.SelectedIndex = 6
            cboRFIDPort.Visible = True
            btnProcitajRFID.Visible = True
            lblPort.Visible = True
        ElseIf GetSetting("Bratenex", "OM", "RFIDCitac", "0") = "5" Then
            cboRFIDPort.SelectedIndex = 0
            cboRFIDPort.Visible = True
            btnProcitajRFID.Visible = True
            lblPort.Visible = True
        Else
            cboRFIDPort.Visible = False
            btnProcitajRFID.Visible = False
            lblPort.Visible = False
        End If
        ' The MT and cash-register transfer group box is shown only when gAdmin is set.
        If gAdmin Then
            gbPrebacivanje.Visible = True
        Else
            gbPrebacivanje.Visible = False
        End If
        ' The OIB box accepts 50 characters when mDrzava is 2 and 11 otherwise; the 11 matches the
        ' exact-length check done on save.
        If mDrzava = 2 Then
            txtOIBOper.MaxLength = 50
        Else
            txtOIBOper.MaxLength = 11
        End If
    End Sub
    ''' <summary>
    ''' Returns the detail area to a blank browse state with only btnNoviUnos and btnOdustani
    ''' enabled. It clears values but does not disable the fields, which is why the Escape handler
    ''' calls DisableKontrole before it.
    ''' </summary>
    Public Sub Postavi()
        nudID.Value = 0
        txtSifra.Text = ""
        txtIme.Text = ""
        txtUserName.Text = ""
        txtPwd.Text = ""
        nudKratkaSifra.Value = 0
        txtImeOper.Clear()
        txtPrezimeOper.Clear()
        txtOIBOper.Clear()
        nudSatiRada.Value = 0
        nudSatiOdmora.Value = 0
        nudVIPStol.Value = 0
        txtEmail.Clear()
        btnBrisi.Enabled = False
        btnSpremi.Enabled = False
        btnNoviUnos.Enabled = True
        btnOdustani.Enabled = True
        txtBrojDozvole.Text = ""
        txtBrojDozvole.Clear()
        btnNoviUnos.Focus()
    End Sub
    ''' <summary>
    ''' Reloads the grid. The ImeOperatera column shown here is computed as ImeOper, a space and
    ''' PrezimeOper, replacing the table's own ImeOperatera column (the name edited in txtIme), so
    ''' the grid shows the full name. Under SQL Server's default null concatenation, a NULL in
    ''' either part gives an empty cell. txtPretragaPoImenu_TextChanged repeats this query and must
    ''' stay in step with it.
    ''' </summary>
    Public Sub NapuniOper()
        Dim strSQL As String = ""
        strSQL = " SELECT ID, Sifra, ImeOper + ' ' + PrezimeOper as ImeOperatera, UserName, Pwd, AD, KratkaSifra FROM Operateri order by ImeOper "
        dgvOperateri.DataSource = SelectResult(strSQL, Nothing, True)
    End Sub
    ''' <summary>
    ''' Selects the whole value on focus so that typing replaces it. Every field's GotFocus handler
    ''' below follows the same pattern.
    ''' </summary>
    Private Sub nudID_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudID.GotFocus
        nudID.Select(0, Len(nudID.Text))
    End Sub
    Private Sub nudID_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudID.KeyDown
        ' Enter acts as Tab and moves focus to the next control in tab order. Each field's KeyDown
        ' handler in this form repeats this.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub nudID_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudID.LostFocus
    End Sub
    Private Sub nudID_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudID.ValueChanged
    End Sub
    Private Sub txtSifra_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSifra.GotFocus
        txtSifra.Select(0, Len(txtSifra.Text))
    End Sub
    ''' <summary>
    ''' On Enter, a non-empty code is rewritten according to the RFIDCitac setting, and then focus
    ''' moves on. An empty code is left alone, but Tab is still sent. Values 6 and 7 hand the text
    ''' to RFIDConvert.
    ''' </summary>
    Private Sub txtSifra_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSifra.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Len(txtSifra.Text) > 0 Then
                If GetSetting("Bratenex", "OM", "RFIDCitac", "0") = "6" Or GetSetting("Bratenex", "OM", "RFIDCitac", "0") = "7" Then
                    txtSifra.Text = RFIDConvert(txtSifra.Text)
                ElseIf GetSetting("Bratenex", "OM", "RFIDCitac", "0") = "3" Then
                    ' Setting 3 reads the typed code as hexadecimal and stores its decimal value;
                    ' for example, "1A" becomes 26. Text that is not valid hex makes CLng throw,
                    ' and the empty catch leaves the code as typed.
                    Dim myString As String
                    Dim myLong As Long
                    myString = txtSifra.Text
                    Try
                        myLong = CLng("&H" & myString.ToString)
                        txtSifra.Text = myLong
                    Catch ex As Exception
                    End Try
                ElseIf GetSetting("Bratenex", "OM", "RFIDCitac", "0") = "4" Then
                    ' Setting 4 converts the other way. Hex turns the numeric code into
                    ' hexadecimal, and an odd-length result gets a leading zero: "15" gives "F",
                    ' stored as "0F", while "255" gives "FF" unchanged. Text Hex cannot convert
                    ' throws and leaves the code as typed.
                    Dim myHEX As String
                    Dim myString As String
                    myString = txtSifra.Text
                    Try
                        myHEX = Hex(myString)
                        ' Len / 2 is a floating division and Len \ 2 an integer one, so the two
                        ' differ exactly when the length is odd; for length 3 they are 1.5 and 1.
                        If Not Len(myHEX) / 2 = Len(myHEX) \ 2 Then 'pogniz ide 0 ispred
                            txtSifra.Text = "0" & myHEX
                        Else
                            txtSifra.Text = myHEX
                        End If
                    Catch ex As Exception
                    End Try
                End If
            End If
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub txtSifra_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSifra.LostFocus
    End Sub
    Private Sub txtSifra_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSifra.TextChanged

    End Sub
    ''' <summary>
    ''' Shared by txtIme and txtBrojDozvole; the sender decides which box gets its text selected.
    ''' </summary>
    Private Sub txtIme_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIme.GotFocus, txtBrojDozvole.GotFocus
        If sender Is txtBrojDozvole Then
            txtBrojDozvole.Select(0, Len(txtBrojDozvole.Text))
        Else
            txtIme.Select(0, Len(txtIme.Text))
        End If
    End Sub
    Private Sub txtIme_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIme.KeyDown, txtBrojDozvole.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub txtIme_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIme.LostFocus, txtBrojDozvole.LostFocus
    End Sub
    Private Sub txtIme_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIme.TextChanged, txtBrojDozvole.TextChanged

    End Sub
    Private Sub txtUserName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUserName.GotFocus
        txtUserName.Select(0, Len(txtUserName.Text))
    End Sub
    Private Sub txtUserName_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUserName.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub txtUserName_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUserName.LostFocus
    End Sub
    Private Sub txtUserName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUserName.TextChanged

    End Sub
    Private Sub txtPwd_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPwd.GotFocus
        txtPwd.Select(0, Len(txtPwd.Text))
    End Sub
    Private Sub txtPwd_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPwd.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub txtPwd_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPwd.LostFocus
    End Sub
    Private Sub txtPwd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPwd.TextChanged

    End Sub
    Private Sub nudKratkaSifra_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKratkaSifra.GotFocus
        nudKratkaSifra.Select(0, Len(nudKratkaSifra.Text))
    End Sub
    Private Sub nudKratkaSifra_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudKratkaSifra.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub nudKratkaSifra_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKratkaSifra.LostFocus
    End Sub
    Private Sub nudKratkaSifra_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKratkaSifra.ValueChanged
    End Sub
    ''' <summary>
    ''' Opens the detail fields for editing but keeps nudID disabled. The record ID therefore
    ''' changes only through code: a grid click, the insert result or a reset to 0.
    ''' </summary>
    Private Sub EnableKontrole()
        nudID.Enabled = False
        txtSifra.Enabled = True
        txtIme.Enabled = True
        txtUserName.Enabled = True
        txtPwd.Enabled = True
        nudKratkaSifra.Enabled = True
        txtImeOper.Enabled = True
        txtPrezimeOper.Enabled = True
        txtOIBOper.Enabled = True
        nudSatiRada.Enabled = True
        nudSatiOdmora.Enabled = True
        nudVIPStol.Enabled = True
        txtEmail.Enabled = True
        txtBrojDozvole.Enabled = True
    End Sub
    ''' <summary>
    ''' Disables every detail field. Unchecking the transfer box also hides its pickers through
    ''' chkPrebacivanjeMTKasa_CheckedChanged, and the explicit hiding here keeps them hidden even
    ''' when the box was already unchecked.
    ''' </summary>
    Public Sub DisableKontrole()
        nudID.Enabled = False
        txtSifra.Enabled = False
        txtIme.Enabled = False
        txtUserName.Enabled = False
        txtPwd.Enabled = False
        nudKratkaSifra.Enabled = False
        chkPrebacivanjeMTKasa.Checked = False
        lblMT.Visible = False
        cboMT.Visible = False
        lblKasa1.Visible = False
        cboKasa.Visible = False
        txtImeOper.Enabled = False
        txtPrezimeOper.Enabled = False
        txtOIBOper.Enabled = False
        nudSatiRada.Enabled = False
        nudSatiOdmora.Enabled = False
        nudVIPStol.Enabled = False
        txtEmail.Enabled = False
        txtBrojDozvole.Enabled = False
    End Sub
    ''' <summary>
    ''' Starts a new record; nudID 0 is what later makes btnSpremi_Click insert rather than update.
    ''' chk_oib_ctrl is checked by default, so OIB checks apply unless the user clears the box. The
    ''' AD indicators are hidden because a new operator has no stored AD value yet.
    ''' </summary>
    Private Sub btnNoviUnos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoviUnos.Click
        nudID.Value = 0
        txtSifra.Text = ""
        txtIme.Text = ""
        txtUserName.Text = ""
        txtPwd.Text = ""
        nudKratkaSifra.Value = 0
        EnableKontrole()
        btnBrisi.Enabled = False
        btnSpremi.Enabled = True
        btnNoviUnos.Enabled = False
        btnOdustani.Enabled = True
        chkPrebacivanjeMTKasa.Checked = False
        lblMT.Visible = False
        cboMT.Visible = False
        lblKasa1.Visible = False
        cboKasa.Visible = False
        txtImeOper.Clear()
        txtPrezimeOper.Clear()
        txtOIBOper.Clear()
        nudSatiRada.Enabled = True
        nudSatiOdmora.Enabled = True
        nudVIPStol.Enabled = True
        chk_oib_ctrl.Checked = True
        txtBrojDozvole.Clear()
        txtBrojDozvole.Enabled = True
        lblAD.Visible = False
        picDa.Visible = False
        picNe.Visible = False
        ' When a reader is configured, focus goes to the port picker so the port can be chosen
        ' before a card is read.
        If cboRFIDPort.Visible Then
            cboRFIDPort.Focus()
        Else
            txtSifra.Select(0, Len(txtSifra.Text))
            txtSifra.Focus()
        End If
        ' This message appears after the fields are already opened. The refusal to write is in
        ' btnSpremi_Click, which repeats this check.
        If Not OvaBaza.IsGlavna Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        Else
        End If
    End Sub
    ''' <summary>
    ''' Validation and write, in this order: guard the visibility flag, require the main database
    ''' and the matching DozvolaOK code, strip reader prefixes and suffixes from the code, check
    ''' required fields and OIB format, reject values other operators already hold, ask for
    ''' confirmation, then INSERT when nudID is 0 or UPDATE otherwise. Each failed check shows a
    ''' message, focuses the field concerned and leaves the form in edit state.
    ''' </summary>
    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        Dim cmdSQL As SqlCommand
        Dim tblDT As DataTable = Nothing, stSQL As String
        ' For an existing record whose stored sifra_vidljiva_samo_operateru is 1, the checkbox is
        ' forced on unless gUserID is that same operator. Only that operator can clear the flag by
        ' saving.
        If nudID.Value <> 0 Then
            Dim TestDT As DataTable = SelectResult("select sifra_vidljiva_samo_operateru from operateri where id=" & nudID.Value, Nothing, True)
            If TestDT.Rows(0)("sifra_vidljiva_samo_operateru") = 1 And nudID.Value <> gUserID Then
                chk_sifra_vidljiva_samo_operateru.Checked = True
            End If
        End If
        If Not OvaBaza.IsGlavna Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        Else
            ' DozvolaOK must return True for code 11 when inserting and code 12 when updating;
            ' otherwise the save ends here.
            If nudID.Value = 0 Then
                If Not DozvolaOK(11, gUserID, True) Then Exit Sub
            Else
                If Not DozvolaOK(12, gUserID, True) Then Exit Sub
            End If
            'MODIFIKACIJA B-IH
            If GetSetting("Bratenex", "OM", "Drzava", "0") = "0" And chk_oib_ctrl.Checked Then
                ' The cls_oib_validator check runs only when the Drzava setting is "0" and
                ' chk_oib_ctrl is checked. The length and digit checks further down apply whenever
                ' chk_oib_ctrl is checked, whatever the Drzava setting.
                If Not cls_oib_validator.OIB_Validacija(txtOIBOper.Text) Then
                    Poruka("OIB NIJE ISPRAVAN !!!")
                    Exit Sub
                End If
            End If
            ' A card swipe can wrap the code in a configured prefix and suffix. Only the first of
            ' MSRPrefix, MSRPrefix2 and MSRPrefix3 that matches the start of the code is removed;
            ' for example, prefix "%" turns "%12345" into "12345".
            If (GetSetting("Bratenex", "OM", "MSRPrefix", "") <> "" Or GetSetting("Bratenex", "OM", "MSRPrefix2", "") <> "" Or GetSetting("Bratenex", "OM", "MSRPrefix3", "") <> "") Then
                'mozda postoji i MSR prefix i / ili sufix i trebalo bi ga maknut:
                If Mid(txtSifra.Text, 1, Len(GetSetting("Bratenex", "OM", "MSRPrefix", ""))) = GetSetting("Bratenex", "OM", "MSRPrefix", "") Then
                    txtSifra.Text = Mid(txtSifra.Text, Len(GetSetting("Bratenex", "OM", "MSRPrefix", "")) + 1)
                ElseIf Mid(txtSifra.Text, 1, Len(GetSetting("Bratenex", "OM", "MSRPrefix2", ""))) = GetSetting("Bratenex", "OM", "MSRPrefix2", "") Then
                    txtSifra.Text = Mid(txtSifra.Text, Len(GetSetting("Bratenex", "OM", "MSRPrefix2", "")) + 1)
                ElseIf Mid(txtSifra.Text, 1, Len(GetSetting("Bratenex", "OM", "MSRPrefix3", ""))) = GetSetting("Bratenex", "OM", "MSRPrefix3", "") Then
                    txtSifra.Text = Mid(txtSifra.Text, Len(GetSetting("Bratenex", "OM", "MSRPrefix3", "")) + 1)
                End If
            End If
            ' Suffixes are removed the same way from the right end: with MSRSufix "?", the code
            ' "12345?" keeps its first five characters, "12345". Prefix removal runs first, so one
            ' swipe can lose both.
            If (GetSetting("Bratenex", "OM", "MSRSufix", "") <> "" Or GetSetting("Bratenex", "OM", "MSRSufix2", "") <> "" Or GetSetting("Bratenex", "OM", "MSRSufix3", "") <> "") Then
                If Microsoft.VisualBasic.Right(txtSifra.Text, Len(GetSetting("Bratenex", "OM", "MSRSufix", ""))) = GetSetting("Bratenex", "OM", "MSRSufix", "") Then
                    txtSifra.Text = Mid(txtSifra.Text, 1, Len(txtSifra.Text) - Len(GetSetting("Bratenex", "OM", "MSRSufix", "")))
                ElseIf Microsoft.VisualBasic.Right(txtSifra.Text, Len(GetSetting("Bratenex", "OM", "MSRSufix2", ""))) = GetSetting("Bratenex", "OM", "MSRSufix2", "") Then
                    txtSifra.Text = Mid(txtSifra.Text, 1, Len(txtSifra.Text) - Len(GetSetting("Bratenex", "OM", "MSRSufix2", "")))
                ElseIf Microsoft.VisualBasic.Right(txtSifra.Text, Len(GetSetting("Bratenex", "OM", "MSRSufix3", ""))) = GetSetting("Bratenex", "OM", "MSRSufix3", "") Then
                    txtSifra.Text = Mid(txtSifra.Text, 1, Len(txtSifra.Text) - Len(GetSetting("Bratenex", "OM", "MSRSufix3", "")))
                End If
            End If
            'MODIFIKACIJA B-IH
            tblDT = Nothing
            ' Required fields are checked in this order: OIB (only with chk_oib_ctrl and Drzava
            ' "0"), the register name in txtIme, then the first name in txtImeOper. DoEvents
            ' processes pending window messages before the thread sleeps for one second and focus
            ' returns to the field.
            If Len(txtOIBOper.Text) = 0 And chk_oib_ctrl.Checked And GetSetting("Bratenex", "OM", "Drzava", "0") = "0" Then
                Poruka(MLString.ml_string(4724, "UPIŠITE OIB DJELATNIKA"))
                Application.DoEvents()
                Threading.Thread.Sleep(1000)
                txtOIBOper.Clear()
                txtOIBOper.Focus()
                Exit Sub
            ElseIf Len(txtIme.Text) = 0 Then
                Poruka(MLString.ml_string(4725, "UPIŠITE IME DJELATNIKA NA KASI"))
                Application.DoEvents()
                Threading.Thread.Sleep(1000)
                txtIme.Clear()
                txtIme.Focus()
                Exit Sub
            ElseIf Len(txtImeOper.Text) = 0 Then
                Poruka(MLString.ml_string(4726, "UPIŠITE IME DJELATNIKA"))
                Application.DoEvents()
                Threading.Thread.Sleep(1000)
                txtImeOper.Clear()
                txtImeOper.Focus()
                Exit Sub
            Else
                ' With chk_oib_ctrl checked, an mDrzava other than 2 requires exactly 11
                ' characters and mDrzava 2 exactly 8. Both cases must also pass IsNumeric.
                If chk_oib_ctrl.Checked Then
                    If mDrzava <> 2 Then ' Ako nije B-i-H
                        If (Len(txtOIBOper.Text) <> 11) Then
                            Poruka(MLString.ml_string(4727, "OIB DJELATNIKA MORA SADRŽAVATI 11 ZNAMENAKA"))
                            Application.DoEvents()
                            Threading.Thread.Sleep(1000)
                            txtOIBOper.Clear()
                            txtOIBOper.Focus()
                            Exit Sub
                        ElseIf Not IsNumeric(txtOIBOper.Text) Then
                            Poruka(MLString.ml_string(4728, "OIB JE ISKLJUČIVO BROJ"))
                            Application.DoEvents()
                            Threading.Thread.Sleep(1000)
                            txtOIBOper.Clear()
                            txtOIBOper.Focus()
                            Exit Sub
                        End If
                    Else
                        If Not (Len(txtOIBOper.Text) = 8) Then ' Ako je B-i-H 
                            Poruka(MLString.ml_string(4729, "OIB DJELATNIKA MORA SADRŽAVATI 8 ZNAMENAKA"))
                            Application.DoEvents()
                            Threading.Thread.Sleep(1000)
                            txtOIBOper.Clear()
                            txtOIBOper.Focus()
                            Exit Sub
                        ElseIf Not IsNumeric(txtOIBOper.Text) Then
                            Poruka(MLString.ml_string(4728, "OIB JE ISKLJUČIVO BROJ"))
                            Application.DoEvents()
                            Threading.Thread.Sleep(1000)
                            txtOIBOper.Clear()
                            txtOIBOper.Focus()
                            Exit Sub
                        End If
                    End If
                End If
                ' Each duplicate query excludes the record's own ID, so re-saving an unchanged
                ' operator passes its own values. The first and last names of every clashing
                ' operator are collected into the message so the user can see who already holds
                ' the value.
                If Not Len(txtOIBOper.Text) = 0 Then
                    tblDT = SelectResult(" Select OIB, ImeOper, PrezimeOper from Operateri where ID <> " & nudID.Value & " and OIB = '" & Replace(txtOIBOper.Text, ("'"), ("''")) & "'", Nothing, True)
                    If tblDT.Rows.Count > 0 Then
                        Dim JmbgOperi As String = ""
                        For myRow As Integer = 0 To tblDT.Rows.Count - 1
                            JmbgOperi &= tblDT.Rows(myRow).Item("ImeOper") & " "
                            JmbgOperi &= tblDT.Rows(myRow).Item("PrezimeOper") & vbCrLf
                        Next
                        XtraMessageBox.Show(MLString.ml_string(4730, "OIB VEĆ POSTOJI !") & _
                            vbCrLf & vbCrLf & MLString.ml_string(4731, "Djelatnici s istim OIB-om:") & vbCrLf & vbCrLf & JmbgOperi, MLString.ml_string(4732, "DJELATNICI"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                        txtOIBOper.Focus()
                        Exit Sub
                    End If
                End If
                ' The same uniqueness rule applies to the operator code, which is also where card
                ' readings land.
                If Not Len(txtSifra.Text) = 0 Then
                    tblDT = SelectResult(" Select Sifra, ImeOper, PrezimeOper from Operateri where ID <> " & nudID.Value & " and Sifra = '" & Replace(txtSifra.Text, ("'"), ("''")) & "'", Nothing, True)
                    If tblDT.Rows.Count > 0 Then
                        Dim JmbgOperi As String = ""
                        For myRow As Integer = 0 To tblDT.Rows.Count - 1
                            JmbgOperi &= tblDT.Rows(myRow).Item("ImeOper") & " "
                            JmbgOperi &= tblDT.Rows(myRow).Item("PrezimeOper") & vbCrLf
                        Next
                        XtraMessageBox.Show(MLString.ml_string(4733, "ŠIFRA VEĆ POSTOJI !") & _
                            vbCrLf & vbCrLf & MLString.ml_string(4734, "Djelatnici s istom šifrom:") & vbCrLf & vbCrLf & JmbgOperi, MLString.ml_string(4732, "DJELATNICI"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                        txtSifra.Focus()
                        Exit Sub
                    End If
                End If
                ' The same uniqueness rule applies to UserName.
                If Not Len(txtUserName.Text) = 0 Then
                    tblDT = SelectResult(" Select UserName, ImeOper, PrezimeOper from Operateri where ID <> " & nudID.Value & " and UserName = '" & Replace(txtUserName.Text, ("'"), ("''")) & "'", Nothing, True)
                    If tblDT.Rows.Count > 0 Then
                        Dim JmbgOperi As String = ""
                        For myRow As Integer = 0 To tblDT.Rows.Count - 1
                            JmbgOperi &= tblDT.Rows(myRow).Item("ImeOper") & " "
                            JmbgOperi &= tblDT.Rows(myRow).Item("PrezimeOper") & vbCrLf
                        Next
                        XtraMessageBox.Show(MLString.ml_string(4735, "KORISNIČKO IME VEĆ POSTOJI !") & _
                            vbCrLf & vbCrLf & MLString.ml_string(4736, "Djelatnici s istim korisničkim imenom:") & vbCrLf & vbCrLf & JmbgOperi, MLString.ml_string(4732, "DJELATNICI"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                        txtUserName.Focus()
                        Exit Sub
                    End If
                End If
                ' A password another operator already uses also blocks the save, so Pwd values
                ' stay distinct across operators. This message names no operators.
                If Not Len(txtPwd.Text) = 0 Then
                    tblDT = SelectResult(" Select Pwd, ImeOper, PrezimeOper from Operateri where ID <> " & nudID.Value & " and Pwd = '" & Replace(txtPwd.Text, ("'"), ("''")) & "'", Nothing, True)
                    If tblDT.Rows.Count > 0 Then
                        Dim JmbgOperi As String = ""
                        For myRow As Integer = 0 To tblDT.Rows.Count - 1
                            JmbgOperi &= tblDT.Rows(myRow).Item("ImeOper") & " "
                            JmbgOperi &= tblDT.Rows(myRow).Item("PrezimeOper") & vbCrLf
                        Next
                        XtraMessageBox.Show(MLString.ml_string(4737, "ZAPORKA VEĆ POSTOJI !"), MLString.ml_string(4732, "DJELATNICI"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                        txtPwd.Focus()
                        Exit Sub
                    End If
                End If
                ' KratkaSifra <> 0 in the query means that 0, the value new records start with,
                ' never counts as a duplicate; any other short code must be unique.
                If Not Len(nudKratkaSifra.Value) = 0 Then
                    tblDT = SelectResult(" Select KratkaSifra, ImeOper, PrezimeOper from Operateri where ID <> " & nudID.Value & " and KratkaSifra = " & nudKratkaSifra.Value & " and KratkaSifra <> 0", Nothing, True)
                    If tblDT.Rows.Count > 0 Then
                        Dim JmbgOperi As String = ""
                        For myRow As Integer = 0 To tblDT.Rows.Count - 1
                            JmbgOperi &= tblDT.Rows(myRow).Item("ImeOper") & " "
                            JmbgOperi &= tblDT.Rows(myRow).Item("PrezimeOper") & vbCrLf
                        Next
                        XtraMessageBox.Show(MLString.ml_string(4739, "KRATKA ZAPORKA ZA TOUCH KASU VEĆ POSTOJI !") & _
                            vbCrLf & vbCrLf & MLString.ml_string(4740, "Djelatnici s istom kratkom šifrom:") & vbCrLf & vbCrLf & JmbgOperi, MLString.ml_string(4732, "DJELATNICI"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                        nudKratkaSifra.Focus()
                        Exit Sub
                    End If
                End If
                ' Answering No leaves the form in edit state with nothing written.
                If XtraMessageBox.Show(MLString.ml_string(4741, "Jeste li sigurni da želite snimiti podatke za operatere ?"), MLString.ml_string(552, "Operateri"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
                stSQL = ""
                ' One command on the shared myConnection serves every statement below; its text is
                ' replaced before each execution.
                cmdSQL = New SqlCommand(stSQL, myConnection)
                If nudID.Value = 0 Then
                    Try
                        ' The INSERT batch ends with a SELECT on SCOPE_IDENTITY, so ExecuteScalar
                        ' returns the new ID. AD is always written as 0. PrebaciMTKasa is 1 and MT
                        ' and BrBrivovik take the picker values only when the transfer box is
                        ' checked; otherwise all three are 0. UserOrg and DatumOrg record
                        ' My.User.Name and local time as yyyy-MM-dd HH:mm:ss.
                        stSQL = " INSERT INTO Operateri (Sifra,ImeOperatera,UserName,Pwd,AD,UserOrg,DatumOrg,KratkaSifra,PrebaciMTKasa,MT,BrBrivovik,ImeOper,PrezimeOper,OIB,SatiRada,SatiOdmora,VIPStol,EmailAdresa,BrojDozvole,oib_ctrl,sifra_vidljiva_samo_operateru) " & _
                            " VALUES ( '" & Replace(txtSifra.Text, ("'"), ("''")) & "','" & Replace(txtIme.Text, ("'"), ("''")) & "','" & Replace(txtUserName.Text, ("'"), ("''")) & "','" & _
                            Replace(txtPwd.Text, ("'"), ("''")) & "',0,'" & My.User.Name & "','" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & nudKratkaSifra.Value & "," & _
                            IIf(chkPrebacivanjeMTKasa.Checked, 1, 0) & "," & IIf(chkPrebacivanjeMTKasa.Checked, cboMT.SelectedValue, 0) & "," & IIf(chkPrebacivanjeMTKasa.Checked, cboKasa.SelectedValue, 0) & ",'" & _
                            Replace(txtImeOper.Text, ("'"), ("''")) & "','" & Replace(txtPrezimeOper.Text, ("'"), ("''")) & "','" & Replace(txtOIBOper.Text, ("'"), ("''")) & "'," & _
                            nudSatiRada.Value & "," & nudSatiOdmora.Value & "," & nudVIPStol.Value & ",'" & Replace(txtEmail.Text, ("'"), ("''")) & "','" & Replace(txtBrojDozvole.Text, ("'"), ("''")) & "'," & _
                            IIf(chk_oib_ctrl.Checked, 1, 0) & "," & IIf(chk_sifra_vidljiva_samo_operateru.Checked, 1, 0) & "); SELECT ID FROM Operateri WHERE (ID = SCOPE_IDENTITY())"
                        cmdSQL.CommandText = stSQL
                        ' The new ID stays in nudID only long enough to find and select its row in
                        ' the reloaded grid; PostaviNakonSpremanja then sets it back to 0.
                        nudID.Value = cmdSQL.ExecuteScalar
                        NapuniOper()
                        ' Selects the saved row and scrolls the grid so that row is the first one
                        ' visible.
                        For Red As Integer = 0 To dgvOperateri.Rows.Count - 1
                            If dgvOperateri.Rows(Red).Cells("ID").Value = nudID.Value Then
                                dgvOperateri.Rows(Red).Selected = True
                                dgvOperateri.FirstDisplayedScrollingRowIndex = dgvOperateri.SelectedRows(0).Index
                                Exit For
                            End If
                        Next
                        PostaviNakonSpremanja()
                        Poruka(MLString.ml_string(4742, "PODACI OPERATERA SNIMLJENI !"))
                    Catch ex As Exception
                        XtraMessageBox.Show(MLString.ml_string(4743, "GREŠKA PRI SNIMANJU OPERATERA !"), MLString.ml_string(552, "Operateri"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End Try
                Else
                    ' With the transfer box checked, MTOper is rewritten to one row linking this
                    ' operator to the chosen MT. Existing rows are deleted first so repeated saves
                    ' do not add duplicates. These two statements run before, and outside, the Try
                    ' that guards the UPDATE.
                    If chkPrebacivanjeMTKasa.Checked Then
                        stSQL = " Delete from MTOper where IDOper=" & nudID.Value
                        cmdSQL.CommandText = stSQL
                        cmdSQL.ExecuteNonQuery()
                        stSQL = " Insert into MTOper ( MT, IDOper ) Values ( " & cboMT.SelectedValue & "," & nudID.Value & ")"
                        cmdSQL.CommandText = stSQL
                        cmdSQL.ExecuteNonQuery()
                    End If
                    Try
                        Dim InfoPodaci As DataTable = Nothing
                        ' AD is read from the stored row and written back unchanged, so editing
                        ' here never alters it. UserLast and DatumLast record the editor and the
                        ' time of the change.
                        InfoPodaci = SelectResult("Select AD from Operateri where ID=" & nudID.Value, Nothing, True)
                        stSQL = " UPDATE Operateri " & _
                            " SET Sifra = '" & Replace(txtSifra.Text, ("'"), ("''")) & "'," & _
                            " ImeOperatera = '" & Replace(txtIme.Text, ("'"), ("''")) & "'," & _
                            " UserName = '" & Replace(txtUserName.Text, ("'"), ("''")) & "'," & _
                            " Pwd = '" & Replace(txtPwd.Text, ("'"), ("''")) & "'," & _
                            " AD = " & IIf(InfoPodaci.Rows(0).Item("AD") = True, 1, 0) & "," & _
                            " UserLast = '" & My.User.Name & "'," & _
                            " DatumLast = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & _
                            " KratkaSifra = " & nudKratkaSifra.Value & "," & _
                            " PrebaciMTKasa = " & IIf(chkPrebacivanjeMTKasa.Checked, 1, 0) & "," & _
                            " MT = " & IIf(chkPrebacivanjeMTKasa.Checked, cboMT.SelectedValue, 0) & "," & _
                            " BrBrivovik = " & IIf(chkPrebacivanjeMTKasa.Checked, cboKasa.SelectedValue, 0) & "," & _
                            " ImeOper = '" & Replace(txtImeOper.Text, ("'"), ("''")) & "'," & _
                            " PrezimeOper = '" & Replace(txtPrezimeOper.Text, ("'"), ("''")) & "'," & _
                            " OIB = '" & Replace(txtOIBOper.Text, ("'"), ("''")) & "'," & _
                            " SatiRada = " & nudSatiRada.Value & "," & _
                            " SatiOdmora = " & nudSatiOdmora.Value & "," & _
                            " VIPStol = " & nudVIPStol.Value & "," & _
                            " EmailAdresa='" & Replace(txtEmail.Text, ("'"), ("''")) & "'," & _
                            " BrojDozvole='" & Replace(txtBrojDozvole.Text, ("'"), ("''")) & "'," & _
                            " oib_ctrl=" & IIf(chk_oib_ctrl.Checked, 1, 0) & ", " & _
                            " sifra_vidljiva_samo_operateru = " & IIf(chk_sifra_vidljiva_samo_operateru.Checked, 1, 0) & " where ID = " & nudID.Value
                        cmdSQL.CommandText = stSQL
                        cmdSQL.ExecuteNonQuery()
                        NapuniOper()
                        For Red As Integer = 0 To dgvOperateri.Rows.Count - 1
                            If dgvOperateri.Rows(Red).Cells("ID").Value = nudID.Value Then
                                dgvOperateri.Rows(Red).Selected = True
                                dgvOperateri.FirstDisplayedScrollingRowIndex = dgvOperateri.SelectedRows(0).Index
                                Exit For
                            End If
                        Next
                        ' Clears the detail fields, then hides the AD indicators that the grid
                        ' click had shown.
                        PostaviNakonSpremanja()
                        lblAD.Visible = False
                        picDa.Visible = False
                        picNe.Visible = False
                        Poruka(MLString.ml_string(4742, "PODACI OPERATERA SNIMLJENI !"))
                    Catch ex As Exception
                        XtraMessageBox.Show(MLString.ml_string(4744, "GREŠKA PRI SNIMANJU PROMJENE OPERATERA !"), MLString.ml_string(552, "Operateri"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End Try
                End If
                ' Runs after both a successful save and a caught save error. On error, the entered
                ' values stay in the now-disabled fields.
                DisableKontrole()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets the browse state after a successful save: all values are cleared, nudID is back to 0,
    ''' and the transfer box is unchecked, which hides its pickers through
    ''' chkPrebacivanjeMTKasa_CheckedChanged. It does not disable fields; btnSpremi_Click calls
    ''' DisableKontrole afterwards.
    ''' </summary>
    Private Sub PostaviNakonSpremanja()
        btnSpremi.Enabled = False
        btnNoviUnos.Enabled = True
        btnBrisi.Enabled = False
        btnOdustani.Enabled = True
        nudID.Value = 0
        txtSifra.Text = ""
        txtIme.Text = ""
        txtUserName.Text = ""
        txtPwd.Text = ""
        txtImeOper.Clear()
        txtPrezimeOper.Clear()
        txtOIBOper.Clear()
        txtEmail.Clear()
        txtBrojDozvole.Clear()
        nudKratkaSifra.Value = 0
        chkPrebacivanjeMTKasa.Checked = False
        btnNoviUnos.Select()
    End Sub
    ''' <summary>
    ''' Loads the selected operator for editing. The reader port is closed first so that a pending
    ''' card message cannot overwrite the loaded code. The grid row supplies only the ID; the full
    ''' record is re-read with SELECT *, so columns the grid does not show are filled too.
    ''' </summary>
    Private Sub dgvOperateri_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvOperateri.Click
        Dim tblDT As DataTable
        If dgvOperateri.RowCount > 0 Then
            CloseMySerialPort()
            EnableKontrole()
            nudID.Value = dgvOperateri.SelectedRows(0).Cells("ID").Value
            tblDT = SelectResult("Select * from Operateri where ID = " & nudID.Value, Nothing, True)
            If tblDT.Rows.Count > 0 Then
                ' MT and register are restored only when PrebaciMTKasa is set. cboMT is assigned
                ' before cboKasa because a new MT reloads cboKasa's list, so the register is then
                ' chosen from the right list.
                If tblDT.Rows(0).Item("PrebaciMTKasa") = True Then
                    chkPrebacivanjeMTKasa.Checked = True
                Else
                    chkPrebacivanjeMTKasa.Checked = False
                End If
                If chkPrebacivanjeMTKasa.Checked Then cboMT.SelectedValue = tblDT.Rows(0).Item("MT")
                If chkPrebacivanjeMTKasa.Checked Then cboKasa.SelectedValue = tblDT.Rows(0).Item("BrBrivovik")
                nudID.Value = tblDT.Rows(0).Item("ID")
                txtSifra.Text = tblDT.Rows(0).Item("Sifra")
                txtIme.Text = tblDT.Rows(0).Item("ImeOperatera")
                txtUserName.Text = tblDT.Rows(0).Item("UserName")
                txtPwd.Text = tblDT.Rows(0).Item("Pwd")
                nudKratkaSifra.Value = tblDT.Rows(0).Item("KratkaSifra")
                txtImeOper.Text = tblDT.Rows(0).Item("ImeOper")
                txtPrezimeOper.Text = tblDT.Rows(0).Item("PrezimeOper")
                txtOIBOper.Text = tblDT.Rows(0).Item("OIB")
                nudSatiRada.Value = tblDT.Rows(0).Item("SatiRada")
                nudSatiOdmora.Value = tblDT.Rows(0).Item("SatiOdmora")
                nudVIPStol.Value = tblDT.Rows(0).Item("VIPStol")
                txtEmail.Text = tblDT.Rows(0).Item("EmailAdresa")
                txtBrojDozvole.Text = tblDT.Rows(0).Item("BrojDozvole")
                chk_oib_ctrl.Checked = tblDT.Rows(0).Item("oib_ctrl")
                chk_sifra_vidljiva_samo_operateru.Checked = tblDT.Rows(0).Item("sifra_vidljiva_samo_operateru")
                ' picDa or picNe shows the stored AD value, and lblAD is shown in both cases.
                If tblDT.Rows(0).Item("AD") = True Then
                    picDa.Visible = True
                    picNe.Visible = False
                    lblAD.Visible = True
                Else
                    picDa.Visible = False
                    picNe.Visible = True
                    lblAD.Visible = True
                End If
            End If
            ' With the visibility flag on, the password and short code are hidden from everyone
            ' except the operator whose ID equals gUserID. Their values are still loaded into the
            ' hidden controls and saved back unchanged.
            If chk_sifra_vidljiva_samo_operateru.Checked = True And gUserID <> nudID.Value Then
                txtPwd.Visible = False
                nudKratkaSifra.Visible = False
            Else
                txtPwd.Visible = True
                nudKratkaSifra.Visible = True
            End If
            btnNoviUnos.Enabled = False
            btnSpremi.Enabled = True
            btnBrisi.Enabled = True
            btnOdustani.Enabled = True
            txtSifra.Select(0, Len(txtSifra.Text))
            txtSifra.Focus()
        End If
    End Sub
    ''' <summary>
    ''' nudID 0 means no operator is loaded, since new entry and every reset use 0. Otherwise the ID
    ''' and full name are passed to the default instance of frmOpcijeOperatora, which is shown
    ''' modally.
    ''' </summary>
    Private Sub btnOpcije_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpcije.Click
        If nudID.Value = 0 Then
            Poruka(MLString.ml_string(4745, "ODABERITE DJELATNIKA !"))
        Else
            frmOpcijeOperatora.nudIDOper.Value = nudID.Value
            frmOpcijeOperatora.txtIme.Text = txtImeOper.Text & " " & txtPrezimeOper.Text
            frmOpcijeOperatora.ShowDialog()
        End If
    End Sub
    Private Sub cboMT_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub cboMT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
    End Sub
    ''' <summary>
    ''' Reloads the Brivovik rows of the selected MT, ordered by BrBrivovik, with the MT value
    ''' concatenated into the query. If building or running the query throws, the empty catch keeps
    ''' whatever list cboKasa had before.
    ''' </summary>
    Private Sub cboMT_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedValueChanged
        Try
            cboKasa.DataSource = SelectResult("Select BrBrivovik,NazivBrivovik from Brivovik where MT=" & cboMT.SelectedValue & " order by BrBrivovik", Nothing, True)
            cboKasa.DisplayMember = "NazivBrivovik"
            cboKasa.ValueMember = "BrBrivovik"
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The pickers are visible only while the box is checked. btnSpremi_Click likewise writes their
    ''' values only when it is checked and writes 0 otherwise.
    ''' </summary>
    Private Sub chkPrebacivanjeMTKasa_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPrebacivanjeMTKasa.CheckedChanged
        If chkPrebacivanjeMTKasa.Checked Then
            lblMT.Visible = True
            cboMT.Visible = True
            lblKasa1.Visible = True
            cboKasa.Visible = True
        Else
            lblMT.Visible = False
            cboMT.Visible = False
            lblKasa1.Visible = False
            cboKasa.Visible = False
        End If
    End Sub
    Private Sub dgvOperateri_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvOperateri.CellContentClick
    End Sub
    Private Sub btnBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisi.Click
        If Not OvaBaza.IsGlavna Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
        Else
        End If
    End Sub
    ''' <summary>
    ''' Opens the reader port and prompts for a card only if the port actually opened. The reading
    ''' itself arrives later through SerialInput.
    ''' </summary>
    Private Sub btnProcitajRFID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcitajRFID.Click
        ProcitajRFIDKarticu()
        If COMPort.IsOpen Then Poruka(MLString.ml_string(4503, "PROVUCITE KARTICU"))
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Clears and focuses txtSifra so the card value lands in an empty field. It closes any earlier
    ''' session before opening the port named in cboRFIDPort at 115200 baud.
    ''' </summary>
    Private Sub ProcitajRFIDKarticu()
        txtSifra.Clear()
        txtSifra.Select(0, Len(txtSifra.Text))
        txtSifra.Focus()
        CloseMySerialPort()

        Try
            OpenMySerialPort(cboRFIDPort.Text, 115200)
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, MLString.ml_string(4504, "Greška pri otvaranju COM porta za RFID čitač"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    'Serijski port za RFID čitač
    Private WithEvents COMPort As New IO.Ports.SerialPort
    ''' <summary>
    ''' Reopens the port from a known state: an open port has RTS and DTR dropped and is closed,
    ''' with a 200 ms pause before reuse. Reads and writes time out after 2000 ms, which bounds the
    ''' ReadLine in SerialInput. Open errors are shown with MsgBox and not rethrown, so callers must
    ''' check COMPort.IsOpen.
    ''' </summary>
    Public Sub OpenMySerialPort(ByVal portname As String, ByVal portspeed As Integer)
        If COMPort.IsOpen Then
            COMPort.RtsEnable = False
            COMPort.DtrEnable = False
            COMPort.Close()
            Application.DoEvents()
            'Sleep for safety
            Threading.Thread.Sleep(200)
        End If
        COMPort.PortName = portname
        COMPort.BaudRate = portspeed
        COMPort.WriteTimeout = 2000
        COMPort.ReadTimeout = 2000
        ' Setting 5 switches the port's text encoding to big-endian UTF-16, the same encoding
        ' SerialInput and ProcessSerialData use for that mode.
        If GetSetting("Bratenex", "OM", "RFIDCitac", "0") = "5" Then COMPort.Encoding = System.Text.Encoding.BigEndianUnicode 'Ugate

        Try
            COMPort.Open()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Once open, RTS and DTR are raised and a short break is sent. At 115200 baud the pause is
        ' CInt(11000 / 115200 + 2) = CInt(2.095) = 2 ms.
        If COMPort.IsOpen Then
            COMPort.RtsEnable = True
            COMPort.DtrEnable = True
            COMPort.BreakState = True
            System.Threading.Thread.Sleep(CInt(11000 / COMPort.BaudRate + 2))
            COMPort.BreakState = False
        End If
        ' Modes other than 5 send CMD_OC_ON. The ACK_CMD_OC_ON reply returns from
        ' ProcessSerialData before the close, so the port stays open for the card that follows.
        If COMPort.IsOpen AndAlso GetSetting("Bratenex", "OM", "RFIDCitac", "0") <> "5" Then COMPort.WriteLine("CMD_OC_ON") 'Ugate ne šalje komande i šalje buffer odmah.
    End Sub
    Public Sub CloseMySerialPort()
        Try
            If COMPort.IsOpen Then COMPort.Close()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, MLString.ml_string(4505, "Greška pri zatvaranju COM porta za RFID čitač"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Signature used to hand a received string from the serial worker thread to ProcessSerialData
    ''' on the UI thread.
    ''' </summary>
    Delegate Sub StringSubPointer(ByVal Buffer As String)
    ''' <summary>
    ''' DataReceived is raised on a worker thread, so this handler never touches controls; each
    ''' reading goes to ProcessSerialData through BeginInvoke. Any exception is swallowed and the
    ''' reading dropped, including a ReadLine timeout after 2000 ms.
    ''' </summary>
    Public Sub SerialInput(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles COMPort.DataReceived
        Try
            ' In mode 5 the handler waits one second so the whole frame has arrived. It then reads
            ' every available byte at once and decodes them as big-endian UTF-16. Frames shorter
            ' than 11 bytes are not forwarded.
            If GetSetting("Bratenex", "OM", "RFIDCitac", "0") = "5" Then 'Ugate mora bit na propertiju pa se čeka
                Threading.Thread.Sleep(1000)
                Dim listOfData As New List(Of Byte)
                Dim locker As New Object
                Dim evt As New Threading.AutoResetEvent(False)
                Dim readStr As String = ""
                Dim size As Integer = COMPort.BytesToRead
                If size > 0 Then
                    Dim readBytes(size - 1) As Byte

                    Try
                        size = COMPort.Read(readBytes, 0, readBytes.Length)
                        ' Read can return fewer bytes than BytesToRead reported. The array is
                        ' shrunk to the count actually read, so decoding and the length test use
                        ' only real data.
                        If size < readBytes.Length Then Array.Resize(readBytes, size)
                        SyncLock locker
                            listOfData.AddRange(readBytes)
                        End SyncLock

                        evt.Set()

                        readStr = New String(System.Text.Encoding.BigEndianUnicode.GetChars(listOfData.ToArray(), 0, readBytes.Length))
                        If readBytes.Length >= 11 Then
                            Me.BeginInvoke(New StringSubPointer(AddressOf ProcessSerialData), readStr)
                        End If
                    Catch ex As Exception
                        readStr = ""
                    End Try
                End If
            Else
                ' Other modes deliver newline-terminated lines, and ReadLine blocks this worker
                ' thread until a full line arrives.
                Me.BeginInvoke(New StringSubPointer(AddressOf ProcessSerialData), COMPort.ReadLine)
            End If
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Runs on the UI thread and turns one reader message into the operator code. It then moves
    ''' focus to txtImeOper and closes the port, so each press of the read button takes one card.
    ''' The ACK_CMD_OC_ON acknowledgement is the only message that returns before the close.
    ''' </summary>
    Public Sub ProcessSerialData(ByVal Buffer As String)

        ' In mode 5 the buffer is turned back into hexadecimal text, and the code is the eight hex
        ' characters starting at position 11 of that text.
        If GetSetting("Bratenex", "OM", "RFIDCitac", "0") = "5" Then
            Dim HexStr As String = ConvertStringToHex(Buffer, System.Text.Encoding.BigEndianUnicode)
            Buffer = Mid(HexStr, 11, 8)
            txtSifra.Text = Buffer
            txtImeOper.Select(0, Len(txtIme.Text))
            txtImeOper.Focus()
        ElseIf Mid(Buffer, 1, 12) = "EVT_OC_READ_" Then
            Console.Beep(1000, 200) 'Zujanje nakon uspjesnog citanja kartice
            txtSifra.Text = Mid(Buffer, 13, 10)
            txtImeOper.Select(0, Len(txtIme.Text))
            txtImeOper.Focus()
        ElseIf Buffer = "ACK_CMD_OC_ON" Then
            Exit Sub
        Else
            ' Provjerava prvi karakter STX (heksadecimalni kod 02)
            Dim StartIndex As Integer
            ' Any other line is treated as a raw frame: everything up to and including the first
            ' character with code 2 is dropped, so Chr(2) & "98765" gives "98765". Without that
            ' character the whole line becomes the code.
            For StartIndex = 1 To Len(Buffer)
                If Asc(Mid(Buffer, StartIndex, 1)) = 2 Then
                    Buffer = Mid(Buffer, StartIndex + 1, Len(Buffer) - StartIndex)
                    Exit For
                End If
            Next
            txtSifra.Text = Buffer
            txtImeOper.Select(0, Len(txtIme.Text))
            txtImeOper.Focus()
        End If
        CloseMySerialPort()
    End Sub
    Private Sub cboRFIDPort_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboRFIDPort.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub chkPrebacivanjeMTKasa_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkPrebacivanjeMTKasa.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub cboKasa_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboKasa.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub cboKasa_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKasa.SelectedIndexChanged
    End Sub
    Private Sub txtImeOper_GiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles txtImeOper.GiveFeedback
    End Sub
    Private Sub txtImeOper_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtImeOper.GotFocus
        txtImeOper.Select(0, Len(txtImeOper.Text))
    End Sub
    Private Sub txtImeOper_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtImeOper.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub txtImeOper_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtImeOper.LostFocus
    End Sub
    Private Sub txtImeOper_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtImeOper.TextChanged
    End Sub
    Private Sub txtPrezimeOper_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPrezimeOper.GotFocus
        txtPrezimeOper.Select(0, Len(txtPrezimeOper.Text))
    End Sub
    Private Sub txtPrezimeOper_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPrezimeOper.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub txtPrezimeOper_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPrezimeOper.LostFocus
    End Sub
    Private Sub txtPrezimeOper_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPrezimeOper.TextChanged
    End Sub
    Private Sub txtOIBOper_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOIBOper.GotFocus
        txtOIBOper.Select(0, Len(txtOIBOper.Text))
    End Sub
    Private Sub txtOIBOper_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOIBOper.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub txtOIBOper_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOIBOper.LostFocus
    End Sub
    Private Sub txtOIBOper_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOIBOper.TextChanged
    End Sub
    ''' <summary>
    ''' Overwrites operators with rows from the Oracle KADAR table. Each KADAR Sifra becomes the
    ''' operator ID, code, short code and VanjskiID. The Operateri row with that ID is deleted and
    ''' reinserted with IDENTITY_INSERT on, so operators with matching IDs are replaced and all
    ''' others are left untouched. Every delete and insert shares one transaction on myConnection.
    ''' </summary>
    Private Sub btnPovuciIzStepa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPovuciIzStepa.Click
        Dim cmdSQL As SqlCommand
        Dim strSQL As String
        Dim tblDT As DataTable
        Dim trSQL As SqlTransaction = Nothing
        If Not OvaBaza.IsGlavna Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        Else
        End If
        If XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?") & vbCrLf & vbCrLf & MLString.ml_string(4746, "UČITAVANJE OPERATERA IZ STEPA-a"), MLString.ml_string(4747, "OPERATERI"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Try
            If Not ConnectDBORA() Then
                XtraMessageBox.Show(MLString.ml_string(4748, "GREŠKA PRI KONEKCIJI NA ORACLE DB"), MLString.ml_string(4749, "ORACLE KONEKCIJA"), MessageBoxButtons.OK)
                Exit Sub
            End If
            strSQL = ""
            cmdSQL = New SqlCommand("", myConnection)
            ' CommandTimeout 0 removes the time limit for the single command that serves the whole
            ' import.
            cmdSQL.CommandTimeout = 0
            tblDT = Nothing
            tblDT = SelectResultORA("Select Sifra,Ime,Prezime,Oib from KADAR order by sifra")
            ' With no KADAR rows, nothing is written and no transaction is opened.
            If tblDT.Rows.Count > 0 Then
                trSQL = myConnection.BeginTransaction()
                cmdSQL.Transaction = trSQL
                For x As Integer = 0 To tblDT.Rows.Count - 1
                    strSQL = "DELETE from Operateri where ID = " & tblDT.Rows(x).Item("Sifra")
                    cmdSQL.CommandText = strSQL
                    cmdSQL.ExecuteNonQuery()
                    ' One KADAR row with Sifra 17, Ime "X" and Prezime "Y" becomes ID 17, Sifra
                    ' '17', ImeOperatera 'X Y', UserName 'X.Y', KratkaSifra 17 and VanjskiID '17'.
                    ' The fixed columns are Aktivno 1, SatiRada 5, SatiOdmora -1 and VIPStol 0,
                    ' and UserOrg and UserLast get the fixed import label.
                    strSQL = "SET IDENTITY_INSERT Operateri ON; " &
                        "INSERT INTO Operateri (ID,[Sifra],[ImeOperatera],[UserName],[Pwd],[AD],[UserOrg],[DatumOrg],[UserLast],[DatumLast],[KratkaSifra],[SamoKasa],[MT],[IDGrupeOpcijaOper],[Aktivno],[PrebaciMTKasa],[BrBrivovik],[VanjskiID], [LorrarenStatus], OIB, ImeOper,PrezimeOper,SatiRada,SatiOdmora,VIPStol)" & _
                            "Values ( " & tblDT.Rows(x).Item("Sifra") & ",'" & tblDT.Rows(x).Item("Sifra") & "','" & Replace(tblDT.Rows(x).Item("Ime").ToString, "'", "''") & " " & Replace(tblDT.Rows(x).Item("Prezime").ToString, "'", "''") & "','" & Replace(tblDT.Rows(x).Item("Ime").ToString, "'", "''") & "." & Replace(tblDT.Rows(x).Item("Prezime").ToString, "'", "''") & "','" & Replace(tblDT.Rows(x).Item("Ime").ToString, "'", "''") & "',0" & _
                            ",'Ucitano iz stepa','" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "','Ucitano iz stepa','" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & tblDT.Rows(x).Item("Sifra") & ",0,0,0,1,0,0" & _
                            ",'" & tblDT.Rows(x).Item("Sifra") & "',0,'" & Replace(tblDT.Rows(x).Item("Oib").ToString, "'", "''") & "','" & Replace(tblDT.Rows(x).Item("Ime").ToString, "'", "''") & "','" & Replace(tblDT.Rows(x).Item("Prezime").ToString, "'", "''") & "',5,-1,0); SET IDENTITY_INSERT Operateri OFF"
                    cmdSQL.CommandText = strSQL
                    cmdSQL.ExecuteNonQuery()
                Next
                ' The commit happens only after every row has been deleted and reinserted; the
                ' grid is reloaded afterwards.
                trSQL.Commit()
                NapuniOper()
            End If
            ' The Oracle connection is closed on both the success path and the error path.
            If mORAConnection.State = ConnectionState.Open Then mORAConnection.Close()
        Catch ex As Exception
            ' After Commit or Rollback, a SqlTransaction's Connection is Nothing, so only a
            ' still-open transaction is rolled back. An error raised after the commit leaves the
            ' imported rows in place.
            If trSQL IsNot Nothing AndAlso trSQL.Connection IsNot Nothing Then trSQL.Rollback()
            If mORAConnection.State = ConnectionState.Open Then mORAConnection.Close()
            XtraMessageBox.Show(MLString.ml_string(4750, "GREŠKA PRI UČITAVANJU OPERATERA IZ STEP-a !") & vbCrLf & vbCrLf & ex.Message, MLString.ml_string(4747, "OPERATERI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub nudSatiRada_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudSatiRada.GotFocus
        nudSatiRada.Select(0, Len(nudSatiRada.Text))
    End Sub
    Private Sub nudSatiRada_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudSatiRada.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub nudSatiRada_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudSatiRada.LostFocus
    End Sub
    Private Sub nudSatiRada_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudSatiRada.ValueChanged
    End Sub
    Private Sub nudSatiOdmora_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudSatiOdmora.GotFocus
        nudSatiOdmora.Select(0, Len(nudSatiOdmora.Text))
    End Sub
    Private Sub nudSatiOdmora_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudSatiOdmora.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub nudSatiOdmora_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudSatiOdmora.LostFocus
    End Sub
    Private Sub nudSatiOdmora_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudSatiOdmora.ValueChanged
    End Sub
    Private Sub cboRFIDPort_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRFIDPort.SelectedIndexChanged

    End Sub
    Private Sub nudVIPStol_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudVIPStol.GotFocus
        nudVIPStol.Select(0, Len(nudVIPStol.Text))
    End Sub
    Private Sub nudVIPStol_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudVIPStol.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub nudVIPStol_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudVIPStol.LostFocus
    End Sub
    Private Sub nudVIPStol_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudVIPStol.ValueChanged
    End Sub
    ''' <summary>
    ''' Filters the grid by a substring of first name plus surname; an empty box reloads the full
    ''' list. The handler also fires on Label28's TextChanged. Its SELECT must keep the same columns
    ''' as NapuniOper.
    ''' </summary>
    Private Sub txtPretragaPoImenu_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPretragaPoImenu.TextChanged, Label28.TextChanged
        If txtPretragaPoImenu.Text = "" Then
            dgvOperateri.DataSource = SelectResult(" SELECT ID, Sifra, ImeOper + ' ' + PrezimeOper as ImeOperatera, UserName, Pwd, AD, KratkaSifra FROM Operateri order by ImeOper ", Nothing, True)
        Else
            dgvOperateri.DataSource = SelectResult(" SELECT ID, Sifra, ImeOper + ' ' + PrezimeOper as ImeOperatera, UserName, Pwd, AD, KratkaSifra FROM Operateri where ImeOper + ' ' + PrezimeOper like '%" & Replace(txtPretragaPoImenu.Text, "'", "''") & "%' order by ImeOper ", Nothing, True)
        End If
    End Sub
    Private Sub txtEmail_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmail.GotFocus
        txtEmail.Select(0, Len(txtEmail.Text))
    End Sub
    Private Sub txtEmail_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEmail.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub txtEmail_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmail.LostFocus
    End Sub
    Private Sub txtEmail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmail.TextChanged

    End Sub
End Class
