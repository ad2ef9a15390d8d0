' Closes an inter-warehouse document, imports article data from a handheld terminal into the form,
' and fills price fields from the last calculation. Closing runs a fixed chain of checks: database
' location, user rights, non-empty items, open fiscal day, no closed inventory on the computed
' timestamp, and a stock check. Only after all of them pass does it call ZakljuciMedjuskladisnicu
' and reload the form. Loading either opens frmInventuraSKasa to review articles already pulled,
' or pulls a file from the terminal and parses it with the routine chosen by the RTModel setting.
' Throughout, chkUlaz picks the working location: cboDopremno's value when checked, cboOtpremno's
' otherwise.
Option Strict Off
Option Explicit On

Imports System.Threading
Imports OpenNETCF.Desktop.Communication

Imports DevExpress.XtraEditors

Partial Public Class frmMedjuskladisnicaTrg
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns on the first failed check, so nothing is written until every gate passes and the
    ''' user confirms. Every check receives the same working location chosen by chkUlaz.
    ''' </summary>
    Private Sub btnZakljuci_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnZakljuci.Click
        Dim DatumDokumenta, DatumDok As Date
        Dim Rs As DataTable
        Dim Fiskal As Boolean

        ' This is the same database-location gate used in cboDopremno_LostFocus and
        ' btnUcitaj_Click, with "ULAZ" or "IZLAZ" following chkUlaz. DoEvents lets the message
        ' paint before the handler returns.
        If SmijeDOK_NaBazi(IIf(chkUlaz.Checked = True, cboDopremno.SelectedValue, cboOtpremno.SelectedValue), IIf(chkUlaz.Checked = True, "ULAZ", "IZLAZ")) = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        ' Both permission codes, 76 and 86, must pass for gUserID, and either failure ends the
        ' handler here.
        If DozvolaOK(76, gUserID, True) = False Then Exit Sub
        If DozvolaOK(86, gUserID, True) = False Then Exit Sub

        ' A document with no grid rows may still be closed while btn_ambalaza is red, but an ID of
        ' 0 is always refused. Example: zero rows, a red button and ID 12 proceeds; zero rows with
        ' any other colour stops.
        If (dgvMedjuskl.RowCount = 0 And btn_ambalaza.BackColor <> Color.Red) Or nudIDMed.Value = 0 Then
            XtraMessageBox.Show(ml_string(3356, "DOKUMENT KOJI NE SADRŽI STAVKE NIJE MOGUĆE ZAKLJUČITI."), ml_string(4548, "MEĐUSKLADIŠNICA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' An empty string from ZBO_Z is treated as a fiscal day that is not open.
        If ZBO_Z(IIf(chkUlaz.Checked = True, cboDopremno.SelectedValue, cboOtpremno.SelectedValue)) = vbNullString Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If

        ' DatumDok is used only when the FiskalniDan setting turns fiscal date mode on.
        If chkUlaz.Checked = True Then
            DatumDok = ZBO_Datum(cboDopremno.SelectedValue)
        Else
            DatumDok = ZBO_Datum(cboOtpremno.SelectedValue)
        End If

        ' When the setting is missing it defaults to "1", so fiscal date mode is on unless it is
        ' set to another value.
        If GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1" Then Fiskal = True Else Fiskal = False 'ZA BRIVOVIK TAK DA JE Z DATUM

        ' Re-reads the header by nudIDMed, so a document that no longer exists is reported before
        ' any closing work starts.
        Rs = SelectResult("select Datum from MedjusklG where ID=" & nudIDMed.Value, Nothing, True)
        If Rs.Rows.Count = 0 Then
            XtraMessageBox.Show(ml_string(4556, "ID MEĐUSKLADIŠNICE ") & nudIDMed.Value & ml_string(3358, " NE POSTOJI U BAZI."), ml_string(4557, "TRG MEĐUSKLADIŠNICA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Else
            ' The closing timestamp is a date plus the current clock time. In fiscal mode the date
            ' is DatumDok; otherwise it is the header's Datum formatted yyyy-MM-dd. Example: with
            ' the clock at 14:05:09, the chosen date is followed by " 14:05:09".
            DatumDokumenta = IIf(Fiskal = True, DatumDok & " " & Format(Date.Now, "HH:mm:ss"), Format(Rs.Rows(0).Item("Datum"), "yyyy-MM-dd") & " " & Format(Date.Now, "HH:mm:ss"))
        End If

        ' mPostojiInventura is a form-level field. Closing is refused when PostojiInventura
        ' reports an inventory for this timestamp and location.
        mPostojiInventura = PostojiInventura(DatumDokumenta, IIf(chkUlaz.Checked = True, cboDopremno.SelectedValue, cboOtpremno.SelectedValue), "T")

        If mPostojiInventura = True Then
            XtraMessageBox.Show(ml_string(4167, "Datum zaključenja dokumenta ne može biti prije već zaključene inventure!"), ml_string(4168, "Provjera da li postoji zaključena inventura"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The stock check receives the same timestamp, the type "MSU" when chkUlaz is checked or
        ' "MSI" otherwise, and the document ID and number. A False result ends the handler without
        ' a message here.
        If ProvjeraMinusaDokumenta(If(chkUlaz.Checked, cboDopremno.SelectedValue, cboOtpremno.SelectedValue), Format(DatumDokumenta, "yyyy-MM-dd HH:mm:ss"), If(chkUlaz.Checked, "MSU", "MSI"), nudIDMed.Value, nudBroj.Value, "T") = False Then Exit Sub

        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3359, "ZAKLJUČENJE DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        ' poruka_radim is called with False before the work and with True after it in both
        ' branches, so the wait notice is cleared whatever the outcome.
        poruka_radim(False, "", "")
        Application.DoEvents()
        ' On success nudGridIndex goes to -1 and PrikaziMedjuSkl reloads the form. On failure the
        ' index is reset as well, but the form is not reloaded.
        If ZakljuciMedjuskladisnicu(nudIDMed.Value, False, True, chkKonsignacija.Checked) = True Then
            poruka_radim(True, "", "")
            Application.DoEvents()
            nudGridIndex.Value = -1
            PrikaziMedjuSkl()
        Else
            poruka_radim(True, "", "")
            Application.DoEvents()
            nudGridIndex.Value = -1
            XtraMessageBox.Show(ml_string(3360, "GREŠKA PRI ZAKLJUČENJU DOKUMENTA !"), ml_string(3359, "ZAKLJUČENJE DOKUMENTA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' Runs after both outcomes. It re-enables txtEAN, which dgvMedjuskl_Click disables, and
        ' moves focus to the combo opposite the working location.
        txtEAN.Enabled = True
        If chkUlaz.Checked = True Then
            cboOtpremno.Focus()
        Else
            cboDopremno.Focus()
        End If

    End Sub

    Private Sub cboOtpremno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOtpremno.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Each time cboDopremno gains focus, its whole text is selected and NovaStavka is called.
    ''' </summary>
    Private Sub cboDopremno_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDopremno.GotFocus
        cboDopremno.Select(0, Len(cboDopremno.Text))
        NovaStavka()
    End Sub

    ''' <summary>
    ''' Enter is turned into Tab, moving focus to the next control.
    ''' </summary>
    Private Sub cboDopremno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboDopremno.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' Only warns when the location cannot be used on this database; focus is not forced back.
    ''' </summary>
    Private Sub cboDopremno_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDopremno.LostFocus

        If SmijeDOK_NaBazi(IIf(chkUlaz.Checked = True, cboDopremno.SelectedValue, cboOtpremno.SelectedValue), IIf(chkUlaz.Checked = True, "ULAZ", "IZLAZ")) = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        If chkUlaz.Checked = False Then
        End If

    End Sub

    ''' <summary>
    ''' Fills the price fields from the last calculation for nudIDArtikla at cboDopremno, up to the
    ''' end of dtpDatum's day. An empty result, or a null NC or MPC, shows a message and returns
    ''' focus to txtEAN with its text selected.
    ''' </summary>
    Private Sub ZadnjaKalkulacija()
        Dim Rs As DataTable
        Dim ProsMPC, NabCijena, MPC As Decimal

        Try
            ' The time 23:59:59 makes calculations from the whole selected day count.
            Rs = ZadnjaMpcTRG(cboDopremno.SelectedValue, Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59"), nudIDArtikla.Value)
            If Rs.Rows.Count = 0 Then
                XtraMessageBox.Show(ml_string(3346, "ZA ARTIKL NE POSTOJI KALKULACIJA !"), ml_string(4548, "MEĐUSKLADIŠNICA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtEAN.Select(0, Len(txtEAN.Text))
                txtEAN.Focus()
                Exit Sub
            ElseIf Not IsNothing(Rs) Then
                If IsDBNull(Rs.Rows(0).Item("NC")) Or IsDBNull(Rs.Rows(0).Item("MPC")) Then
                    XtraMessageBox.Show(ml_string(3346, "ZA ARTIKL NE POSTOJI KALKULACIJA !"), ml_string(4548, "MEĐUSKLADIŠNICA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    txtEAN.Select(0, Len(txtEAN.Text))
                    txtEAN.Focus()
                    Exit Sub
                Else
                    NabCijena = Rs.Rows(0).Item("NC")
                    MPC = Rs.Rows(0).Item("MPC")
                    nudNC.Value = NabCijena
                    ' The margin is what remains of MPC after NC, packaging and the tax computed
                    ' from MPC at the PDVID rate. Example: MPC 125, NC 80, Ambalaza 0 and a tax of
                    ' 25 give a margin of 20 and nudMarzaP of 25.
                    nudMarza.Value = Rs.Rows(0).Item("MPC") - Rs.Rows(0).Item("NC") - Rs.Rows(0).Item("Ambalaza") - IznosPoreza(modSmartOffice.PDVStopa(Rs.Rows(0).Item("PDVID")), (MPC))
                    nudMarzaP.Value = (nudMarza.Value / Rs.Rows(0).Item("NC")) * 100
                    nudPDV.Value = IznosPoreza(modSmartOffice.PDVStopa(Rs.Rows(0).Item("PDVID")), (MPC))
                    nudPDVID.Value = Rs.Rows(0).Item("PDVID")
                    nudPDVP.Value = modSmartOffice.PDVStopa(Rs.Rows(0).Item("PDVID"))
                    nudMPC.Value = MPC
                    nudAmbalaza.Value = Rs.Rows(0).Item("Ambalaza")


                    ' The loaded prices are only a proposal: the user is asked to check MPC, and
                    ' then a Tab moves focus on.
                    XtraMessageBox.Show(ml_string(4558, "Provjerite maloprodajnu cijenu !") & vbNewLine & ml_string(4559, "Ukoliko cijena ne odgovara originalnom dokumentu potrebna je nova kalkulacija !"), ml_string(4560, "Provjera kalkulacije"), MessageBoxButtons.OK, MessageBoxIcon.Information)

                    SendKeys.Send(vbTab)

                End If
            Else
                txtEAN.Select(0, Len(txtEAN.Text))
                txtEAN.Focus()
                Exit Sub
            End If
        Catch ex As Exception
            ' Any exception ends here, and fields assigned before the failure keep their new
            ' values.
            Poruka(ml_string(4561, "GREŠKA PRI TRAŽENJU ZADNJE KALKULACIJE !") & vbNewLine & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' After the location and fiscal-day checks, the second dialog splits the flow. No opens
    ''' frmInventuraSKasa as an MDI child to review articles already pulled; Yes pulls new data and
    ''' parses it.
    ''' </summary>
    Private Sub btnUcitaj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUcitaj.Click
        Dim vrati As Boolean

        If SmijeDOK_NaBazi(IIf(chkUlaz.Checked = True, cboDopremno.SelectedValue, cboOtpremno.SelectedValue), IIf(chkUlaz.Checked = True, "ULAZ", "IZLAZ")) = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        ' The opposite combo must not be empty, and the working location must have an open fiscal
        ' day.
        If chkUlaz.Checked = True Then
            If cboOtpremno.Text = "" Then
                XtraMessageBox.Show(ml_string(4538, "Odaberite otpremno skladište."), ml_string(1462, "Međuskladišni ulaz"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                cboOtpremno.Focus()
                Exit Sub
            End If
            If ZBO_Z(cboDopremno.SelectedValue) = vbNullString Then
                Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If

        Else
            If cboDopremno.Text = "" Then
                XtraMessageBox.Show(ml_string(4540, "Odaberite dopremno skladište."), ml_string(1996, "Međuskladišni izlaz"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                cboDopremno.Focus()
                Exit Sub
            End If
            If ZBO_Z(cboOtpremno.SelectedValue) = vbNullString Then
                Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If
        End If

        ' The two combos are compared by SelectedValue and must differ.
        If cboDopremno.SelectedValue = cboOtpremno.SelectedValue Then
            XtraMessageBox.Show(ml_string(4541, "Otpremno i dopremno mjesto troška ne mogu biti isti."), ml_string(4539, "Međuskladišnica"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(4115, "Povlačenje podataka s RT-a."), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        If XtraMessageBox.Show(ml_string(4116, "Za povlačenje sa RT-a kliknite DA") & vbNewLine & vbNewLine & ml_string(4117, "Za pregled već povučenih artikala sa RT-a kliknite NE"), ml_string(4118, "ARTIKLI SA RT-a"), MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then

            Cursor = Cursors.Default
            ' RTVrstaDokumenta and RTMT are set here, and again after a successful import, before
            ' frmInventuraSKasa is shown.
            If chkUlaz.Checked = True Then RTVrstaDokumenta = RTDokument.MedjuskladisnicaUlaz : RTMT = cboDopremno.SelectedValue Else RTVrstaDokumenta = RTDokument.MedjuskladisnicaIzlaz : RTMT = cboOtpremno.SelectedValue
            frmInventuraSKasa.chkKonsignacija.Checked = chkKonsignacija.Checked
            frmInventuraSKasa.MdiParent = frmGlavniForm
            frmInventuraSKasa.Show()
        Else
            ' objRapi stays alive after the pull because the model "2" branch below also uses it
            ' to create a device directory. It is disposed at End Using.
            Using objRapi As New RAPI
            ' Any RTModel other than "2" runs the program named in RTProgram with a hidden window
            ' and waits for it to exit before continuing.
            If Not GetSetting("Bratenex", "OM", "RTModel", "0") = "2" Then
                Dim strProg As String
                strProg = GetSetting("Bratenex", "OM", "RTProgram", "C:\")
                Try
                    Shell(strProg, 0, True)
                Catch ex As Exception
                    XtraMessageBox.Show(ml_string(3382, "GREŠKA") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
            ElseIf GetSetting("Bratenex", "OM", "RTModel", "0") = "2" Then

                poruka_radim(False, ml_string(4119, "PRIČEKAJTE POVLAČIM PODATKE SA TERMINALA..."), "")
                Application.DoEvents()

                ' CopyFileFromDevice takes the local target first, so strFile on the device is
                ' copied to strRTFile under mSmartOfficeTalvenor, overwriting any existing copy.
                Dim strRTFile As String = mSmartOfficeTalvenor & "\PT-90\GET\Dok.txt"
                Dim strFile As String = "\SmartHandy\SYNC\SEND\Dok.txt"
                Try
                    ' With no device present, the notice stays for two seconds and the handler
                    ' ends. A device that is present but fails to connect raises an exception,
                    ' which the Catch below reports.
                    If objRapi.DevicePresent = True Then
                        objRapi.Connect()
                        If objRapi.Connected Then
                            objRapi.CopyFileFromDevice(strRTFile, strFile, True)
                        Else
                            Throw New Exception(ml_string(4120, "TERMINAL NIJE PRIKLJUČEN NA RAČUNALO !"))
                        End If
                    Else
                        poruka_radim(False, ml_string(4120, "TERMINAL NIJE PRIKLJUČEN NA RAČUNALO !"), "")
                        Application.DoEvents()
                        Thread.Sleep(2000)
                        poruka_radim(True, "", "")
                        Exit Sub
                    End If
                    poruka_radim(True, "", "")
                    XtraMessageBox.Show(ml_string(4121, "PODACI UREDNO POVUČENI !"), ml_string(4122, "POVLAČENJE PODATAKA SA RT-a"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Application.DoEvents()
                    ' The device file is deleted only after the copy has returned without an
                    ' exception.
                    objRapi.DeleteDeviceFile(strFile)
                    XtraMessageBox.Show(ml_string(4123, "DATOTEKA Dok.txt NA TERMINALU USPJEŠNO OBRISANA !"), ml_string(4122, "POVLAČENJE PODATAKA SA RT-a"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Application.DoEvents()
                Catch ex As Exception
                    poruka_radim(True, "", "")
                    XtraMessageBox.Show(ml_string(4124, "GREŠKA - PODACI NISU POVUČENI !") & vbNewLine & ex.Message, ml_string(4125, "SLANJE PODATAKA NA RT"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
            End If
            ' Both pull paths reach this question; answering No keeps the pulled data without
            ' parsing it.
            If XtraMessageBox.Show(ml_string(4126, "ŽELITE LI UČITATI PODATKE?"), ml_string(4127, "UČITAVANJE SA RT-A"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            Cursor = Cursors.WaitCursor
            vrati = False
            ' RTModel picks the parser: "0" uses FormulaNova, or FormulaF734 when RTVerzija is
            ' "2"; "1" uses ZebexPDL20; "2" uses Argox_PT90; "3" uses Cipherlab8200. Any other
            ' value leaves vrati False and shows the error.
            If GetSetting("Bratenex", "OM", "RTModel", "0") = "0" Then
                If Not GetSetting("Bratenex", "OM", "RTVerzija", "1") = "2" Then
                    If chkUlaz.Checked = True Then
                        vrati = FormulaNova(cboDopremno.SelectedValue)
                    Else
                        vrati = FormulaNova(cboOtpremno.SelectedValue)
                    End If
                Else
                    If chkUlaz.Checked = True Then
                        vrati = FormulaF734(cboDopremno.SelectedValue)
                    Else
                        vrati = FormulaF734(cboOtpremno.SelectedValue)
                    End If
                End If
            ElseIf GetSetting("Bratenex", "OM", "RTModel", "0") = "1" Then
                If chkUlaz.Checked = True Then
                    vrati = ZebexPDL20(cboDopremno.SelectedValue)
                Else
                    vrati = ZebexPDL20(cboOtpremno.SelectedValue)
                End If
            ElseIf GetSetting("Bratenex", "OM", "RTModel", "0") = "2" Then
                If chkUlaz.Checked = True Then
                    vrati = Argox_PT90(cboDopremno.SelectedValue)
                Else
                    vrati = Argox_PT90(cboOtpremno.SelectedValue)
                End If
                ' Only after a successful model "2" parse is the BRISI directory created on the
                ' device.
                If vrati = True Then objRapi.CreateDeviceDirectory("\SmartHandy\SYNC\BRISI")
            ElseIf GetSetting("Bratenex", "OM", "RTModel", "0") = "3" Then
                If chkUlaz.Checked = True Then
                    vrati = Cipherlab8200(cboDopremno.SelectedValue)
                Else
                    vrati = Cipherlab8200(cboOtpremno.SelectedValue)
                End If
            End If
            ' On success the shared terminal state is set again, and frmInventuraSKasa is shown
            ' with the konsignacija flag copied over.
            If vrati = True Then
                Cursor = Cursors.Default
                XtraMessageBox.Show(ml_string(4128, "Podaci s RT-a uspješno preneseni ! "), ml_string(4539, "Međuskladišnica"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                If chkUlaz.Checked = True Then
                    RTVrstaDokumenta = RTDokument.MedjuskladisnicaUlaz
                    RTMT = cboDopremno.SelectedValue
                Else
                    RTVrstaDokumenta = RTDokument.MedjuskladisnicaIzlaz
                    RTMT = cboOtpremno.SelectedValue
                End If

                frmInventuraSKasa.chkKonsignacija.Checked = chkKonsignacija.Checked
                frmInventuraSKasa.Show()
            Else
                Cursor = Cursors.Default
                XtraMessageBox.Show(ml_string(4562, "Greška pri kreiranju međuskladišnice s podacima iz RT-a. "), ml_string(4563, "RT međuskladišnica"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Cursor = Cursors.Default
            End Using
        End If

    End Sub

    ''' <summary>
    ''' Ignores clicks unless some row is selected. It then disables txtEAN, shows the line through
    ''' PrikaziStavku, sets lblGrid to "1" and stores the row index, which btnZakljuci_Click later
    ''' resets to -1.
    ''' </summary>
    Private Sub dgvMedjuskl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvMedjuskl.Click
        Dim I As Integer
        Dim IsSelected As Boolean
        If dgvMedjuskl.RowCount = 0 Then Exit Sub

        IsSelected = False
        ' Scans rows only until the first selected one is found.
        For I = 0 To dgvMedjuskl.RowCount - 1
            If dgvMedjuskl.Rows(I).Selected Then
                IsSelected = True
                Exit For
            End If
        Next I

        If IsSelected = False Then Exit Sub

        txtEAN.Enabled = False

        PrikaziStavku()

        lblGrid.Text = "1"
        nudGridIndex.Value = dgvMedjuskl.SelectedRows(0).Index

    End Sub
End Class
