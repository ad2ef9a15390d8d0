' Reads loyalty card numbers from an RFID reader on a serial port, deletes loyalty cards from the
' database, and wires small keyboard and selection behaviours for the form's editors and grids.
' OpenMySerialPort configures and opens COMPort. SerialInput then receives data on the port's
' background thread and hands it with BeginInvoke to ProcessSerialData on the UI thread, which
' fills txtKartica and closes the port. The registry setting RFIDCitac chooses between two reader
' protocols throughout: value "5" means raw big-endian UTF-16 bytes, and any other value means
' text lines with command and event keywords. btnBrisi_Click checks the main database and the
' Aplikacija setting before ObrisiKarticu normalises the card number and removes the card.
Imports System.IO.Ports
Imports System.Threading
Imports System.Data.SqlClient
Imports System.Text
Imports Microsoft.Office.Interop
Imports System.Windows.Forms.Application
Imports DevExpress.XtraEditors

Partial Public Class frmLoyalityCard
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Callers must open the port again after each read, because ProcessSerialData closes it once a
    ''' card number is handled. A port that is already open is first closed with RTS and DTR
    ''' dropped, then DoEvents runs and a 200 ms pause passes before the port settings are changed.
    ''' </summary>
    Public Sub OpenMySerialPort(ByVal portname As String, ByVal portspeed As Integer)
        If COMPort.IsOpen Then
            COMPort.RtsEnable = False
            COMPort.DtrEnable = False
            COMPort.Close()
            System.Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(200)
        End If
        COMPort.PortName = portname
        COMPort.BaudRate = portspeed
        ' The 2000 ms read timeout bounds the blocking ReadLine in SerialInput; a line that never
        ' ends makes ReadLine throw, and that exception is swallowed there.
        COMPort.WriteTimeout = 2000
        COMPort.ReadTimeout = 2000
        ' In mode "5" the port decodes text as big-endian UTF-16, matching the decoding that
        ' SerialInput and ProcessSerialData apply to that reader's bytes.
        If GetSetting("Bratenex", "OM", "RFIDCitac", "0") = "5" Then
            COMPort.Encoding = System.Text.Encoding.BigEndianUnicode
        End If
        ' An open failure is only reported; IsOpen then stays False, so the break pulse and the
        ' command below are skipped.
        Try
            COMPort.Open()
        Catch e As Exception
            MsgBox(e.Message)

        End Try
        If COMPort.IsOpen Then
            ' Raises RTS and DTR and sends a break whose length shrinks with the baud rate: at
            ' 9600 baud CInt(11000 / 9600 + 2) = CInt(3.15) = 3 ms, and at 1200 baud CInt(9.17 +
            ' 2) = 11 ms.
            COMPort.RtsEnable = True
            COMPort.DtrEnable = True
            COMPort.BreakState = True
            System.Threading.Thread.Sleep(CInt(11000 / COMPort.BaudRate + 2))
            COMPort.BreakState = False
        End If
        ' Only the line-based reader is sent CMD_OC_ON. ProcessSerialData ignores its reply
        ' ACK_CMD_OC_ON without closing the port, so the port stays open for the card event that
        ' follows.
        If COMPort.IsOpen AndAlso GetSetting("Bratenex", "OM", "RFIDCitac", "0") <> "5" Then COMPort.WriteLine("CMD_OC_ON")
    End Sub

    ''' <summary>
    ''' A failure to close is shown in a message box rather than thrown, so callers such as
    ''' ProcessSerialData always continue past this call.
    ''' </summary>
    Public Sub CloseMySerialPort()
        Try
            If COMPort.IsOpen Then COMPort.Close()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, ml_string(4505, "Greška pri zatvaranju COM porta za RFID čitač"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Runs on the serial port's worker thread, so results reach the form only through BeginInvoke,
    ''' which queues ProcessSerialData on the UI thread and returns at once. Any exception,
    ''' including a ReadLine timeout, is swallowed and that data is dropped.
    ''' </summary>
    Public Sub SerialInput(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles COMPort.DataReceived
        Try
            If GetSetting("Bratenex", "OM", "RFIDCitac", "0") = "5" Then
                ' The 1000 ms pause lets the reader's whole frame arrive so that one Read call can
                ' take all of it.
                Threading.Thread.Sleep(1000)
                Dim serBuffer As New List(Of Byte)()
                Dim objLock = New Object()
                Dim reset = New AutoResetEvent(False)
                Dim str As String = ""
                ' BytesToRead is sampled once; bytes arriving after this point are left for a
                ' later DataReceived event.
                Dim bytes As Integer = COMPort.BytesToRead
                If bytes > 0 Then
                    Dim buffer As Byte() = New Byte(bytes - 1) {}
                    Try
                        bytes = COMPort.Read(buffer, 0, buffer.Length)
                        ' Read may return fewer bytes than requested, so the buffer is trimmed to
                        ' the count actually read before decoding.
                        If bytes < buffer.Length Then Array.Resize(buffer, bytes)
                        SyncLock objLock
                            serBuffer.AddRange(buffer)
                        End SyncLock
                        reset.Set()
                        str = System.Text.Encoding.BigEndianUnicode.GetChars(serBuffer.ToArray, 0, buffer.Length)
                        ' Frames shorter than 11 bytes are discarded without reaching
                        ' ProcessSerialData, so the port stays open after them.
                        If buffer.Length >= 11 Then Me.BeginInvoke(New StringSubPointer(AddressOf ProcessSerialData), str)
                    Catch ex As Exception
                        str = ""
                    End Try
                End If

            Else
                ' ReadLine blocks until the port's NewLine sequence arrives or the 2000 ms read
                ' timeout expires, and it returns the line without its terminator.
                Me.BeginInvoke(New StringSubPointer(AddressOf ProcessSerialData), COMPort.ReadLine)
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Turns one reader message into the card number in txtKartica, then selects all text in
    ''' txtKorisnik and moves focus there. Every branch except the ACK_CMD_OC_ON one ends by closing
    ''' the port.
    ''' </summary>
    Public Sub ProcessSerialData(Buffer As String)
        Dim strHex As String
        Dim str As String
        Dim i As Integer
        Dim k As Integer
        If GetSetting("Bratenex", "OM", "RFIDCitac", "0") = "5" Then
            ' The card number is the 8 characters starting at position 11 of the hex form, so the
            ' first 10 hex characters are skipped; a shorter hex string gives a shorter or empty
            ' number.
            strHex = ConvertStringToHex(Buffer, System.Text.Encoding.BigEndianUnicode)
            str = Mid(strHex, 11, 8)
            txtKartica.Text = str
            txtKorisnik.Select(0, Len(txtKorisnik.Text))
            txtKorisnik.Focus()
        ElseIf Mid(Buffer, 1, 12) = "EVT_OC_READ_" Then
            System.Console.Beep(1000, 200)
            txtKartica.Text = Mid(Buffer, 13, 10)
            txtKorisnik.Select(0, Len(txtKorisnik.Text))
            txtKorisnik.Focus()
        ElseIf Buffer = "ACK_CMD_OC_ON" Then
            Exit Sub
        Else
            ' Any other line is taken as the number, with everything up to and including the first
            ' character of code 2 removed: Chr(2) & "AB12" becomes "AB12". A line without such a
            ' character is used whole.
            For i = 1 To Len(Buffer)
                If (Asc(Mid(Buffer, i, 1)) = 2) Then
                    Buffer = Mid(Buffer, i + 1, Len(Buffer) - i)
                    Exit For
                End If
            Next
            txtKartica.Text = Buffer
            txtKorisnik.Select(0, Len(txtKorisnik.Text))
            txtKorisnik.Focus()
        End If
        CloseMySerialPort()

    End Sub

    ''' <summary>
    ''' Enter sends a Tab keystroke, which moves focus to the next control in tab order; the other
    ''' KeyDown handlers below do the same for their own controls.
    ''' </summary>
    Private Sub cboRFIDPort_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboRFIDPort.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If

    End Sub

    Private Sub cboRFIDPort_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRFIDPort.SelectedIndexChanged

    End Sub


    Private Sub dgv_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick

    End Sub

    ''' <summary>
    ''' Toggles the Odabir check cell of the first selected row only, because the loop stops there;
    ''' with no row selected nothing changes.
    ''' </summary>
    Private Sub dgv_Click(sender As Object, e As System.EventArgs) Handles dgv.Click
        Dim I As Integer

        For I = 0 To dgv.RowCount - 1
            If dgv.Rows(I).Selected = True Then
                If dgv.Rows(I).Cells("Odabir").Value = True Then
                    dgv.Rows(I).Cells("Odabir").Value = False
                Else
                    dgv.Rows(I).Cells("Odabir").Value = True
                End If
                Exit For
            End If
        Next


    End Sub

    ''' <summary>
    ''' Deletion needs the main database and an Aplikacija setting of "0" or "2". The default "1"
    ''' only shows a refusal, and any other value does nothing. The card entry and RFID button are
    ''' re-enabled after ObrisiKarticu returns, whether or not a card was removed.
    ''' </summary>
    Private Sub btnBrisi_Click(sender As System.Object, e As System.EventArgs) Handles btnBrisi.Click

        If OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            System.Windows.Forms.Application.DoEvents()
            Exit Sub
        End If


        If GetSetting("Bratenex", "OM", "Aplikacija", "1") = "1" Then
            XtraMessageBox.Show(ml_string(4506, "NAČIN RADA ( BACK OFFICE ) NEMA OVLASTI OBRISATI LOYALITY KARTICU !"), "LOYALITI", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf GetSetting("Bratenex", "OM", "Aplikacija", "1") = "0" Or _
               GetSetting("Bratenex", "OM", "Aplikacija", "1") = "2" Then
            ObrisiKarticu()
            txtKartica.Enabled = True
            btnProcitajRFID.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Asks for confirmation, strips the configured prefix and suffix from txtKartica, refuses
    ''' cards that appear in RacuniG or MPRGlava, and otherwise deletes the card's rows. The command
    ''' uses myConnection as it stands, so that connection must already be open; any failure is
    ''' shown by the catch below.
    ''' </summary>
    Private Sub ObrisiKarticu()
        Dim cmd As SqlClient.SqlCommand
        Dim dt As DataTable
        Dim Prodaja As Boolean = False
        Dim sQuery As String = ""

        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3412, "BRISANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
            Exit Sub
        End If

        ' Only the first matching prefix is removed, checked in the order MSRPrefix, MSRPrefix2,
        ' MSRPrefix3: with MSRPrefix ";" the text ";12345" becomes "12345". An empty MSRPrefix3
        ' matches trivially, but Mid(text, 1) leaves the text unchanged.
        If GetSetting("Bratenex", "OM", "MSRPrefix", "") <> "" Or _
            GetSetting("Bratenex", "OM", "MSRPrefix2", "") <> "" Or _
            GetSetting("Bratenex", "OM", "MSRPrefix3", "") <> "" Then

            If GetSetting("Bratenex", "OM", "MSRPrefix", "") <> "" And Mid(txtKartica.Text, 1, Len(GetSetting("Bratenex", "OM", "MSRPrefix", ""))) = GetSetting("Bratenex", "OM", "MSRPrefix", "") Then
                txtKartica.Text = Mid(txtKartica.Text, Len(GetSetting("Bratenex", "OM", "MSRPrefix", "")) + 1)
            ElseIf GetSetting("Bratenex", "OM", "MSRPrefix2", "") <> "" And Mid(txtKartica.Text, 1, Len(GetSetting("Bratenex", "OM", "MSRPrefix2", ""))) = GetSetting("Bratenex", "OM", "MSRPrefix2", "") Then
                txtKartica.Text = Mid(txtKartica.Text, Len(GetSetting("Bratenex", "OM", "MSRPrefix2", "")) + 1)
            ElseIf Mid(txtKartica.Text, 1, Len(GetSetting("Bratenex", "OM", "MSRPrefix3", ""))) = GetSetting("Bratenex", "OM", "MSRPrefix3", "") Then
                txtKartica.Text = Mid(txtKartica.Text, Len(GetSetting("Bratenex", "OM", "MSRPrefix3", "")) + 1)
            End If

        End If

        ' Suffixes follow the same first-match rule at the end of the text: with MSRSufix "?" the
        ' text "12345?" becomes Mid("12345?", 1, 5) = "12345".
        If GetSetting("Bratenex", "OM", "MSRSufix", "") <> "" Or _
                   GetSetting("Bratenex", "OM", "MSRSufix2", "") <> "" Or _
                   GetSetting("Bratenex", "OM", "MSRSufix3", "") <> "" Then
            If GetSetting("Bratenex", "OM", "MSRSufix", "") <> "" And Microsoft.VisualBasic.Right(txtKartica.Text, Len(GetSetting("Bratenex", "OM", "MSRSufix", ""))) = GetSetting("Bratenex", "OM", "MSRSufix", "") Then
                txtKartica.Text = Mid(txtKartica.Text, 1, Len(txtKartica.Text) - Len(GetSetting("Bratenex", "OM", "MSRSufix", "")))
            ElseIf GetSetting("Bratenex", "OM", "MSRSufix2", "") <> "" And Microsoft.VisualBasic.Right(txtKartica.Text, Len(GetSetting("Bratenex", "OM", "MSRSufix2", ""))) = GetSetting("Bratenex", "OM", "MSRSufix2", "") Then
                txtKartica.Text = Mid(txtKartica.Text, 1, Len(txtKartica.Text) - Len(GetSetting("Bratenex", "OM", "MSRSufix2", "")))
            ElseIf Microsoft.VisualBasic.Right(txtKartica.Text, Len(GetSetting("Bratenex", "OM", "MSRSufix3", ""))) = GetSetting("Bratenex", "OM", "MSRSufix3", "") Then
                txtKartica.Text = Mid(txtKartica.Text, 1, Len(txtKartica.Text) - Len(GetSetting("Bratenex", "OM", "MSRSufix3", "")))
            End If
        End If
        dt = Nothing
        Prodaja = False
        sQuery = ""
        cmd = New SqlClient.SqlCommand("", myConnection)

        Try
            ' Both sales tables are checked before anything is deleted; a match in either one sets
            ' Prodaja, and the card is then kept.
            dt = SelectResult("Select Loyalty from RacuniG where Loyalty = '" & Replace(txtKartica.Text, "'", "''") & "'", Nothing, True)
            If dt.Rows.Count > 0 Then Prodaja = True
            dt = SelectResult("Select Loyalty from MPRGlava where Loyalty = '" & Replace(txtKartica.Text, "'", "''") & "'", Nothing, True)
            If dt.Rows.Count > 0 Then Prodaja = True

            If Prodaja = True Then
                XtraMessageBox.Show(ml_string(4507, "S ODABRANOM LOYALITY KARTICOM JE REGISTRIRANA PRODAJA !") + vbNewLine + vbNewLine + ml_string(4508, "ODABRANU KARTICU NIJE MOGUĆE BRISATI !"), "LOYALITY", MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtKartica.Text = ""
                Brisi()
                Exit Sub
            End If

            ' All three deletes run as one batch from a single ExecuteNonQuery and share the
            ' single @Kartica parameter, so they always act on the same normalised card number.
            sQuery = "DELETE FROM CjenikLoyality where LoyalityKartica = @Kartica; DELETE FROM LoyalityCard where Kartica = @Kartica; DELETE FROM LoyalityRucno where LoyalityKartica = @Kartica"
            cmd.CommandText = sQuery
            cmd.Parameters.AddWithValue("@Kartica", txtKartica.Text)
            cmd.ExecuteNonQuery()

            Poruka(ml_string(4509, "LOYALITY KARTICA USPJEŠNO OBRISANA !"))
            System.Windows.Forms.Application.DoEvents()
            txtKartica.Text = ""
            Grid("")
            txtKartica.Clear()
            Brisi()
            PrikaziPlacanja()
            dgLoyalityCard.ClearSelection()
            btnSpremi.Enabled = False
            btnNoviUnos.Enabled = True
            btnNoviUnos.Focus()

        Catch ex As Exception
            XtraMessageBox.Show(ml_string(4510, "GREŠKA PRI BRISANJU LOYALITY KARTICE !") + vbNewLine + vbNewLine + ex.Message, "LOYALITY", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' rbPopust and rbCijena are kept mutually exclusive by hand. Clearing the other button raises
    ''' its CheckedChanged, which does nothing when that button is unchecked, so the two handlers do
    ''' not loop.
    ''' </summary>
    Private Sub rbPopust_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbPopust.CheckedChanged
        If rbPopust.Checked = True Then
            rbCijena.Checked = False
        End If
    End Sub

    Private Sub rbCijena_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbCijena.CheckedChanged
        If rbCijena.Checked = True Then
            rbPopust.Checked = False
        End If
    End Sub

    Private Sub rbPopust_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles rbPopust.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub rbCijena_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles rbCijena.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' Selecting the whole text on focus lets typed input replace the old value; nudPopustDani,
    ''' nudMin, nudMax and nudPopustDodatno do the same.
    ''' </summary>
    Private Sub nudPopust_GotFocus(sender As System.Object, e As System.EventArgs) Handles nudPopust.GotFocus
        nudPopust.Select(0, Len(nudPopust.Text))
    End Sub

    Private Sub nudPopust_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles nudPopust.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudPopust_LostFocus(sender As System.Object, e As System.EventArgs) Handles nudPopust.LostFocus

    End Sub

    Private Sub nudPopust_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudPopust.ValueChanged

    End Sub

    Private Sub cboCijena_GotFocus(sender As System.Object, e As System.EventArgs) Handles cboCijena.GotFocus

    End Sub

    Private Sub cboCijena_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cboCijena.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboCijena_LostFocus(sender As System.Object, e As System.EventArgs) Handles cboCijena.LostFocus

    End Sub

    ''' <summary>
    ''' Starting a new entry requires the main database. Afterwards btnSpremi is enabled and
    ''' btnNoviUnos disabled, and dgLoyality_SelectionChanged or ObrisiKarticu enable btnNoviUnos
    ''' again.
    ''' </summary>
    Private Sub btnNoviUnos_Click(sender As System.Object, e As System.EventArgs) Handles btnNoviUnos.Click

        If OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            System.Windows.Forms.Application.DoEvents()
            Exit Sub
        End If

        NoviUnos()
        btnSpremi.Enabled = True

        btnNoviUnos.Enabled = False

    End Sub

    Private Sub btnSpremi_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles btnSpremi.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub chkSviArtikli_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSviArtikli.CheckedChanged

    End Sub

    Private Sub chkSviArtikli_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles chkSviArtikli.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' While chkRucniOdabir is checked, checking chkSkupljaBodove is undone at once, so the two are
    ''' never both checked.
    ''' </summary>
    Private Sub chkSkupljaBodove_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSkupljaBodove.CheckedChanged
        If chkRucniOdabir.Checked = True Then
            chkSkupljaBodove.Checked = False
        End If

    End Sub

    Private Sub chkSkupljaBodove_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles chkSkupljaBodove.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' Checking chkRucniOdabir clears chkSkupljaBodove and enables the gbRucniOdabir group.
    ''' Unchecking it disables the group but leaves chkSkupljaBodove as it is.
    ''' </summary>
    Private Sub chkRucniOdabir_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkRucniOdabir.CheckedChanged
        If chkRucniOdabir.Checked = True Then
            chkSkupljaBodove.Checked = False
            gbRucniOdabir.Enabled = True
        Else
            gbRucniOdabir.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Colours rows whose Aktivan cell is False maroon with gold text. An exception on any row
    ''' stops the loop and leaves the remaining rows uncoloured.
    ''' </summary>
    Private Sub dgLoyality_DataBindingComplete(sender As System.Object, e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgLoyalityCard.DataBindingComplete

        Dim i As Integer
        Try
            For i = 0 To dgLoyalityCard.Rows.Count - 1
                If dgLoyalityCard.Rows(i).Cells("Aktivan").Value = False Then
                    dgLoyalityCard.Rows(i).DefaultCellStyle.BackColor = System.Drawing.Color.Maroon
                    dgLoyalityCard.Rows(i).DefaultCellStyle.ForeColor = System.Drawing.Color.Gold
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Puts the selected card number into txtKartica before Postavi and PrikaziDopustenaPlacanja
    ''' run, then locks card entry and the RFID button and records 2 in mSelectedGrid. With no
    ''' selection the card field is cleared and Brisi is called. Exceptions are swallowed.
    ''' </summary>
    Private Sub dgLoyality_SelectionChanged(sender As System.Object, e As System.EventArgs) Handles dgLoyalityCard.SelectionChanged
        Try
            If dgLoyalityCard.RowCount > 0 And dgLoyalityCard.SelectedRows.Count > 0 Then

                txtKartica.Text = dgLoyalityCard.SelectedRows(0).Cells("Kartica").Value
                Postavi()
                PrikaziDopustenaPlacanja()
                txtKartica.Enabled = False
                btnProcitajRFID.Enabled = False
                btnNoviUnos.Enabled = True
                btnSpremi.Enabled = True
                mSelectedGrid = 2
            Else
                txtKartica.Text = ""

                Brisi()
            End If
        Catch ex As Exception

        End Try

    End Sub


    Private Sub nudPopustDani_GotFocus(sender As System.Object, e As System.EventArgs) Handles nudPopustDani.GotFocus
        nudPopustDani.Select(0, Len(nudPopustDani.Text))
    End Sub

    Private Sub nudPopustDani_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles nudPopustDani.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudPopustDani_LostFocus(sender As System.Object, e As System.EventArgs) Handles nudPopustDani.LostFocus

    End Sub

    Private Sub nudPopustDani_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudPopustDani.ValueChanged

    End Sub

    Private Sub nudMin_GotFocus(sender As System.Object, e As System.EventArgs) Handles nudMin.GotFocus
        nudMin.Select(0, Len(nudMin.Text))
    End Sub

    Private Sub nudMin_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles nudMin.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudMax_GotFocus(sender As System.Object, e As System.EventArgs) Handles nudMax.GotFocus
        nudMax.Select(0, Len(nudMax.Text))
    End Sub

    Private Sub nudMax_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles nudMax.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudMax_LostFocus(sender As System.Object, e As System.EventArgs) Handles nudMax.LostFocus

    End Sub

    Private Sub nudMax_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudMax.ValueChanged

    End Sub

    Private Sub nudPopustDodatno_GotFocus(sender As System.Object, e As System.EventArgs) Handles nudPopustDodatno.GotFocus
        nudPopustDodatno.Select(0, Len(nudPopustDodatno.Text))
    End Sub

    Private Sub nudPopustDodatno_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles nudPopustDodatno.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudPopustDodatno_LostFocus(sender As System.Object, e As System.EventArgs) Handles nudPopustDodatno.LostFocus

    End Sub

    Private Sub nudPopustDodatno_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudPopustDodatno.ValueChanged

    End Sub

    Private Sub chkAktivno_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkAktivno.CheckedChanged

    End Sub

    Private Sub chkAktivno_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles chkAktivno.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub dgvPopust_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPopust.CellContentClick

    End Sub

    ''' <summary>
    ''' Copies the selected discount row into the editors and shows btnBrisiLoyPopust, using
    ''' VrstaPopusta directly as the combo index. If no row is selected or an assignment throws, the
    ''' remaining editors keep their old values and the button's visibility is left unchanged.
    ''' </summary>
    Private Sub dgvPopust_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvPopust.Click
        If dgvPopust.RowCount = 0 Then Exit Sub
        Try
            nudIDPopust.Value = dgvPopust.SelectedRows.Item(0).Cells("IDPopust").Value
            nudMin.Value = dgvPopust.SelectedRows.Item(0).Cells("Min").Value
            nudMax.Value = dgvPopust.SelectedRows.Item(0).Cells("Max").Value
            nudPopustDodatno.Value = dgvPopust.SelectedRows.Item(0).Cells("Popust1").Value
            chkAktivno.Checked = dgvPopust.SelectedRows.Item(0).Cells("Aktivno").Value
            cboVrstaDodatnogPopusta.SelectedIndex = dgvPopust.SelectedRows.Item(0).Cells("VrstaPopusta").Value
            btnBrisiLoyPopust.Visible = True
        Catch ex As Exception

        End Try

    End Sub
End Class
