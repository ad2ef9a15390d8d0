' Handles a trade write-off document on this form: deleting items with renumbering, updating the
' header, pulling and importing handheld-terminal data, unlocking a closed write-off, and showing
' document info. Each of these actions first calls SmijeDOK_NaBazi with the selected location and
' "IZLAZ", and stops with a message when it returns False. The open document is identified
' throughout by nudIDOtp.Value, which is the OtpisG ID and the IDGlave of its OtpisS items. The
' location comes from cboMT.SelectedValue.
Imports DevExpress.XtraEditors

Partial Public Class frmOtpisTrg
    Inherits DevExpress.XtraEditors.XtraForm

    Private LockPeriod As Boolean = False
    ''' <summary>
    ''' Becomes True only in the Shown handler, so it stays False while the form is still being
    ''' built and loaded.
    ''' </summary>
    Private mFormLoaded As Boolean = False
    Private mPostojiInventura As Boolean = False

    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a static DevExpress setting, so it replaces the localizer for every
        ' DevExpress control in the application, not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub dgvOtpis_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvOtpis.KeyDown
        ' The database guard applies only to the Delete key; any other key skips both blocks and
        ' does nothing here.
        If e.KeyCode = Keys.Delete AndAlso SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        If e.KeyCode = Keys.Delete Then
            ' Deletion is allowed only while btnZakljuci is enabled and the grid has at least one
            ' row.
            If btnZakljuci.Enabled = False Or dgvOtpis.RowCount = 0 Then Exit Sub
            If XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(4183, "Brisanje stavke"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Exit Sub
            Try
                ' Both statements run in one batch. The second closes the gap left by the deleted
                ' row: deleting item 3 of 5 renumbers items 4 and 5 to 3 and 4. The item number
                ' comes from the first selected row, so a row must be selected.
                Dim sql As String = "DELETE FROM OtpisS where IDGlave=" & nudIDOtp.Value & " and BrStavke=" & dgvOtpis.SelectedRows.Item(0).Cells.Item("BrStavke").Value & ";" & _
                                    "UPDATE OtpisS set BrStavke=BrStavke-1 where IDGlave=" & nudIDOtp.Value & " and BrStavke >" & dgvOtpis.SelectedRows.Item(0).Cells.Item("BrStavke").Value
                Dim myCommand As New SqlClient.SqlCommand(sql, myConnection)
                myCommand.CommandText = sql
                myCommand.ExecuteNonQuery()
                ' The grid is reloaded after the renumbering, so the displayed BrStavke values
                ' match the database before a new item is prepared.
                PrikaziStavke()
                NovaStavka()
                txtEAN.Focus()
            Catch ex As Exception
                Poruka(ml_string(3362, "GREŠKA PRI BRISANJU ! (") & ex.Message & ")")
            End Try
        End If
        Exit Sub
    End Sub

    ''' <summary>
    ''' Also handles Button1, so both buttons run the same header update.
    ''' </summary>
    Private Sub btnUpdateGlave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateGlave.Click, Button1.Click
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        Try
            If XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(4564, "Ažuriranje zaglavlja"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Exit Sub
            Dim sql As String = ""
            Dim myCommand As New SqlClient.SqlCommand(sql, myConnection)
            ' The date is written inline as yyyy-MM-dd text and donacija as 1 or 0. Only the note
            ' goes through a parameter.
            sql = "Update OtpisG SET Datum='" & Format(dtpDatum.Value, "yyyy-MM-dd") & "' , Napomena=@Napomena, donacija=" & If(chkDonacija.Checked = True, "1", "0") & " where ID=" & nudIDOtp.Value
            myCommand.CommandText = sql
            myCommand.Parameters.AddWithValue("@Napomena", txtNapomena.Text)
            myCommand.ExecuteNonQuery()
            nudBroj.Focus()
            Poruka(ml_string(3364, "ZAGLAVLJE DOKUMENTA USPJEŠNO AŽURIRANO"))
        Catch ex As Exception
            ' The exception text is not shown; the user sees only a generic failure message.
            XtraMessageBox.Show(ml_string(4565, "Greška pri ažuriranju zaglavlja dokumenta."), ml_string(4766, "Trgovački otpis"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub btnUcitaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUcitaj.Click
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        ' Pulling terminal data requires an open fiscal day for the selected location.
        If ZBO_Z(cboMT.SelectedValue) = Nothing Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If

        If XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(4115, "Povlačenje podataka s RT-a."), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Exit Sub


        ' The RAPI object lives for the whole handler and is disposed at End Using. The model "2"
        ' path below uses it again after import.
        Using rapi As New OpenNETCF.Desktop.Communication.RAPI

        ' For any terminal model other than "2", the configured external program is run hidden.
        ' The True argument makes Shell wait for it to exit before the import prompt appears.
        If GetSetting("Bratenex", "OM", "RTModel", "0") <> "2" Then

            Dim zLoad As String = CStr(GetSetting("Bratenex", "OM", "RTProgram", "C:\"))
            Try
                Shell(zLoad, AppWinStyle.Hide, True)
            Catch ex As Exception
                XtraMessageBox.Show(ml_string(3382, "GREŠKA") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        Else
            If GetSetting("Bratenex", "OM", "RTModel", "0") = "2" Then
                poruka_radim(False, ml_string(4119, "PRIČEKAJTE POVLAČIM PODATKE SA TERMINALA..."))
                Application.DoEvents()
                ' zOdrediste is the file on the device, as the later DeleteDeviceFile call shows.
                ' zIzvor is where it is written on this computer, under mSmartOfficeTalvenor.
                Dim zIzvor As String = mSmartOfficeTalvenor & "\PT-90\GET\Dok.txt"
                Dim zOdrediste As String = "\SmartHandy\SYNC\SEND\Dok.txt"
                Try
                    ' If no device is present, the message stays up for two seconds, is hidden,
                    ' and the handler exits without importing.
                    If rapi.DevicePresent = True Then
                        rapi.Connect()
                        If rapi.Connected = True Then
                            rapi.CopyFileFromDevice(zIzvor, zOdrediste, True)
                        Else
                            ' Throwing here sends the failure to the Catch below, which hides the
                            ' progress message and reports it.
                            Throw New Exception(ml_string(4120, "TERMINAL NIJE PRIKLJUČEN NA RAČUNALO !"))
                        End If
                    Else
                        poruka_radim(False, ml_string(4120, "TERMINAL NIJE PRIKLJUČEN NA RAČUNALO !"))
                        Application.DoEvents()
                        System.Threading.Thread.Sleep(2000)
                        poruka_radim(True)
                        Exit Sub
                    End If

                    poruka_radim(True)

                    XtraMessageBox.Show(ml_string(4121, "PODACI UREDNO POVUČENI !"), ml_string(4122, "POVLAČENJE PODATAKA SA RT-a"), MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Application.DoEvents()

                    ' The device copy of Dok.txt is deleted only after the copy call has returned
                    ' without an exception.
                    rapi.DeleteDeviceFile(zOdrediste)

                    XtraMessageBox.Show(ml_string(4123, "DATOTEKA Dok.txt NA TERMINALU USPJEŠNO OBRISANA !"), ml_string(4122, "POVLAČENJE PODATAKA SA RT-a"), MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Application.DoEvents()

                Catch ex As Exception
                    poruka_radim(True)
                    XtraMessageBox.Show(ml_string(4124, "GREŠKA - PODACI NISU POVUČENI !") & vbCrLf & ex.Message, ml_string(4125, "SLANJE PODATAKA NA RT"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
            End If
        End If


        ' A second confirmation follows. Declining leaves any file already pulled in place, with
        ' nothing imported.
        If XtraMessageBox.Show(ml_string(4126, "ŽELITE LI UČITATI PODATKE?"), ml_string(4127, "UČITAVANJE SA RT-A"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Dim Uspio As Boolean = False

        ' The RTModel setting selects the parser: "0" uses FormulaF734 when RTVerzija is "2",
        ' otherwise FormulaNova; "1" uses ZebexPDL20; "2" uses Argox_PT90; "3" uses Cipherlab8200.
        ' Any other value leaves Uspio False and shows the error branch.
        If GetSetting("Bratenex", "OM", "RTModel", "0") = "0" Then
            If GetSetting("Bratenex", "OM", "RTVerzija", "1") = "2" Then
                Uspio = FormulaF734(cboMT.SelectedValue)
            Else
                Uspio = FormulaNova(cboMT.SelectedValue)
            End If

        ElseIf GetSetting("Bratenex", "OM", "RTModel", "0") = "1" Then
            Uspio = ZebexPDL20(cboMT.SelectedValue)
        ElseIf GetSetting("Bratenex", "OM", "RTModel", "0") = "2" Then
            Uspio = Argox_PT90(cboMT.SelectedValue)
            If Uspio = True Then
                ' This relies on the device connection opened earlier on the model "2" path. The
                ' directory is created only after a successful import.
                rapi.CreateDeviceDirectory("\SmartHandy\SYNC\BRISI")
            End If
        ElseIf GetSetting("Bratenex", "OM", "RTModel", "0") = "3" Then
            Uspio = Cipherlab8200(cboMT.SelectedValue)
        End If

        If Uspio = True Then
            Me.Cursor = Cursors.Default
            XtraMessageBox.Show(ml_string(4128, "Podaci s RT-a uspješno preneseni ! "), ml_string(580, "Otpis"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The document type and location are stored in these variables before
            ' frmInventuraSKasa is shown.
            RTVrstaDokumenta = RTDokument.Otpis ' Otpis
            RTMT = cboMT.SelectedValue

            frmInventuraSKasa.Show()
        Else
            Me.Cursor = Cursors.Default
            XtraMessageBox.Show(ml_string(4767, "Greška pri kreiranju otpisa s podacima iz RT-a. "), ml_string(4768, "RT otpis"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        Me.Cursor = Cursors.Default
        End Using
    End Sub


    Private Sub cboMT_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedValueChanged


    End Sub

    ''' <summary>
    ''' Proposes the next document number as the last one plus one; for example, a last write-off of
    ''' 41 gives 42.
    ''' </summary>
    Private Sub PrikaziBrojDok()
        Try
            ' Any exception is swallowed, for example a value outside the control's range, which
            ' leaves the previous number in place.
            nudBroj.Value = ZadnjiOtpis() + 1
        Catch ex As Exception

        End Try
        Exit Sub
    End Sub

    Private Sub btnOtkljucaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOtkljucaj.Click
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        Try
            ' Permission 265 is checked for the current user before any other unlock check.
            If Not DozvolaOK(265, gUserID, True) Then Exit Sub

            If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If
            Dim PeriodZakljucan As Long = 0
            'provjeriti jel moze se otkljucati inventura za dane mjesec

            Dim dt As DataTable = SelectResult("Select Zakljuceno, Storno, DatumZaklj from OtpisG where ID=" & nudIDOtp.Value)

            ' The unlock needs an existing header row that is closed and not cancelled. Each
            ' failed condition shows its own message and stops.
            If dt.Rows.Count = 0 Then
                XtraMessageBox.Show(ml_string(4769, "OTPIS NE POSTOJI"), ml_string(4770, "OTKLJUČAVANJE OTPISA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If dt.Rows(0)("Zakljuceno") = False Then
                XtraMessageBox.Show(ml_string(4771, "NE ZAKLJUČENI OTPIS NE MOŽETE OTKLJUČATI"), ml_string(4770, "OTKLJUČAVANJE OTPISA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If dt.Rows(0)("Storno") = True Then
                XtraMessageBox.Show(ml_string(4772, "STORNIRANI OTPIS NE MOŽETE OTKLJUČATI"), ml_string(4770, "OTKLJUČAVANJE OTPISA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim dtInventura As DataTable, dtLock As DataTable
            ' Counts closed, non-cancelled inventories of type 'T' with VrstaInventure 1 for this
            ' location, closed at or after the write-off's closing time. Zero or one such
            ' inventory lets the unlock continue; two or more block it.
            dtInventura = SelectResult(" Select ID, DatumZaklj from InventuraG where MT=" & cboMT.SelectedValue & " and VrstaSkladista='T' and VrstaInventure=1 and Zakljuceno=1 and Storno=0 " & _
                             " and DatumZaklj >= '" & Format(dt.Rows(0)("DatumZaklj"), "yyyy-MM-dd HH:mm:ss") & "'")

            If dtInventura.Rows.Count > 1 Then
                XtraMessageBox.Show(ml_string(4136, "POSTOJI VIŠE OD JEDNA INVENTURA !") & vbCrLf & ml_string(4773, "OTPIS JE NEMOGUĆE OTKLJUČATI"), ml_string(4770, "OTKLJUČAVANJE OTPISA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' Rows are sorted newest first, so row 0 holds the latest lock date for the location.
            dtLock = SelectResult("Select LockDatum from Lock where MT=" & cboMT.SelectedValue & " order by LockDatum DESC")

            If dtLock.Rows.Count > 0 Then
                ' A lock date equal to the write-off's closing time also blocks the unlock,
                ' because the comparison is greater-than-or-equal.
                If dtLock.Rows(0)("LockDatum") >= dt.Rows(0)("DatumZaklj") Then
                    XtraMessageBox.Show(ml_string(4774, "POSLOVNI PERIOD U KOJEM SE OTPIS NALAZI JE ZAKLJUČAN") & vbCrLf & ml_string(4773, "OTPIS JE NEMOGUĆE OTKLJUČATI"), ml_string(4770, "OTKLJUČAVANJE OTPISA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If

            If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3367, "OTKLJUČAVANJE DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Exit Sub
            ' OtkljucajOtpis's Boolean result only chooses the message; the form is refreshed
            ' either way.
            If OtkljucajOtpis(nudIDOtp.Value) = True Then
                Poruka(ml_string(4775, "OTPIS USPJEŠNO OTKLJUČANA"))
            Else
                Poruka(ml_string(4776, "OTPIS NIJE USPJEŠNO OTKLJUČANA"))
            End If
            dt = Nothing
            dtInventura = Nothing
            dtLock = Nothing
            ' Reloads the document so the controls reflect its state after the unlock attempt.
            PrikaziOtpis()
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(4777, "GREŠKA PRI OTKLJUČAVANJU OTPISA"), ml_string(4778, "DOKUMENT OTPISA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInfo.Click
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        ' Passes the header table name and the current document ID to INFOdokumenta.
        INFOdokumenta("OtpisG", nudIDOtp.Value)
    End Sub


    Private Sub frmOtpisTrg_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Set here rather than in Load, so mFormLoaded turns True only after the form is first
        ' displayed.
        mFormLoaded = True
    End Sub

    Private Sub dtpDatum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatum.ValueChanged

    End Sub
End Class
