' Handles three jobs on the invoice form: reopening a closed invoice or delivery note, checking
' the document date when the date picker loses focus, and pulling handheld-terminal data and
' importing it. The unlock handler runs its guards in a fixed order: database, permission, fiscal
' day, document state, stocktakes, locked period and then confirmation. Only after all of them
' pass does it send UPDATE statements over the shared myConnection and call PostaviRacun. The date
' handler and the terminal handler write form-level state (LockPeriod, mPostojiInventura,
' RTVrstaDokumenta, RTMT), and the terminal handler hands off to frmInventuraSKasa. The remaining
' handlers turn Enter into Tab and fill the exchange rate and currency from the chosen delivery.
Imports SmartSRVConector
Imports DevExpress.XtraEditors

Partial Public Class frmRacun_Virman
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' chkOtpremnica decides what gets unlocked: unchecked means the invoice with ID nudID, checked
    ''' means the delivery note with ID nudIDOtpremnice. Every guard shows its message and exits, so
    ''' the UPDATE statements run only when all checks pass and the user answers Yes.
    ''' </summary>
    Private Sub btnOtkljucaj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOtkljucaj.Click

        ' This check sits outside the Try, so an exception thrown here is not turned into the
        ' generic unlock error shown by the Catch below.
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") = False Then Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!")) : System.Windows.Forms.Application.DoEvents() : Exit Sub

        Try

            ' A False result ends the handler without any message of its own here; whatever is
            ' shown is left to DozvolaOK.
            If DozvolaOK(270, gUserID, True) = False Then Exit Sub

            ' The fiscal-day check runs only when the Lorraren setting is "0", which is also its
            ' default.
            If GetSetting("Bratenex", "OM", "Lorraren", "0") = "0" Then

                ' A Nothing result from ZBO_Z for the selected location is treated as a closed
                ' fiscal day and stops the unlock.
                If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                    Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                    Exit Sub
                End If

            End If

            Dim tb1 As DataTable
            Dim tb2 As DataTable
            Dim tb3 As DataTable
            Dim izraz As String
            Dim idInventura As Long = 0
            Dim cmm As SqlClient.SqlCommand

            If chkOtpremnica.Checked = False Then

                ' DatumZaklj is kept in tb1 because the stocktake and locked-period checks further
                ' down read it for both document kinds.
                tb1 = SelectResult("Select Zakljuceno, Storno, DatumZaklj from VPRGlava where ID=" & nudID.Value, , True)

                If tb1.Rows.Count = 0 Then
                    XtraMessageBox.Show(ml_string(5564, "VP RAČUN NE POSTOJI"), ml_string(5565, "OTKLJUČAVANJE VP RAČUNA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                ElseIf tb1.Rows(0).Item("Zakljuceno") = False Then
                    XtraMessageBox.Show(ml_string(5566, "NE ZAKLJUČENI VP RAČUN NE MOŽETE OTKLJUČATI"), ml_string(5565, "OTKLJUČAVANJE VP RAČUNA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                ElseIf tb1.Rows(0).Item("Storno") = True Then
                    XtraMessageBox.Show(ml_string(5567, "STORNIRANI VP RAČUN NE MOŽETE OTKLJUČATI"), ml_string(5565, "OTKLJUČAVANJE VP RAČUNA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

            Else

                ' The delivery-note query also reads IDIsporuke and VPRID for the two link checks
                ' below.
                tb1 = SelectResult("Select Zakljuceno, Storno, DatumZaklj,IDIsporuke,VPRID from OtpremnicaG where ID=" & nudIDOtpremnice.Value, , True)

                If tb1.Rows.Count = 0 Then
                    XtraMessageBox.Show(ml_string(5568, "OTPREMNICA NE POSTOJI"), ml_string(5569, "OTKLJUČAVANJE OTPREMNICE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                ElseIf tb1.Rows(0).Item("Zakljuceno") = False Then
                    XtraMessageBox.Show(ml_string(5570, "NE ZAKLJUČENU OTPREMNICU NE MOŽETE OTKLJUČATI"), ml_string(5569, "OTKLJUČAVANJE OTPREMNICE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                ElseIf tb1.Rows(0).Item("Storno") = True Then
                    XtraMessageBox.Show(ml_string(5571, "STORNIRANU OTPREMNICU NE MOŽETE OTKLJUČATI"), ml_string(5569, "OTKLJUČAVANJE OTPREMNICE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                ElseIf tb1.Rows(0).Item("VPRID") > 0 Then
                    XtraMessageBox.Show(ml_string(5572, "OTPREMNICA JE GENERIRANA AUTOMATSKI S RAČUNOM !") & vbCrLf & vbCrLf & ml_string(5573, "NE MOŽETE MIJENJATI OTPREMNICU"), ml_string(5144, "RAČUN"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                ElseIf tb1.Rows(0).Item("IDIsporuke") <> 0 Then
                    Dim tb4 As DataTable = SelectResult("Select Status from Isporuke where ID=" & tb1.Rows(0).Item("IDIsporuke"), , True)
                    If tb4.Rows(0).Item("Status") <> 1 Then
                        XtraMessageBox.Show(ml_string(5574, "OTPREMNICA JE VEZANA ZA DOKUMENT ISPORUKE - OTPREMNICU NE MOŽETE OTKLJUČATI"), ml_string(5569, "OTKLJUČAVANJE OTPREMNICE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If

            End If

            'Provjeriti da li postoji zaključena inventura sa istim datumom ili kasnije
            tb2 = SelectResult(" Select ID, DatumZaklj from InventuraG where MT=" & cboMT.SelectedValue & " and VrstaSkladista='U' and VrstaInventure=1 and Zakljuceno=1 and Storno=0 " & " and DatumZaklj >= '" & Format(tb1.Rows(0).Item("DatumZaklj"), "yyyy-MM-dd HH:mm:ss") & "'", , True)

            ' The date in the query above is formatted with hours, minutes and seconds, so a
            ' stocktake closed later on the same day still matches. idInventura becomes -1 when
            ' nothing matches, otherwise the first row's ID.
            If tb2.Rows.Count = 0 Then
                idInventura = -1
            Else
                idInventura = tb2.Rows(0).Item("ID")
            End If

            ' Only more than one matching stocktake stops the unlock. Zero or exactly one lets the
            ' checks continue.
            If tb2.Rows.Count > 1 Then
                If chkOtpremnica.Checked = False Then
                    XtraMessageBox.Show(ml_string(4136, "POSTOJI VIŠE OD JEDNA INVENTURA !") & vbCrLf & ml_string(5575, "VP RAČUN JE NEMOGUĆE OTKLJUČATI"), ml_string(5565, "OTKLJUČAVANJE VP RAČUNA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    XtraMessageBox.Show(ml_string(4136, "POSTOJI VIŠE OD JEDNA INVENTURA !") & vbCrLf & ml_string(5576, "OTPREMNICU JE NEMOGUĆE OTKLJUČATI"), ml_string(5569, "OTKLJUČAVANJE OTPREMNICE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

                Exit Sub
            End If

            ' Lock dates come newest first, so row 0 holds the latest lock for this location.
            tb3 = SelectResult("Select LockDatum from Lock where MT=" & cboMT.SelectedValue & " order by LockDatum DESC", , True)

            If tb3.Rows.Count > 0 Then
                ' Equality counts as locked. A lock date exactly equal to the document's
                ' DatumZaklj blocks the unlock, just as a later one does.
                If tb3.Rows(0).Item("LockDatum") >= tb1.Rows(0).Item("DatumZaklj") Then
                    If chkOtpremnica.Checked = False Then
                        XtraMessageBox.Show(ml_string(5577, "POSLOVNI PERIOD U KOJEM SE VP RAČUN NALAZI JE ZAKLJUČAN") & vbCrLf & ml_string(5575, "VP RAČUN JE NEMOGUĆE OTKLJUČATI"), ml_string(5565, "OTKLJUČAVANJE VP RAČUNA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        XtraMessageBox.Show(ml_string(5578, "POSLOVNI PERIOD U KOJEM SE OTPREMNICA NALAZI JE ZAKLJUČAN") & vbCrLf & ml_string(5576, "OTPREMNICU JE NEMOGUĆE OTKLJUČATI"), ml_string(5569, "OTKLJUČAVANJE OTPREMNICE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If

                    Exit Sub
                End If
            End If

            izraz = ""
            Dim rezultat As DialogResult

            ' Confirmation is asked only after every check has passed, so a Yes goes straight to
            ' the updates.
            rezultat = XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3367, "OTKLJUČAVANJE DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            If rezultat = Windows.Forms.DialogResult.No Then Exit Sub

            ' The statements below are not wrapped in a transaction. If a later step throws, the
            ' earlier updates stay applied and the Catch shows only the generic message.
            cmm = New SqlClient.SqlCommand("", myConnection)

            If chkOtpremnica.Checked = False Then

                ' Each reopening also sets SmartCommStatus to 1 on the rows it changes.
                izraz = " UPDATE VPRGlava SET Zakljuceno = 0, SmartCommStatus=1 where ID = " & nudID.Value
                cmm.CommandText = izraz
                cmm.ExecuteNonQuery()

                ' This also reopens every delivery note generated from this invoice. It is the
                ' counterpart of the VPRID check in the delivery-note branch.
                izraz = " UPDATE OtpremnicaG SET Zakljuceno = 0, SmartCommStatus=1 where VPRID = " & nudID.Value
                cmm.CommandText = izraz
                cmm.ExecuteNonQuery()

                ' SrediUREIRE runs only on the invoice path, after both updates. It is given the
                ' form's current field values (year of dtpDatum, number, partner, dates), not
                ' values read back from the database.
                SrediUREIRE(cboMT.SelectedValue, Year(dtpDatum.Value), nudBroj.Value, 1, nudIDPartner.Value, dtpDatum.Value, dtpDospijece.Value, 0, 0, False, "", True)

                Poruka(ml_string(5579, "RAČUN USPJEŠNO OTKLJUČAN"))
                System.Windows.Forms.Application.DoEvents()
            Else

                izraz = " UPDATE OtpremnicaG SET Zakljuceno = 0, SmartCommStatus=1 where ID = " & nudIDOtpremnice.Value
                cmm.CommandText = izraz
                cmm.ExecuteNonQuery()

                Poruka(ml_string(5580, "OTPREMNICA USPJEŠNO OTKLJUČANA"))
                System.Windows.Forms.Application.DoEvents()

            End If

            tb1 = Nothing
            tb2 = Nothing
            tb3 = Nothing

            ' PostaviRacun is called on both paths once the updates and the success message are
            ' done.
            PostaviRacun()

        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3373, "GREŠKA PRI OTKLJUČAVANJU DOKUMENTA"), ml_string(3382, "GREŠKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' The whole validation is skipped while btnZakljuci is disabled. The checks run in order: year
    ''' mismatch (warning only), locked period, open stocktake on the same day, then closed
    ''' stocktake.
    ''' </summary>
    Private Sub dtpDatum_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDatum.LostFocus

        Dim tb1 As DataTable

        If btnZakljuci.Enabled = False Then Exit Sub

        ' A year mismatch only warns. Execution continues with the lock check and the date is not
        ' changed.
        If Year(dtpDatum.Value) <> nudGodina.Value Then
            XtraMessageBox.Show(ml_string(3331, "UPISANI DATUM NE ODGOVARA UPISANOJ GODINI!"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' LockPeriod is a form-level field, so other members see the result of this last check.
        LockPeriod = PostojiLock(dtpDatum.Value, cboMT.SelectedValue)

        If LockPeriod = True Then

            XtraMessageBox.Show("Datum je u zaključanom periodu", "Provjera zaključanog perioda", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The picker is reset to Now and focused again. The new value is checked only when
            ' focus leaves again and this handler fires once more.
            dtpDatum.Value = Now
            dtpDatum.Focus()

            Exit Sub
        End If

        tb1 = Nothing

        'provjera da li postoji neka nezakljucena inventura
        tb1 = SelectResult("Select ID,Datum from InventuraG where MT=" & cboMT.SelectedValue & " and VrstaSkladista='U' and Zakljuceno=0 and Storno=0" & " and CAST(FLOOR(CAST(Datum AS FLOAT)) AS datetime) ='" & Format(Me.dtpDatum.Value, "yyyy-MM-dd") & "' and VrstaInventure=1 order by Datum DESC", , True)

        ' The query's CAST(FLOOR(CAST(Datum AS FLOAT))) drops the time of day from Datum, so the
        ' match is by calendar day against the picker's yyyy-MM-dd value. A stocktake recorded at
        ' 14:30 on the chosen day therefore matches.
        If tb1.Rows.Count > 0 Then

            XtraMessageBox.Show(ml_string(4176, "POSTOJI PRIPREMLJENA NEZAKLJUČENA INVENTURA ZA ODABRANI DATUM!") & vbCrLf & vbCrLf & ml_string(5581, "RAČUN ILI OTPREMNICA NE MOGU BITI ISTOG DATUMA KAO I INVENTURA!"), ml_string(4178, "PROVJERA DATUMA"), MessageBoxButtons.OK, MessageBoxIcon.Warning)

            ' The date moves forward by exactly one day. The next LostFocus re-runs every check
            ' against that day, so a lock or another stocktake there is caught then.
            dtpDatum.Value = DateAdd(DateInterval.Day, 1, dtpDatum.Value)
            dtpDatum.Focus()

        Else

            ' mPostojiInventura is also a form-level field, written on each pass that gets this
            ' far.
            mPostojiInventura = PostojiInventura(dtpDatum.Value, cboMT.SelectedValue, "U")

            If mPostojiInventura = True Then

                XtraMessageBox.Show("Datum zaključenja dokumenta ne može biti prije već zaključene inventure!", "Provjera da li postoji zaključena inventura", MessageBoxButtons.OK, MessageBoxIcon.Information)
                dtpDatum.Value = Now
                dtpDatum.Focus()

            Else


            End If
        End If

    End Sub


    ''' <summary>
    ''' This needs two confirmations. A No on the second opens frmInventuraSKasa to review items
    ''' already pulled, with no transfer. Otherwise the RTModel setting picks the transfer: any
    ''' value other than "2" runs an external program, "2" copies Dok.txt from the device over RAPI,
    ''' and then a model-specific import runs.
    ''' </summary>
    Private Sub btnUcitaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUcitaj.Click
        Dim Status As Boolean

        If SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") = False Then Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!")) : System.Windows.Forms.Application.DoEvents() : Exit Sub

        ' Unlike the unlock handler, this fiscal-day check does not depend on any setting.
        If ZBO_Z(cboMT.SelectedValue) = Nothing Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If

        Dim rezultat As DialogResult

        rezultat = XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(4115, "Povlačenje podataka s RT-a."), MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If rezultat = Windows.Forms.DialogResult.No Then Exit Sub

        rezultat = XtraMessageBox.Show(ml_string(4116, "Za povlačenje sa RT-a kliknite DA") & vbCrLf & vbCrLf & ml_string(4117, "Za pregled već povučenih artikala sa RT-a kliknite NE"), ml_string(4118, "ARTIKLI SA RT-a"), MessageBoxButtons.YesNo, MessageBoxIcon.Information)

        If rezultat = Windows.Forms.DialogResult.No Then
            Me.Cursor = Cursors.Default
            ' RTVrstaDokumenta 8 and RTMT are set before frmInventuraSKasa is shown, both here and
            ' after a successful import.
            RTVrstaDokumenta = 8
            RTMT = cboMT.SelectedValue
            frmInventuraSKasa.chkKonsignacija.Checked = chkKonsignacija.Checked
            frmInventuraSKasa.MdiParent = frmGlavniForm
            frmInventuraSKasa.Show()
            Exit Sub
        End If

        ' The RAPI object is created for every model and disposed at End Using, including on each
        ' Exit Sub inside the block.
        Using rapi1 As New OpenNETCF.Desktop.Communication.RAPI

        Dim TaskName As String

        Dim TaskPath As String

        Dim RTProgramString As String

        If GetSetting("Bratenex", "OM", "RTModel", "0") <> "2" Then


            RTProgramString = GetSetting("Bratenex", "OM", "RTProgram", "C:\")

            Try
                ' With Wait set to True the handler blocks until the hidden external program ends.
                ' A launch failure shows the exception text and ends the handler before any
                ' import.
                Shell(RTProgramString, AppWinStyle.Hide, True)
            Catch ex As Exception
                XtraMessageBox.Show(ml_string(3382, "GREŠKA") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

        ElseIf GetSetting("Bratenex", "OM", "RTModel", "0") = "2" Then

            poruka_radim(False, ml_string(4119, "PRIČEKAJTE POVLAČIM PODATKE SA TERMINALA..."), "")

            System.Windows.Forms.Application.DoEvents()

            ' TaskName is the local destination under mSmartOfficeTalvenor and TaskPath is the
            ' file on the device. The copy below overwrites an existing local file.
            TaskName = mSmartOfficeTalvenor & "\PT-90\GET\Dok.txt"
            TaskPath = "\SmartHandy\SYNC\SEND\Dok.txt"

            Try

                'Connect to PT-90
                If rapi1.DevicePresent = True Then

                    rapi1.Connect()

                    ' A failed connection is thrown into the Catch, so it takes the same error
                    ' path as a failed copy.
                    If rapi1.Connected = True Then

                        rapi1.CopyFileFromDevice(TaskName, TaskPath, True)
                    Else
                        Throw New Exception(ml_string(4120, "TERMINAL NIJE PRIKLJUČEN NA RAČUNALO !"))
                    End If
                Else
                    ' With no device present, the message stays for two seconds, the wait window
                    ' closes, and no import is attempted.
                    poruka_radim(False, ml_string(4120, "TERMINAL NIJE PRIKLJUČEN NA RAČUNALO !"), "")
                    System.Windows.Forms.Application.DoEvents()
                    System.Threading.Thread.Sleep(2000)
                    poruka_radim(True, "", "")
                    Exit Sub
                End If

                poruka_radim(True, "", "")

                XtraMessageBox.Show(ml_string(4121, "PODACI UREDNO POVUČENI !"), ml_string(4122, "POVLAČENJE PODATAKA SA RT-a"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                System.Windows.Forms.Application.DoEvents()

                ' The device file is deleted only after a successful copy. If the delete throws,
                ' the Catch reports failure and exits before the import, even though the file was
                ' already copied.
                rapi1.DeleteDeviceFile(TaskPath)

                XtraMessageBox.Show(ml_string(4123, "DATOTEKA Dok.txt NA TERMINALU USPJEŠNO OBRISANA !"), ml_string(4122, "POVLAČENJE PODATAKA SA RT-a"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                System.Windows.Forms.Application.DoEvents()

            Catch ex As Exception

                poruka_radim(True, "", "")

                XtraMessageBox.Show(ml_string(4124, "GREŠKA - PODACI NISU POVUČENI !") & vbCrLf & ex.Message, ml_string(4125, "SLANJE PODATAKA NA RT"), MessageBoxButtons.OK, MessageBoxIcon.Error)

                Exit Sub

            End Try

        End If

        ' Both transfer paths reach this question: models other than "2" after the external
        ' program, and model "2" after the copy.
        rezultat = XtraMessageBox.Show(ml_string(4126, "ŽELITE LI UČITATI PODATKE?"), ml_string(4127, "UČITAVANJE SA RT-A"), MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If rezultat = Windows.Forms.DialogResult.No Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        Status = False

        ' For model "0", RTVerzija "2" selects FormulaF734 and any other value selects
        ' FormulaNova. An RTModel value outside "0" to "3" leaves Status False and takes the error
        ' branch.
        If GetSetting("Bratenex", "OM", "RTModel", "0") = "0" Then
            If GetSetting("Bratenex", "OM", "RTVerzija", "1") = "2" Then
                Status = FormulaF734(cboMT.SelectedValue)
            Else
                Status = FormulaNova(cboMT.SelectedValue)
            End If

        ElseIf GetSetting("Bratenex", "OM", "RTModel", "0") = "1" Then
            Status = ZebexPDL20(cboMT.SelectedValue)
        ElseIf GetSetting("Bratenex", "OM", "RTModel", "0") = "2" Then
            Status = Argox_PT90(cboMT.SelectedValue)
            ' The device directory is created only after a successful model "2" import, while
            ' rapi1 is still in scope.
            If Status = True Then rapi1.CreateDeviceDirectory("\SmartHandy\SYNC\BRISI")
        ElseIf GetSetting("Bratenex", "OM", "RTModel", "0") = "3" Then
            Status = Cipherlab8200(cboMT.SelectedValue)
        End If

        If Status = True Then

            Me.Cursor = Cursors.Default

            XtraMessageBox.Show(ml_string(4128, "Podaci s RT-a uspješno preneseni ! "), ml_string(2640, "Otpremnica"), MessageBoxButtons.OK, MessageBoxIcon.Information)

            RTVrstaDokumenta = 8
            RTMT = cboMT.SelectedValue

            ' Unlike the review path, this path passes the partner ID and does not set MdiParent
            ' before showing the form.
            frmInventuraSKasa.IDPartner = nudIDPartner.Value
            frmInventuraSKasa.chkKonsignacija.Checked = chkKonsignacija.Checked
            frmInventuraSKasa.Show()
        Else
            Me.Cursor = Cursors.Default
            XtraMessageBox.Show(ml_string(5582, "Greška pri kreiranju otpremnice s podacima iz RT-a. "), ml_string(5583, "RT Otpremnica"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' The cursor is restored for both outcomes, after the branch-specific resets above.
        Me.Cursor = Cursors.Default
        End Using

    End Sub

    Private Sub txtNazivArtikla_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNazivArtikla.TextChanged

    End Sub

    Private Sub dtpDatum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatum.ValueChanged

    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    Private Sub cboIsporuka_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIsporuka.GotFocus

    End Sub

    Private Sub cboIsporuka_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboIsporuka.KeyDown
        ' Key code 13 is Enter. Sending Tab moves focus to the next control, and the same pattern
        ' repeats for the other combo boxes below.
        If e.KeyCode = 13 Then SendKeys.Send(vbTab)
    End Sub

    Private Sub cboIsporuka_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIsporuka.LostFocus

    End Sub

    Private Sub cboIsporuka_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboIsporuka.SelectedIndexChanged

        ' Rate and currency are filled only in invoice mode and only while the status label is
        ' empty or exactly matches the localized not-closed text from ml_string(92).
        If chkOtpremnica.Checked = False And (lblStatusDok.Text = "" Or lblStatusDok.Text = ml_string(92, "DOKUMENT NIJE ZAKLJUČEN !")) Then

            ' The left join keeps the delivery row even without a matching country. The rate is
            ' aliased tecaj and the country ID moneta, which becomes the selected currency value.
            Dim tb As DataTable = SelectResult("Select tecajHRK as tecaj,drzave.id moneta  from isporuke left join drzave on isporuke.IDDrzave=drzave.id  where isporuke.id=" & cboIsporuka.SelectedValue, , True)

            If tb IsNot Nothing Then
                If tb.Rows.Count > 0 Then

                    nudTecaj.Value = CDec(tb.Rows(0).Item("tecaj"))
                    cboValuta.SelectedValue = tb.Rows(0).Item("moneta")

                End If
            End If

        End If

    End Sub

    Private Sub cboOslobodjenja_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOslobodjenja.GotFocus

    End Sub

    Private Sub cboOslobodjenja_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboOslobodjenja.KeyDown
        ' Same Enter-to-Tab behaviour as the delivery combo box above.
        If e.KeyCode = 13 Then SendKeys.Send(vbTab)
    End Sub

    Private Sub cboOslobodjenja_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOslobodjenja.LostFocus

    End Sub

    Private Sub cboMTDrugeDrzave_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMTDrugeDrzave.GotFocus

    End Sub

    Private Sub cboMTDrugeDrzave_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMTDrugeDrzave.KeyDown
        ' Same Enter-to-Tab behaviour as the other combo boxes in this file.
        If e.KeyCode = 13 Then SendKeys.Send(vbTab)
    End Sub
End Class
