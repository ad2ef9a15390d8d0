' Handles one goods-receipt document on the form: deleting one of its items, loading its header
' with the button states that follow from it, printing it, pulling scanned data from a handheld
' device and importing it, and filling price fields from the latest matching calculation. Most
' handlers use nudIDPrimke.Value, which PrikaziPrimku sets from the loaded header (or to 0), as
' the document key in their SQL. PrikaziPrimku is also what enables or disables btnZakljuci,
' btnUcitaj and the other action buttons, so the delete handler's edit guard depends on it having
' run first. The device import passes its cost centre and document kind to frmInventuraSKasa
' through the shared RTVrstaDokumenta and RTMT values before showing that form.
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Math
Imports System.Threading
Imports System.IO.Ports

Imports VB = Microsoft.VisualBasic
Imports OpenNETCF.Desktop.Communication
Imports Microsoft.Office.Interop

Imports System.Net.Mail


Partial Public Class frmPrimkaTrg
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Delete removes the selected item of the open document after guards in this order: database
    ''' permission, link to a foreign-currency calculation, document still editable, a row selected,
    ''' and user confirmation.
    ''' </summary>
    Private Sub dgvPrimke_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvPrimke.KeyDown
        Dim i As Integer
        Dim ok As Boolean
        ' The database check applies only to the Delete key; any other key fails both Ifs and does
        ' nothing.
        If e.KeyCode = Keys.Delete AndAlso SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Call Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Call System.Windows.Forms.Application.DoEvents()
            Exit Sub
        End If

        If e.KeyCode = Keys.Delete Then

            Dim DT As DataTable
            ' The current document ID is matched against KalkulacijeG.ID. A row with DeviznaKalk=1
            ' blocks the delete, and its MT, number and year are shown to the user.
            DT = SelectResult("select ID, MT, Broj, Godina from KalkulacijeG where DeviznaKalk=1 and ID =" & nudIDPrimke.Value, , True)
            If DT.Rows.Count > 0 Then
                Call DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5380, "ODABRANA PRIMKA JE DEFINIRANA KROZ DEVIZNU KALKULACIJU.") & vbCrLf & vbCrLf & _
                        ml_string(3667, "MT: ") & DT.Rows(0)("MT") & vbCrLf & ml_string(5381, "BROJ DEVIZNE KALK: ") & DT.Rows(0)("Broj") & vbCrLf & ml_string(5382, "GODINA: ") & DT.Rows(0)("Godina"), _
                        ml_string(4292, "DEVIZNA KALKULACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                cboMT.Focus()
                Exit Sub
            End If

            ' PrikaziPrimku disables btnZakljuci when the document is closed or its period is
            ' locked, so this check also serves as the edit lock for deleting items.
            If btnZakljuci.Enabled = False Or dgvPrimke.RowCount = 0 Then
                Exit Sub
            End If

            ok = False
            ' The loop only proves that at least one row is selected. The delete below uses
            ' SelectedRows(0) alone, even when several rows are selected.
            For i = 0 To dgvPrimke.Rows.Count - 1
                If dgvPrimke.Rows(i).Selected = True Then
                    ok = True
                    Exit For
                End If
            Next


            If ok = False Then
                Poruka(ml_string(5386, "ODABERITE STAVKU ZA BRISANJE !"))
                Application.DoEvents()
                Exit Sub
            End If


            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(4183, "Brisanje stavke"), _
                        MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            Try

                ' Both statements run in one batch with shared parameters: the item is removed and
                ' the later items move down by one. Example: with items 1 to 5, deleting item 3
                ' leaves items 1, 2, 3, 4, where the old 4 and 5 become 3 and 4.
                Dim sql As String = "DELETE FROM PRIMKES where IDGlave=@IDGlave and BrStavke=@BrStavke;" & _
                                    " UPDATE PrimkeS set BrStavke=BrStavke-1 where IDGlave=@IDGlave and BrStavke >@BrStavke"
                Dim cmd As New SqlCommand(sql, myConnection)
                cmd.CommandText = sql
                cmd.Parameters.AddWithValue("@IDGlave", nudIDPrimke.Value)
                cmd.Parameters.AddWithValue("@BrStavke", dgvPrimke.SelectedRows(0).Cells("BrStavke").Value)

                cmd.ExecuteNonQuery()

                ' Once the row is gone, the grid index is reset to -1 and the items are reloaded.
                ' The entry fields are then cleared and NovaStavka prepares a new item, with focus
                ' returned to the EAN box.
                nudGridIndex.Value = -1
                Call PrikaziStavke()

                txtEAN.Text = vbNullString
                lblNazivArtikla.Text = vbNullString

                nudKolicina.Value = 0
                Call NovaStavka()
                txtEAN.Focus()
            Catch ex As Exception
                ' On failure the grid and the entry fields are left unchanged, and only the
                ' message is shown.
                Call Poruka(ml_string(3362, "GREŠKA PRI BRISANJU ! (") + ex.Message + ")")
            End Try

        End If

    End Sub


    ''' <summary>
    ''' Loads the header that matches the storage kind, MT, year and number, then sets the state of
    ''' each action button. A closed document is handled first, with storno as a sub-case. A locked
    ''' period overrides both the closed and open cases. Packaging records then decide the colour of
    ''' btn_ambalaza.
    ''' </summary>
    Public Sub PrikaziPrimku()

        Try
            Dim DT As New DataTable

            ' The storage kind is "K" when chkKonsignacija is checked and "T" otherwise. All
            ' values are concatenated into the SQL text, so an empty cboMT.SelectedValue makes the
            ' query fail and fall into the catch.
            DT = SelectResult("Select * from PrimkeG where VrstaSkladista='" & IIf(chkKonsignacija.Checked, "K", "T") & "' and MT=" & cboMT.SelectedValue & " and Godina=" & nudGodina.Value & " and BrojPrimke=" & nudBroj.Value, , True)

            If DT.Rows.Count > 0 Then

                cboDobavljac.SelectedValue = DT.Rows(0)("PartnerID")
                dtpDatum.Value = DT.Rows(0)("Datum")

                dtpDatumZaklj.Value = DT.Rows(0)("DatumZaklj")

                nudGodina.Value = DT.Rows(0)("Godina")
                ' The ID set here is the key used later by delete, device import, print and the
                ' packaging count.
                nudIDPrimke.Value = DT.Rows(0)("ID")
                txtDokument.Text = DT.Rows(0)("Otpremnica")
                ' LockPeriod is computed from the document date and the MT, and is applied only
                ' after the closed/open branch.
                LockPeriod = PostojiLock(DT.Rows(0)("Datum"), cboMT.SelectedValue)

                ' Zakljuceno and Storno must not be DBNull. A DBNull throws here, and the catch
                ' disables the edit buttons and reports the error once the form is shown.
                If DT.Rows(0)("Zakljuceno") = True Then

                    ' For a closed document, header editing, saving, device loading and closing
                    ' are all disabled. The delete button becomes STORNO and stays enabled unless
                    ' the document is already stornoed. New entry is allowed in both cases.
                    btnUpdateGlave.Enabled = False
                    btnSpremi.Enabled = False
                    btnUcitaj.Enabled = False

                    btnZakljuci.Enabled = False
                    btnBriši.Text = ml_string(3335, "STORNO")

                    If DT.Rows(0)("Storno") = True Then
                        btnBriši.Enabled = False
                        lblStatusDok.Text = ml_string(3336, "DOKUMENT STORNIRAN !")
                        btnNoviUnos.Enabled = True
                    Else
                        lblStatusDok.Text = ml_string(3337, "DOKUMENT ZAKLJUČEN !")
                        btnBriši.Enabled = True
                        btnNoviUnos.Enabled = True
                    End If

                Else
                    ' For an open document every edit action is enabled, and only new entry is
                    ' disabled.
                    btnUpdateGlave.Enabled = True
                    btnSpremi.Enabled = True
                    btnUcitaj.Enabled = True
                    lblStatusDok.Text = ml_string(92, "DOKUMENT NIJE ZAKLJUČEN !")

                    btnZakljuci.Enabled = True
                    btnBriši.Text = ml_string(296, "Briši")
                    btnBriši.Enabled = True

                    btnNoviUnos.Enabled = False
                End If

                ' The lock runs last, so it overrides either branch: every button is disabled, the
                ' delete caption goes back to Briši, and the text is appended to the status.
                ' Example: closed and locked gives "DOKUMENT ZAKLJUČEN ! PERIOD JE ZAKLJUČAN !"
                ' with the storno button disabled.
                If LockPeriod = True Then
                    btnUpdateGlave.Enabled = False
                    btnSpremi.Enabled = False
                    btnUcitaj.Enabled = False
                    lblStatusDok.Text = lblStatusDok.Text + ml_string(3338, " PERIOD JE ZAKLJUČAN !")
                    btnZakljuci.Enabled = False
                    btnBriši.Text = ml_string(296, "Briši")
                    btnBriši.Enabled = False
                    btnNoviUnos.Enabled = False
                End If

                lblStatusDok.Visible = True
            Else
                ' When no header is found, the ID is set to 0 and the form is prepared for a new
                ' document. btnNoviUnos keeps its previous state here.
                lblStatusDok.Visible = False
                nudIDPrimke.Value = 0
                btnSpremi.Enabled = True
                btnUcitaj.Enabled = True
                lblStatusDok.Text = ""
                btnZakljuci.Enabled = True
                btnBriši.Text = ml_string(296, "Briši")
                btnBriši.Enabled = True
                btnUpdateGlave.Enabled = True

                dtpDatum.Value = Date.Now
                ' The closing-date picker is set to 1 January 1900, passed through a dd.MM.yyyy
                ' string and converted back to a date on assignment.
                dtpDatumZaklj.Value = Format(Convert.ToDateTime("1900-01-01 00:00:00.000"), "dd.MM.yyyy")

                txtDokument.Clear()

            End If


            'ambalaza vi

            DT = SelectResult("select count(id) uk from ambalaza_inventar where vrsta_dokumenta=1 and id_dokumenta=" & nudIDPrimke.Value, , True)
            ' The count runs in both branches, using ID 0 when no header was found. Any packaging
            ' record with vrsta_dokumenta=1 for this ID turns btn_ambalaza red. Otherwise the
            ' button takes the colour of btnNoviUnos.
            If DT.Rows(0)("uk") = 0 Then
                btn_ambalaza.BackColor = btnNoviUnos.BackColor
            Else
                btn_ambalaza.BackColor = Color.Red
            End If


            DT = Nothing

            Exit Sub
        Catch ex As Exception
            ' While the form is built, the year and number change before the cost centres are
            ' bound, so that load fails and is dropped.
            If mFormLoaded Then
                btnUpdateGlave.Enabled = False
                btnSpremi.Enabled = False
                btnUcitaj.Enabled = False
                btnZakljuci.Enabled = False
                btnBriši.Enabled = False
                Call Poruka(ml_string(3382, "GREŠKA") & vbCrLf & ex.Message)
            End If
        End Try
    End Sub

    Private Sub btnIspis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        ' Prints the document by its current ID; 0 is passed when no header is loaded.
        Call IspisDokumenta(CLng(nudIDPrimke.Value), 1, True, False)
    End Sub

    ''' <summary>
    ''' The device import checks, in order, database permission, the foreign-currency calculation
    ''' link and ZBO_Z. It then asks whether to pull new data or only view data already pulled. A
    ''' pull transfers the file according to the RTModel setting, runs the parser for that model,
    ''' and opens frmInventuraSKasa if the parser succeeds.
    ''' </summary>
    Private Sub btnUcitaj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUcitaj.Click
        Dim err As Boolean
        Dim DT As DataTable
        Dim RT As RAPI
        Dim rtProg As String
        Dim RTError As Exception

        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Call Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Call System.Windows.Forms.Application.DoEvents()
            Exit Sub
        End If

        DT = SelectResult("select ID, MT, Broj, Godina from KalkulacijeG where DeviznaKalk=1 and ID =" & nudIDPrimke.Value, , True)
        If DT.Rows.Count > 0 Then
            Call DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5380, "ODABRANA PRIMKA JE DEFINIRANA KROZ DEVIZNU KALKULACIJU.") & vbCrLf & vbCrLf & _
                    ml_string(3667, "MT: ") & DT.Rows(0)("MT") & vbCrLf & ml_string(5381, "BROJ DEVIZNE KALK: ") & DT.Rows(0)("Broj") & vbCrLf & ml_string(5382, "GODINA: ") & DT.Rows(0)("Godina"), _
                    ml_string(4292, "DEVIZNA KALKULACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            cboMT.Focus()
            Exit Sub
        End If

        ' An empty result from ZBO_Z stops the import with the "fiscal day not open" message.
        If ZBO_Z(cboMT.SelectedValue) = vbNullString Then
            Call Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If

        If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(4115, "Povlačenje podataka s RT-a."), _
                        MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Answering No skips both transfer and import. It sets RTVrstaDokumenta and RTMT, copies
        ' the consignment flag, and shows frmInventuraSKasa as an MDI child of frmGlavniForm.
        If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4116, "Za povlačenje sa RT-a kliknite DA") & vbCrLf & vbCrLf & _
                    ml_string(4117, "Za pregled već povučenih artikala sa RT-a kliknite NE"), ml_string(4118, "ARTIKLI SA RT-a"), _
            MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then

            Me.Cursor = Cursors.Default
            RTVrstaDokumenta = RTDokument.Primka
            RTMT = cboMT.SelectedValue

            frmInventuraSKasa.chkKonsignacija.Checked = chkKonsignacija.Checked

            frmInventuraSKasa.MdiParent = frmGlavniForm
            frmInventuraSKasa.Show()

            Exit Sub
        End If

        ' The Using block disposes the RAPI object on every exit path, including each early Exit
        ' Sub below.
        RT = New RAPI
        Using RT

        ' GetSetting reads per-user settings from the VB and VBA Program Settings registry key.
        ' For any model other than "2", the configured program runs hidden, and Shell waits for it
        ' to finish. If it cannot start, the error is shown and the import stops.
        If GetSetting("Bratenex", "OM", "RTModel", "0") <> "2" Then
            rtProg = GetSetting("Bratenex", "OM", "RTProgram", "C:\")
            Try
                Call Shell(rtProg, AppWinStyle.Hide, True)
            Catch RTError
                Call DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3382, "GREŠKA") & vbCrLf & RTError.Message, "", _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

        Else

            ' This repeats the outer condition and is always true when reached.
            If GetSetting("Bratenex", "OM", "RTModel", "0") = "2" Then

                Call poruka_radim(False, ml_string(4119, "PRIČEKAJTE POVLAČIM PODATKE SA TERMINALA..."), "")
                Call Windows.Forms.Application.DoEvents()

                Dim strRTFileSource As String = mSmartOfficeTalvenor & "\PT-90\GET\Dok.txt"
                Dim strRTFileTarget As String = "\SmartHandy\SYNC\SEND\Dok.txt"

                Try

                    If RT.DevicePresent = True Then
                        Call RT.Connect()
                        If RT.Connected = True Then
                            ' In the OpenNETCF RAPI signature the first argument is the local file
                            ' and the second the device file. So this call overwrites the PC's
                            ' PT-90\GET\Dok.txt with the device's SYNC\SEND\Dok.txt.
                            Call RT.CopyFileFromDevice(strRTFileSource, strRTFileTarget, True)
                        Else
                            Throw New Exception(ml_string(4120, "TERMINAL NIJE PRIKLJUČEN NA RAČUNALO !"))
                        End If
                    Else

                        ' With no device present, the message stays up for two seconds, the status
                        ' is cleared, and the import ends without parsing.
                        Call poruka_radim(False, ml_string(4120, "TERMINAL NIJE PRIKLJUČEN NA RAČUNALO !"), "")
                        Call Windows.Forms.Application.DoEvents()

                        Call Threading.Thread.Sleep(2000)

                        Call poruka_radim(True, "", "")
                        Exit Sub

                    End If

                    Call poruka_radim(True, "", "")

                    Call DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4121, "PODACI UREDNO POVUČENI !"), ml_string(4122, "POVLAČENJE PODATAKA SA RT-a"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Call Windows.Forms.Application.DoEvents()

                    ' The device file is deleted only after a successful copy. If the delete
                    ' throws, the catch reports that the data was not pulled, even though the
                    ' local copy already exists.
                    Call RT.DeleteDeviceFile(strRTFileTarget)

                    Call DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4123, "DATOTEKA Dok.txt NA TERMINALU USPJEŠNO OBRISANA !"), ml_string(4122, "POVLAČENJE PODATAKA SA RT-a"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Call Windows.Forms.Application.DoEvents()

                Catch ex As Exception
                    Call poruka_radim(True, "", "")
                    Call DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4124, "GREŠKA - PODACI NISU POVUČENI !") & vbCrLf & _
                                                                    ex.Message, ml_string(4125, "SLANJE PODATAKA NA RT"), _
                                                                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

            End If
        End If


        ' The import confirmation is reached only after the transfer step has not exited, whatever
        ' the model.
        If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4126, "ŽELITE LI UČITATI PODATKE?"), ml_string(4127, "UČITAVANJE SA RT-A"), _
                        MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        err = False

        ' Each parser returns True on success, so err holds the success flag. Model "0" picks its
        ' parser by RTVerzija, where "2" selects FormulaF734. An unrecognised model leaves err
        ' False, and the error message is shown.
        If GetSetting("Bratenex", "OM", "RTModel", "0") = "0" Then

            If GetSetting("Bratenex", "OM", "RTVerzija", "1") = "2" Then
                err = FormulaF734(cboMT.SelectedValue)
            Else
                err = FormulaNova(cboMT.SelectedValue)
            End If

        ElseIf GetSetting("Bratenex", "OM", "RTModel", "0") = "1" Then

            err = ZebexPDL20(cboMT.SelectedValue)

        ElseIf GetSetting("Bratenex", "OM", "RTModel", "0") = "2" Then

            err = Argox_PT90(cboMT.SelectedValue)
            If err = True Then
                ' For model "2" a successful import creates the \SmartHandy\SYNC\BRISI directory
                ' on the device, reusing the connection opened during the transfer.
                Call RT.CreateDeviceDirectory("\SmartHandy\SYNC\BRISI")
            End If

        ElseIf GetSetting("Bratenex", "OM", "RTModel", "0") = "3" Then

            err = Cipherlab8200(cboMT.SelectedValue)

        End If

        If err = True Then
            Me.Cursor = Cursors.Default
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4128, "Podaci s RT-a uspješno preneseni ! "), ml_string(1995, "Primka"), MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' The success path sets the same shared values as the view-only path, but does not set
            ' MdiParent before showing frmInventuraSKasa.
            RTVrstaDokumenta = RTDokument.Primka
            RTMT = cboMT.SelectedValue

            frmInventuraSKasa.chkKonsignacija.Checked = chkKonsignacija.Checked

            frmInventuraSKasa.Show()

        Else
            Me.Cursor = Cursors.Default
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5391, "Greška pri kreiranju primke s podacima iz RT-a. "), ml_string(5392, "RT primka"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        Me.Cursor = Cursors.Default
        End Using

    End Sub


    ''' <summary>
    ''' Finds the newest calculation for this MT, supplier and article that is valid on or before
    ''' the document date. It copies that calculation's prices, margins, VAT and packaging into the
    ''' entry fields and returns True only when such a row was found. chkKalkulacijaOK reflects the
    ''' result.
    ''' </summary>
    Private Function PostaviKalkulaciju(ByVal IDArtikla As Long) As Boolean

        chkKalkulacijaOK.Checked = False

        Try
            Dim DT_Kalkulacija As DataTable

            ' Ordering by VrijediOd and then Broj, both descending, puts the chosen row first.
            ' Example: two calculations valid from the same day, numbered 12 and 15, give row 0 as
            ' number 15. The escaped slashes in the format keep "/" literal, whatever the
            ' culture's date separator.
            Dim Upit As String = "SELECT KalkulacijeG.Broj, KalkulacijeS.ID, KalkulacijeS.RB, KalkulacijeS.IDArtikla, KalkulacijeS.UkupniRabat_P, KalkulacijeS.UkupniRabat_KN, " & _
                                "KalkulacijeG.Godina, KalkulacijeS.PDV_ID, KalkulacijeS.PDV_P, KalkulacijeS.PDV_KN, " & _
                                "KalkulacijeS.NC, KalkulacijeS.FakturnaCijena, KalkulacijeS.Marza_P, KalkulacijeS.Marza_KN, " & _
                                "KalkulacijeS.Ambalaza, KalkulacijeS.MPC, KalkulacijeG.Datum, KalkulacijeG.VrijediOd " & _
                                "FROM KalkulacijeG INNER JOIN KalkulacijeS ON KalkulacijeG.ID = KalkulacijeS.ID " & _
                                "WHERE KalkulacijeG.MT = " & cboMT.SelectedValue & " AND KalkulacijeG.Dobavljac = " & cboDobavljac.SelectedValue & " AND KalkulacijeS.IDArtikla = " & IDArtikla & " " & _
                                "AND KalkulacijeG.VrijediOd <= '" & Format(dtpDatum.Value, "yyyy\/MM\/dd") & "'" & _
                                " ORDER BY KalkulacijeG.VrijediOd DESC, KalkulacijeG.Broj DESC"

            DT_Kalkulacija = SelectResult(Upit, , True)

            If DT_Kalkulacija.Rows.Count > 0 Then

                ' A DBNull or out-of-range value in any column throws into the catch. The fields
                ' assigned before it keep their new values, and the function returns False.
                dtpDatumKalk.Value = DT_Kalkulacija.Rows(0)("VrijediOd")
                nudGodinaKalk.Value = DT_Kalkulacija.Rows(0)("Godina")
                nudBrojKalk.Value = DT_Kalkulacija.Rows(0)("Broj")

                nudFakturna.Value = DT_Kalkulacija.Rows(0)("FakturnaCijena")
                nudRabatP.Value = DT_Kalkulacija.Rows(0)("UkupniRabat_P")
                nudRabatKN.Value = DT_Kalkulacija.Rows(0)("UkupniRabat_KN")
                nudNabava.Value = DT_Kalkulacija.Rows(0)("NC")
                nudMarzaP.Value = DT_Kalkulacija.Rows(0)("Marza_P")
                nudMarza.Value = DT_Kalkulacija.Rows(0)("Marza_KN")
                nudPDVID.Value = DT_Kalkulacija.Rows(0)("PDV_ID")
                nudPDVP.Value = DT_Kalkulacija.Rows(0)("PDV_P")
                nudPDV.Value = DT_Kalkulacija.Rows(0)("PDV_KN")
                nudAmbalaza.Value = DT_Kalkulacija.Rows(0)("Ambalaza")
                nudMPC.Value = DT_Kalkulacija.Rows(0)("MPC")

                ' The check box is set True only when every field has been assigned.
                chkKalkulacijaOK.Checked = True

                PostaviKalkulaciju = True

            End If

        Catch ex As Exception
            PostaviKalkulaciju = False
            Me.Cursor = Cursors.Default
            Call Poruka(ml_string(5013, "GREŠKA KALKULACIJE !") & vbCrLf & ex.Message)
        End Try
        ' A Boolean function that never assigns its result returns False, and this line also
        ' forces False whenever the check box is clear. The return value therefore always matches
        ' chkKalkulacijaOK.
        If chkKalkulacijaOK.Checked = False Then PostaviKalkulaciju = False
    End Function

End Class
