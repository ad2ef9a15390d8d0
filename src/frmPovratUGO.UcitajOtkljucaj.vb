' Pulls scanned items from a hand-held terminal into a return document, edits that document's
' header, and unlocks a closed return. It also keeps the year, document number and date fields
' consistent with each other. Most actions first check that the selected location may use this
' database, and that the fiscal day is open while the Lorraren setting is "0". The terminal import
' copies or collects the terminal file, then hands parsing to a routine chosen by the RTModel
' setting, then opens frmInventuraSKasa. Unlocking is refused when the return is open or
' cancelled, when more than one inventory follows it, or when the latest period lock covers it.
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient

Partial Public Class frmPovratUGO
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Result of the last period-lock check made when the date field lost focus; True means the
    ''' chosen date lies in a locked period.
    ''' </summary>
    Dim LockPeriod As Boolean = False
    ''' <summary>
    ''' Stays False until the form is first shown, so value changes made while loading skip the year
    ''' warnings.
    ''' </summary>
    Private mFormLoaded As Boolean = False
    ''' <summary>
    ''' Result of the last check for a closed inventory made when the date field lost focus.
    ''' </summary>
    Private mPostojiInventura As Boolean = False

#Region "CONTROL"
    ''' <summary>
    ''' Runs in two stages, each with its own confirmation: first the terminal data is fetched, then
    ''' it is parsed into a return document.
    ''' </summary>
    Private Sub btnUcitaj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUcitaj.Click
        ' The same location check guards every action on this form, so that documents are only
        ' made on the database allowed for the location.
        If Not modVI_Postavke.SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") Then
            modSmartOffice.Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        ' The fiscal-day check applies only while Lorraren is "0", which is also the default when
        ' the setting is missing.
        If (GetSetting("Bratenex", "OM", "Lorraren", "0") = "0") Then
            ' In VB a string compared to vbNullString is equal when it is Nothing or empty, so
            ' either result counts as a closed fiscal day.
            If ZBO_Z(cboMT.SelectedValue) = vbNullString Then
                modSmartOffice.Poruka(MLString.ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If
        End If

        If XtraMessageBox.Show(MLString.ml_string(3349, "Jeste li sigurni ?"), MLString.ml_string(4115, "Povlačenje podataka s RT-a."), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        ' The RAPI object is created for every model but is only used for model "2"; the Using
        ' block disposes it on every Exit Sub path.
        Using rtRT As New OpenNETCF.Desktop.Communication.RAPI
        ' Any model other than "2" runs the external program named in RTProgram and waits for it
        ' to finish.
        If GetSetting("Bratenex", "OM", "RTModel", "0") <> "2" Then
            Dim myFileRT As String = GetSetting("Bratenex", "OM", "RTProgram", "C:\")
            Try
                ' Wait=True with timeout -1 blocks this form until the program exits, with no time
                ' limit, so the file it writes is complete before parsing.
                Shell(myFileRT, AppWinStyle.Hide, True, -1)
            Catch ex As Exception
                XtraMessageBox.Show(MLString.ml_string(3382, "GREŠKA") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        ElseIf GetSetting("Bratenex", "OM", "RTModel", "0") = "2" Then
            modSmartOffice.poruka_radim(False, MLString.ml_string(4119, "PRIČEKAJTE POVLAČIM PODATKE SA TERMINALA..."), "")
            Application.DoEvents()

            ' The local file path comes first and the device file path second, matching the
            ' argument order of CopyFileFromDevice used below.
            Dim nazivDat As String = mSmartOfficeTalvenor & "\PT-90\GET\Dok.txt"
            Dim targetPath As String = "\SmartHandy\SYNC\SEND\Dok.txt"
            Try
                ' A missing terminal shows a notice for two seconds and ends the import; a
                ' terminal that is present but fails to connect raises an exception that lands in
                ' the Catch below.
                If (rtRT.DevicePresent) Then
                    rtRT.Connect()
                    If (rtRT.Connected) Then
                        rtRT.CopyFileFromDevice(nazivDat, targetPath, True)
                    Else
                        Throw New InvalidOperationException()
                    End If
                Else
                    modSmartOffice.poruka_radim(False, MLString.ml_string(4120, "TERMINAL NIJE PRIKLJUČEN NA RAČUNALO !"), "")
                    Application.DoEvents()
                    System.Threading.Thread.Sleep(2000)
                    modSmartOffice.poruka_radim(True, "", "")
                    Exit Sub
                End If
                modSmartOffice.poruka_radim(True, "", "")
                XtraMessageBox.Show(MLString.ml_string(4121, "PODACI UREDNO POVUČENI !"), MLString.ml_string(4122, "POVLAČENJE PODATAKA SA RT-a"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Application.DoEvents()
                ' The file on the device is deleted only after the copy succeeded and was
                ' confirmed, so a failed copy leaves it on the terminal for another try.
                rtRT.DeleteDeviceFile(targetPath)
                XtraMessageBox.Show(MLString.ml_string(4123, "DATOTEKA Dok.txt NA TERMINALU USPJEŠNO OBRISANA !"), MLString.ml_string(4122, "POVLAČENJE PODATAKA SA RT-a"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Application.DoEvents()
            Catch ex As Exception
                modSmartOffice.poruka_radim(True, "", "")
                XtraMessageBox.Show(MLString.ml_string(4124, "GREŠKA - PODACI NISU POVUČENI !") & vbCrLf & ex.Message, MLString.ml_string(4125, "SLANJE PODATAKA NA RT"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

        End If

        ' Declining here keeps the fetched file but makes no document.
        If XtraMessageBox.Show(MLString.ml_string(4126, "ŽELITE LI UČITATI PODATKE?"), MLString.ml_string(4127, "UČITAVANJE SA RT-A"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        Dim Uspjesno As Boolean
        '--------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
        '1. ucitati iz datoteke podatke sa Rt-a i napraviti OBRNUTI dokument povrat s njima

        Uspjesno = False
        ' Model "0" picks its parser by RTVerzija ("2" or anything else), while models "1" to "3"
        ' each have their own parser. Any other model value leaves Uspjesno False and ends in the
        ' error message.
        If GetSetting("Bratenex", "OM", "RTModel", "0") = "0" Then
            If GetSetting("Bratenex", "OM", "RTVerzija", "1") = "2" Then
                Uspjesno = FormulaF734(cboMT.SelectedValue)
            Else                ' NOVI RT-ovi
                Uspjesno = FormulaNova(cboMT.SelectedValue)
            End If

        ElseIf GetSetting("Bratenex", "OM", "RTModel", "0") = "1" Then
            Uspjesno = ZebexPDL20(cboMT.SelectedValue)
        ElseIf GetSetting("Bratenex", "OM", "RTModel", "0") = "2" Then
            Uspjesno = Argox_PT90(cboMT.SelectedValue)
            ' posto je sve uspješno obradjeno, dati naredbu za brisanje dokumenata sa RT-a
            If Uspjesno Then
                ' Reuses the connection opened in the fetch stage, because RTModel "2" is the only
                ' path that connected.
                rtRT.CreateDeviceDirectory("\SmartHandy\SYNC\BRISI")
            End If
        ElseIf GetSetting("Bratenex", "OM", "RTModel", "0") = "3" Then
            Uspjesno = Cipherlab8200(cboMT.SelectedValue)
        End If


        If Uspjesno = True Then
            Me.Cursor = Cursors.Default
            XtraMessageBox.Show(MLString.ml_string(4128, "Podaci s RT-a uspješno preneseni ! "), MLString.ml_string(1997, "Povrat"), MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' The shared RTVrstaDokumenta and RTMT are set to the return kind and the chosen
            ' location before frmInventuraSKasa is shown.
            RTVrstaDokumenta = RTDokument.Povratnica
            RTMT = cboMT.SelectedValue
            frmInventuraSKasa.Show()
        Else
            Me.Cursor = Cursors.Default
            XtraMessageBox.Show(MLString.ml_string(4938, "Greška pri kreiranju povrata s podacima iz RT-a. "), MLString.ml_string(4939, "RT povrat"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Me.Cursor = Cursors.Default
        End Using
    End Sub

#Region "PRVI TAB"
    ''' <summary>
    ''' Selecting all text on focus lets the typed value replace the old one instead of being
    ''' appended.
    ''' </summary>
    Private Sub nudCijena_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudCijena.GotFocus
        'ova metoda označi sav text kada uzme focus control
        nudCijena.Select(0, Len(nudCijena.Text))
    End Sub
    ''' <summary>
    ''' Enter is turned into Tab so that keyboard entry moves on to the next field.
    ''' </summary>
    Private Sub nudCijena_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudCijena.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    ''' <summary>
    ''' Leaving the price or unit share field recalculates through Izracunaj, so the totals follow
    ''' each edited value.
    ''' </summary>
    Private Sub nudCijena_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudCijena.LostFocus
        Izracunaj()
    End Sub

    Private Sub nudCijena_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudCijena.ValueChanged
    End Sub

    Private Sub nudUdioJMJ_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudUdioJMJ.GotFocus
        nudUdioJMJ.Select(0, Len(nudUdioJMJ.Text))
    End Sub

    Private Sub nudUdioJMJ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudUdioJMJ.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub nudUdioJMJ_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudUdioJMJ.LostFocus
        Izracunaj()
    End Sub

    Private Sub nudUdioJMJ_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudUdioJMJ.ValueChanged

    End Sub

    Private Sub dgvPovratUGO_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPovratUGO.CellContentClick

    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    Private Sub cboMT_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedValueChanged

    End Sub

    ''' <summary>
    ''' The next free number is proposed for the new year before the mFormLoaded check, so it also
    ''' runs while the form is loading.
    ''' </summary>
    Private Sub nudGodina_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.ValueChanged
        PrikaziBrojDok()
        If Not mFormLoaded Then Exit Sub
        If nudGodina.Value <> Date.Now.Year Then
            ' Answering No returns focus to the year field but keeps the new value.
            If XtraMessageBox.Show(MLString.ml_string(3328, "Odabrana godina različita je od trenutne !!! ") & vbLf & MLString.ml_string(3329, "Želite li nastaviti ?"), MLString.ml_string(3330, "OPREZ"), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.No Then nudGodina.Select() : Exit Sub
        End If

        If Not Year(dtpDatum.Value) = nudGodina.Value Then XtraMessageBox.Show(MLString.ml_string(3331, "UPISANI DATUM NE ODGOVARA UPISANOJ GODINI!"), MLString.ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Each change of the number reloads the header and then the items of that return.
    ''' </summary>
    Private Sub nudBroj_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBroj.ValueChanged
        If nudSpremanje Then Exit Sub
        ' ovo zbog Rollback-a
        ' Poziv koji dovlači dokument kada je prešao "range" od min do max value
        PrikaziPovrat()
        PrikaziStavke()

    End Sub


    ''' <summary>
    ''' Setting nudBroj triggers nudBroj_ValueChanged, which loads the return with that number. Any
    ''' exception is swallowed and the previous number stays.
    ''' </summary>
    Private Sub PrikaziBrojDok()
        Try
            nudBroj.Value = ZadnjiPovrat() + 1
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Writes the partner, date and note from the screen into the PovratG row identified by
    ''' nudIDPov.
    ''' </summary>
    Private Sub btnUpdateGlave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdateGlave.Click
        If Not modVI_Postavke.SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") Then
            modSmartOffice.Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        Try
            If XtraMessageBox.Show(MLString.ml_string(3349, "Jeste li sigurni ?"), MLString.ml_string(4564, "Ažuriranje zaglavlja"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
            Dim myCommand As SqlCommand
            Dim myString As String = ""
            myCommand = New SqlCommand(myString, myConnection)
            ' Only the date part is written, as yyyy-MM-dd, so any time of day is dropped; the
            ' note is passed as a parameter.
            myString = "Update PovratG SET PartnerID=" & cboDobavljac.SelectedValue & " , Datum='" & Format(dtpDatum.Value, "yyyy-MM-dd") & "' , Napomena=@Napomena where ID=" & nudIDPov.Value
            myCommand.CommandText = myString
            myCommand.Parameters.AddWithValue("@Napomena", txtNapomena.Text)
            ' Runs on the shared myConnection, which must already be open; any error shows only a
            ' generic message and the exception text is dropped.
            myCommand.ExecuteNonQuery()
            nudBroj.Focus()
            modSmartOffice.Poruka(MLString.ml_string(3364, "ZAGLAVLJE DOKUMENTA USPJEŠNO AŽURIRANO"))
        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(4565, "Greška pri ažuriranju zaglavlja dokumenta."), MLString.ml_string(4953, "Ugostiteljski povrat"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Makes the checks in order: database guard, permission 270, fiscal day, the return's state,
    ''' later inventories, period lock, and then the user's confirmation. The first one that fails
    ''' ends the click.
    ''' </summary>
    Private Sub btnOtkljucaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOtkljucaj.Click

        If Not modVI_Postavke.SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") Then
            modSmartOffice.Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        Try
            'provjeravam da li imam pravo otljucati povrat
            If Not modSmartOffice.DozvolaOK(270, gUserID, True) Then Exit Sub
            ' Same fiscal-day rule as in the terminal import: it is checked only while Lorraren is
            ' "0".
            If (GetSetting("Bratenex", "OM", "Lorraren", "0") = "0") Then
                If ZBO_Z(cboMT.SelectedValue) = vbNullString Then
                    modSmartOffice.Poruka(MLString.ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                    Exit Sub
                End If
            End If
            Dim PostovjiInvetura As Long = 0
            Dim myTablePovrat As DataTable
            Dim myTableInventure As DataTable
            Dim myTableLock As DataTable
            '1. povuci povrat i uvijeriti se da li postoji
            myTablePovrat = modSmartOffice.SelectResult("Select Zakljuceno, Storno, DatumZaklj from PovratG where ID=" & nudIDPov.Value, Nothing, True)
            '2. ako ne postoji javiti i prekinuti radnju
            If myTablePovrat.Rows.Count = 0 Then XtraMessageBox.Show(MLString.ml_string(4940, "POVRAT NE POSTOJI"), MLString.ml_string(4941, "OTKLJUČAVANJE POVRATA"), MessageBoxButtons.OK, MessageBoxIcon.Information) : Exit Sub
            '3. ako je povrat otvoren - nema se što otključavati
            If myTablePovrat.Rows(0)("Zakljuceno") = False Then XtraMessageBox.Show(MLString.ml_string(4942, "NE ZAKLJUČENI POVRAT NE MOŽETE OTKLJUČATI"), MLString.ml_string(4941, "OTKLJUČAVANJE POVRATA"), MessageBoxButtons.OK, MessageBoxIcon.Information) : Exit Sub
            '4. ako je povrat storniran - nema se što otključavati
            If myTablePovrat.Rows(0)("Storno") = True Then XtraMessageBox.Show(MLString.ml_string(4943, "STORNIRANI POVRAT NE MOŽETE OTKLJUČATI"), MLString.ml_string(4941, "OTKLJUČAVANJE POVRATA"), MessageBoxButtons.OK, MessageBoxIcon.Information) : Exit Sub
            '5. povuci inventuru za slijedeceg datuma i MT-a
            myTableInventure = modSmartOffice.SelectResult(" Select ID, DatumZaklj from InventuraG where MT=" & cboMT.SelectedValue & " and VrstaSkladista='U' and VrstaInventure=1 and Zakljuceno=1 and Storno=0 " & _
                                                            " and DatumZaklj >= '" & Format(myTablePovrat.Rows(0)("DatumZaklj"), "yyyy-MM-dd HH:mm:ss") & "'", Nothing, True)
            '6. ako postoji više inventura, javiti korisniku i odbiti otključavanje
            If myTableInventure.Rows.Count > 1 Then XtraMessageBox.Show(MLString.ml_string(4136, "POSTOJI VIŠE OD JEDNA INVENTURA !") & vbCrLf & MLString.ml_string(4944, "POVRAT JE NEMOGUĆE OTKLJUČATI"), MLString.ml_string(4941, "OTKLJUČAVANJE POVRATA"), MessageBoxButtons.OK, MessageBoxIcon.Information) : Exit Sub
            '7. u protivnom provjerim da li je Lock za povrat aktivan - ako je već zaključan, odbiti zahtjev za otključavanje
            myTableLock = modSmartOffice.SelectResult("Select LockDatum from Lock where MT=" & cboMT.SelectedValue & " order by LockDatum DESC", Nothing, True)
            ' Rows are ordered by LockDatum descending, so only the latest lock is compared. A
            ' lock on the same moment as or after the return's closing time refuses the unlock.
            If myTableLock.Rows.Count > 0 Then
                If myTableLock.Rows(0)("LockDatum") >= myTablePovrat.Rows(0)("DatumZaklj") Then
                    XtraMessageBox.Show(MLString.ml_string(4945, "POSLOVNI PERIOD U KOJEM SE POVRAT NALAZI JE ZAKLJUČAN") & vbCrLf & MLString.ml_string(4944, "POVRAT JE NEMOGUĆE OTKLJUČATI"), MLString.ml_string(4941, "OTKLJUČAVANJE POVRATA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If

            If XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3367, "OTKLJUČAVANJE DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

            '8. inace otkljucati povrat
            If OtkljucajPovrat(nudIDPov.Value) Then
                modSmartOffice.Poruka(MLString.ml_string(4946, "POVRAT USPJEŠNO OTKLJUČAN"))
            Else
                modSmartOffice.Poruka(MLString.ml_string(4947, "POVRAT NIJE USPJEŠNO OTKLJUČAN"))
            End If
            ' After the unlock attempt, whatever its outcome, the header is reloaded so the screen
            ' shows the return's current state.
            myTablePovrat = Nothing
            myTableInventure = Nothing
            myTableLock = Nothing
            PrikaziPovrat()
        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(4948, "GREŠKA PRI OTKLJUČAVANJU POVRATA"), MLString.ml_string(4949, "DOKUMENT POVRATA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub nudNesukladno_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudNesukladno.GotFocus
        nudNesukladno.Select(0, Len(nudNesukladno.Text))
    End Sub

    Private Sub nudNesukladno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudNesukladno.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub nudNesukladno_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudNesukladno.LostFocus
    End Sub

    Private Sub nudNesukladno_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudNesukladno.ValueChanged
    End Sub

    ''' <summary>
    ''' Permission 315 is checked on every change of the box; with permission, the price field is
    ''' editable only while the box is checked.
    ''' </summary>
    Private Sub chkSlobodniUnosCijene_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSlobodniUnosCijene.CheckedChanged
        If Not modSmartOffice.DozvolaOK(315, gUserID, True) Then Exit Sub
        If chkSlobodniUnosCijene.Checked Then
            nudCijena.Enabled = True
        Else
            nudCijena.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Checks the date only while the document can still be closed; the order is year warning,
    ''' period lock, database guard, then inventory.
    ''' </summary>
    Private Sub dtpDatum_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDatum.LostFocus
        ' A year mismatch is only a notice; the date is kept.
        If Not btnZakljuci.Enabled Then Exit Sub
        If Not Year(dtpDatum.Value) = nudGodina.Value Then XtraMessageBox.Show(MLString.ml_string(3331, "UPISANI DATUM NE ODGOVARA UPISANOJ GODINI!"), MLString.ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' A date inside a locked period is replaced by the current time and focus returns to the
        ' field, so the user has to pick again.
        LockPeriod = PostojiLock(dtpDatum.Value, cboMT.SelectedValue)
        If LockPeriod Then
            XtraMessageBox.Show(MLString.ml_string(3574, "Datum je u zaključanom periodu"), MLString.ml_string(3575, "Provjera zaključanog perioda"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            dtpDatum.Value = Date.Now
            dtpDatum.Focus()
            Exit Sub
        End If
        If Not modVI_Postavke.SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") Then
            modSmartOffice.Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        ' Header updates are allowed once the date has passed the lock and database checks.
        btnUpdateGlave.Enabled = True
        ' The inventory check covers warehouse kind "U"; a date before a closed inventory is
        ' replaced by the current time.
        mPostojiInventura = PostojiInventura(dtpDatum.Value, cboMT.SelectedValue, "U")
        If mPostojiInventura Then
            XtraMessageBox.Show(MLString.ml_string(4167, "Datum zaključenja dokumenta ne može biti prije već zaključene inventure!"), MLString.ml_string(4168, "Provjera da li postoji zaključena inventura"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            dtpDatum.Value = Date.Now
            dtpDatum.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub btnInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfo.Click
        If Not modVI_Postavke.SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") Then
            modSmartOffice.Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        INFOdokumenta("PovratG", nudIDPov.Value)
    End Sub

    ''' <summary>
    ''' The first Escape clears a non-empty EAN field and puts the cursor back in it; Escape on an
    ''' empty field closes the form.
    ''' </summary>
    Private Sub frmPovratUGO_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If txtEAN.Text <> "" Then
                txtEAN.Clear()
                txtEAN.Select()
            Else
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the location and supplier lists, selects the default location, and then, if the fiscal
    ''' day is open, sets the year and date.
    ''' </summary>
    Private Sub frmPovratUGO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' User ID 99999999 sees every location; the group by removes duplicates from MTOper.
        cboMT.DataSource = SelectResult("Select mt.MT,NazivMT from MT inner join MTOper on mt.mt = mtoper.MT where MTOper.IDOper = " & gUserID & " or " & gUserID & " = 99999999 group by mt.mt, nazivmt order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        cboDobavljac.DataSource = SelectResult("Select ID,NazivTvrtke from Adresar WHERE Dobavljac=1 order by NazivTvrtke", Nothing, True)
        cboDobavljac.DisplayMember = "NazivTvrtke"
        cboDobavljac.ValueMember = "ID"

        ' Val turns a non-numeric DefMT into 0, which then selects no matching location.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        ' On a closed fiscal day the year and date keep their designer values, as btnBrisi and
        ' btnZakljuci refuse to work then.
        If GetSetting("Bratenex", "OM", "Lorraren", "0") = "0" Then
            ' Returning here leaves mFormLoaded False until Shown; the year, date and proposed
            ' number are then not set.
            If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If
        End If

        ' The year comes from the fiscal day, the date from the clock; setting the year proposes
        ' the next return number.
        nudGodina.Value = ZBO_Datum(cboMT.SelectedValue).Year
        dtpDatum.Value = Date.Now
        ' Called again because setting the year does not raise ValueChanged when the value is
        ' unchanged.
        PrikaziBrojDok()
    End Sub

    ''' <summary>
    ''' Shown is raised after Load completes, so the year warnings become active only once the user
    ''' can interact.
    ''' </summary>
    Private Sub frmPovratUGO_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        mFormLoaded = True
    End Sub

#End Region

    Private Sub dtpDatum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatum.ValueChanged

    End Sub

#End Region

    ''' <summary>
    ''' Localizer.Active is a shared static setting, so assigning MsgBoxLocalizer here affects
    ''' DevExpress text in every form, not just this one.
    ''' </summary>
    Public Sub New()

        'poziv koji radi kao constructor
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer

        'dodaj sve inicijalizacije ispod ove linije
        'pošto je constructor uvek prvi
    End Sub
End Class
