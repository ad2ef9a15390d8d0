' Handles a document stored as a header row in MedjusklG and numbered item rows in MedjusklS,
' linking an outgoing warehouse (Otpremno) and an incoming one (Dopremno). The handlers show a
' grid item in the edit controls, delete items and close the numbering gap, update header fields,
' and check the year and date. They also build a linked input document that copies every item of
' the current one. They share the open connection myConnection and the current header ID in
' nudIDMed. chkUlaz picks which warehouse the document belongs to, and the nudSpremanje flag stops
' nudBroj changes from reloading the document.
Imports System.Data.SqlClient
Imports SmartOffice.modSmartOffice
Imports SmartOffice.modVP
Imports SmartOffice.MLString
Imports SmartOffice.modVI_Postavke
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab
Imports DevExpress.XtraEditors.Repository
Imports System.Data.Entity

Partial Public Class frmMedjuskladisnicaUgo
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Copies the first selected grid row into the edit controls by column name, then calls
    ''' Izracunaj so the dependent values are worked out again from the loaded figures.
    ''' </summary>
    Private Sub PrikaziStavku()
        Try
            ' A click beside the rows (header, empty area) leaves no row selected: nothing to show.
            If dgvMedjuskladisnaicaUGO.SelectedRows.Count = 0 Then Exit Sub

            ' Fields are filled one by one from the first selected row. If any assignment throws,
            ' the error is shown and the remaining fields keep their previous values.
            nudRB.Value = dgvMedjuskladisnaicaUGO.SelectedRows(0).Cells("BrStavke").Value
            txtEAN.Text = dgvMedjuskladisnaicaUGO.SelectedRows(0).Cells("Sifra").Value
            lblNazivArtikla.Text = dgvMedjuskladisnaicaUGO.SelectedRows(0).Cells("NazivArtikla").Value
            nudKolicina.Value = dgvMedjuskladisnaicaUGO.SelectedRows(0).Cells("Kolicina").Value
            nudKolicinaJMJ.Value = dgvMedjuskladisnaicaUGO.SelectedRows(0).Cells("KolicinaJMJ").Value
            nudIDArtikla.Value = dgvMedjuskladisnaicaUGO.SelectedRows(0).Cells("IDArtikla").Value
            nudCijena.Value = dgvMedjuskladisnaicaUGO.SelectedRows(0).Cells("NC").Value
            nudCijenaJMJ.Value = dgvMedjuskladisnaicaUGO.SelectedRows(0).Cells("NCJMJ").Value
            nudUdioJMJ.Value = dgvMedjuskladisnaicaUGO.SelectedRows(0).Cells("UdioJMJ").Value
            nudPDVID.Value = dgvMedjuskladisnaicaUGO.SelectedRows(0).Cells("PDVID").Value
            nudPDVP.Value = dgvMedjuskladisnaicaUGO.SelectedRows(0).Cells("PDVStopa").Value
            nudPDV.Value = dgvMedjuskladisnaicaUGO.SelectedRows(0).Cells("PDVIznos").Value
            nudIznos.Value = dgvMedjuskladisnaicaUGO.SelectedRows(0).Cells("Iznos").Value
            nudVPCInterna.Value = dgvMedjuskladisnaicaUGO.SelectedRows(0).Cells("VPCInterna").Value
            nudMarzaP.Value = dgvMedjuskladisnaicaUGO.SelectedRows(0).Cells("MarzaP").Value
            nudMarzaKn.Value = dgvMedjuskladisnaicaUGO.SelectedRows(0).Cells("MarzaKn").Value
            ' Runs only after all fields have loaded; a failed assignment jumps to the handler and
            ' skips the recalculation.
            Izracunaj()

        Catch ex As Exception
            Poruka(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Exits early on an empty grid so PrikaziStavku is not reached with no rows.
    ''' </summary>
    Private Sub dgvMedjuskladisnaicaUGO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvMedjuskladisnaicaUGO.Click
        If dgvMedjuskladisnaicaUGO.RowCount = 0 Then
            Exit Sub
        End If
        ' The code field stays locked while an existing item is shown; the delete path turns it
        ' back on.
        txtEAN.Enabled = False
        PrikaziStavku()
    End Sub
    Private Sub dgvMedjuskladisnaicaUGO_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvMedjuskladisnaicaUGO.KeyDown

        ' Escape drops the current edit by reloading the item list and returns focus to code
        ' entry.
        If e.KeyCode = Keys.Escape Then
            PrikaziStavke()
            txtEAN.Select()
            Exit Sub
        End If

        If e.KeyCode = Keys.Delete Then

            ' The permission check uses the warehouse that owns the document in its current
            ' direction: Dopremno when chkUlaz is ticked (ULAZ), otherwise Otpremno (IZLAZ).
            If SmijeDOK_NaBazi(IIf(chkUlaz.Checked = True, cboDopremno.SelectedValue, cboOtpremno.SelectedValue), IIf(chkUlaz.Checked = True, "ULAZ", "IZLAZ")) = False Then
                Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
                Application.DoEvents()
                Exit Sub
            End If

            ' Deletion goes ahead only while btnZakljuci is enabled and a row is both present and
            ' selected.
            If Me.btnZakljuci.Enabled = False Or Me.dgvMedjuskladisnaicaUGO.RowCount = 0 Or Me.dgvMedjuskladisnaicaUGO.SelectedRows.Count = 0 Then
                Exit Sub
            End If

            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(4183, "Brisanje stavke"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

            Try
                ' Both statements run as one batch: the item is removed, then every later item
                ' moves down one place so numbering stays unbroken. For example, deleting item 3
                ' of 5 turns items 4 and 5 into 3 and 4.
                Dim CommandString As String = "DELETE FROM MedjusklS where IDGlave=@IDGlave and BrStavke=@BrStavke;" & _
                    "UPDATE MedjusklS set BrStavke=BrStavke-1 where IDGlave=@IDGlave and BrStavke >@BrStavke"

                Dim myCommand = New SqlCommand(CommandString, myConnection)

                myCommand.CommandText = CommandString
                myCommand.Parameters.AddWithValue("@IDGlave", nudIDMed.Value)
                ' The item number comes from the selected row before the grid reloads;
                ' PrikaziStavke afterwards shows the renumbered items.
                myCommand.Parameters.AddWithValue("@BrStavke", dgvMedjuskladisnaicaUGO.SelectedRows(0).Cells("BrStavke").Value)
                myCommand.ExecuteNonQuery()
                PrikaziStavke()
                ' Clears the entry fields and unlocks the code field so the next item can be
                ' entered straight away.
                txtEAN.Text = Nothing
                lblNazivArtikla.Text = Nothing
                nudKolicina.Value = 0
                txtEAN.Enabled = True
                txtEAN.Focus()
            Catch ex As Exception
                Poruka(ml_string(3362, "GREŠKA PRI BRISANJU ! (") & ex.Message & ")")
            End Try

        End If

    End Sub

    Private Sub nudGodina_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.ValueChanged
        ' This runs on every year change, even during loading. Changing nudBroj reloads the
        ' document through nudBroj_ValueChanged. If ZadnjaMedjuskladisnica throws (the locations
        ' are not bound yet while the form is built), the previous number is kept.
        Try
            ' The suggested number is the last one that ZadnjaMedjuskladisnica reports plus one.
            nudBroj.Value = ZadnjaMedjuskladisnica(False) + 1
        Catch ex As Exception
        End Try
        ' Until the form has finished loading, only the number is updated and the prompts that
        ' follow are skipped.
        If mFormLoaded = False Then Exit Sub
        If nudGodina.Value <> Date.Now.Year Then
            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3328, "Odabrana godina različita je od trenutne !!! ") & vbLf & ml_string(3329, "Želite li nastaviti ?"), ml_string(3330, "OPREZ"), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.No Then
                nudGodina.Select()
                Exit Sub
            End If
        End If
        ' A date whose year differs from the chosen year only causes a warning; nothing is
        ' changed.
        If Not Year(dtpDatum.Value) = nudGodina.Value Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3331, "UPISANI DATUM NE ODGOVARA UPISANOJ GODINI!"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
    End Sub

    Private Sub nudBroj_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBroj.ValueChanged
        ' While nudSpremanje is set, a number change does not reload the document, so
        ' btnGenerirajUlaz can fetch a number without swapping the displayed document.
        If nudSpremanje = True Then Exit Sub
        PrikaziMedjuskl()
    End Sub
    ''' <summary>
    ''' Updates the date (day only, time dropped) and the note on the current header, plus one
    ''' warehouse field. That field is Otpremno for an input and Dopremno for an output, so the
    ''' warehouse the document belongs to is not changed here.
    ''' </summary>
    Private Sub btnUpdateGlave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateGlave.Click

        If SmijeDOK_NaBazi(IIf(chkUlaz.Checked = True, cboDopremno.SelectedValue, cboOtpremno.SelectedValue), IIf(chkUlaz.Checked = True, "ULAZ", "IZLAZ")) = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        Try

            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(4564, "Ažuriranje zaglavlja"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            Dim SQLporuka As String = ""
            Dim myUpdateCommand = New SqlCommand(SQLporuka, myConnection)

            If chkUlaz.Checked = True Then
                SQLporuka = "Update MedjusklG SET Otpremno=" & cboOtpremno.SelectedValue & " ,Datum='" & Format(dtpDatum.Value, "yyyy-MM-dd") & "' , Napomena=@Napomena where ID=" & nudIDMed.Value
            Else
                SQLporuka = "Update MedjusklG SET Dopremno=" & cboDopremno.SelectedValue & " ,Datum='" & Format(dtpDatum.Value, "yyyy-MM-dd") & "' , Napomena=@Napomena where ID=" & nudIDMed.Value
            End If
            myUpdateCommand.CommandText = SQLporuka
            ' The note goes in as a parameter. The warehouse, date and ID are written into the SQL
            ' text directly.
            myUpdateCommand.Parameters.AddWithValue("@Napomena", txtNapomena.Text)
            myUpdateCommand.ExecuteNonQuery()
            nudBroj.Focus()
            Poruka(ml_string(3364, "ZAGLAVLJE DOKUMENTA USPJEŠNO AŽURIRANO"))
        Catch ex As Exception
            ' On any failure the header is left as it was in the database and only a generic error
            ' is shown.
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4565, "Greška pri ažuriranju zaglavlja dokumenta."), ml_string(4582, "Ugostiteljska međuskladišnica"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Creates the input document linked to the current one. It checks that a fiscal day is open on
    ''' Dopremno and that no earlier input points back to this document, then writes a new header
    ''' and copies each item. It finally closes the new document through ZakljuciMedjuskladisnicu,
    ''' and removes the new rows again if anything fails after the header was written.
    ''' </summary>
    Private Sub btnGenerirajUlaz_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGenerirajUlaz.Click

        If modSmartOffice.ZBO_Z(cboDopremno.SelectedValue) = Nothing Then
            modSmartOffice.Poruka(ml_string(4583, "NA DOPREMNOM SKLADIŠTU, FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If

        If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4569, "ŽELITE LI GENERIRATI MEĐUSKLADIŠNI ULAZ ?"), ml_string(4584, "UGOSTITELJSKA MEĐUSKLADIŠNICA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim CommandString As String = ""
        Dim myUpdateCommand = New SqlCommand(CommandString, myConnection)
        Dim MedjusklSDt As New DataTable
        Dim MedjusklGDt As New DataTable
        Dim NoviIDGlave As Long = 0
        Dim BrMedjusklG As Long = 0
        Dim GlavaUpisana As Boolean = False

        Try
            ' A header whose IDOrg equals the current ID is an input already generated from this
            ' document; finding one stops the run, so a document produces at most one linked
            ' input.
            MedjusklGDt = modSmartOffice.SelectResult("Select * from MedjusklG where IDOrg=" & nudIDMed.Value, Nothing, True)
            If MedjusklGDt.Rows.Count > 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4573, "ZA ODABRANI MEĐUSKLADIŠNI IZLAZ VEĆ POSTOJI AUTOMATSKI GENERIRANI ULAZ"), ml_string(4585, "UGOSTITELJSKI MEĐUSKLADIŠNI IZLAZ"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' The flag is raised only around the number lookup, so nudBroj_ValueChanged does not
            ' reload the screen in the middle of generation.
            nudSpremanje = True
            BrMedjusklG = ZadnjaMedjuskladisnica(True) + 1
            nudSpremanje = False

            ' The ID is built as text and then converted to Long: Dopremno padded to 5 digits, the
            ' last two digits of the year, a fixed 10, and the number padded to 9 digits.
            ' Warehouse 3, year 2024 and number 7 give "00003" "24" "10" "000000007", which
            ' becomes 324100000000007.
            NoviIDGlave = cboDopremno.SelectedValue.ToString.PadLeft(5, "0") & Mid(nudGodina.Value, 3, 2).PadLeft(2, "0") & 10 & BrMedjusklG.ToString.PadLeft(9, "0")

            ' IDENTITY_INSERT is switched on so the built ID can be written into the ID column,
            ' and switched off in the same batch. Ulaz=1 marks the row as an input, IDOrg keeps
            ' the source ID, and Z takes the fiscal day value of Dopremno.
            CommandString = "SET IDENTITY_INSERT MedjuSklG ON; INSERT INTO MedjusklG (ID,Otpremno, Dopremno, Godina, RBMedjuskl, Datum, Ulaz, Napomena, Zakljuceno, Storno, VrstaSkladista, UserOrg, DatumOrg, Z, ExportZaklj, ExportStorno,IDOrg) " & _
                            " VALUES (" & NoviIDGlave & "," & cboOtpremno.SelectedValue & "," & cboDopremno.SelectedValue & "," & nudGodina.Value & "," & BrMedjusklG & ",'" & Format(dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") & "',1,@Napomena,0,0,'U',@UserOrg,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & ZBO_Z(cboDopremno.SelectedValue) & ",0,0," & nudIDMed.Value & "); SET IDENTITY_INSERT MedjuSklG OFF"
            myUpdateCommand.CommandText = CommandString
            myUpdateCommand.Parameters.Clear()
            myUpdateCommand.Parameters.AddWithValue("@Napomena", txtNapomena.Text)
            myUpdateCommand.Parameters.AddWithValue("@UserOrg", My.User.Name)
            myUpdateCommand.ExecuteNonQuery()
            ' From here on, a failure must also remove the header that was just written; the catch
            ' block relies on this flag.
            GlavaUpisana = True

            '///////////////////////////////////////////////////UPIS STAVKI///////////////////////////////////////////////////////////////////////////////////////////////
            MedjusklSDt = modSmartOffice.SelectResult("Select * from MedjusklS where IDGlave=" & nudIDMed.Value, Nothing, True)
            ' Items keep their BrStavke numbers. Each source article is mapped with
            ' PretvoreniArtikl to its equivalent for Dopremno, and the source article ID is kept
            ' in IDArtiklaUlaz.
            For I As Integer = 0 To MedjusklSDt.Rows.Count - 1
                ' Decimal values are turned to text and their commas swapped for dots so SQL reads
                ' them as numbers; for example, a quantity shown as 1,5 is written as 1.5.
                CommandString = "INSERT INTO MedjusklS (IDGlave, BrStavke, IDArtikla, Kolicina, NC, UnesenaKolicina, UnesenaCijena, UdioJMJ, PDVID, PDVStopa, PDVIznos, EAN, IDArtiklaUlaz , VPCInterna, Marza, MarzaIznos ) " & _
                                                        "VALUES (" & NoviIDGlave & "," & MedjusklSDt.Rows(I)("BrStavke") & "," & PretvoreniArtikl(cboDopremno.SelectedValue, MedjusklSDt.Rows(I)("IDArtikla")) & "," & _
                                                         Replace(CStr(MedjusklSDt.Rows(I)("Kolicina")), ",", ".") & "," & _
                                                        Replace(CStr(MedjusklSDt.Rows(I)("NC")), ",", ".") & "," & _
                                                        Replace(CStr(MedjusklSDt.Rows(I)("UnesenaKolicina")), ",", ".") & "," & _
                                                        Replace(CStr(MedjusklSDt.Rows(I)("UnesenaCijena")), ",", ".") & "," & _
                                                        Replace(CStr(MedjusklSDt.Rows(I)("UdioJMJ")), ",", ".") & "," & _
                                                        MedjusklSDt.Rows(I)("PDVID") & "," & _
                                                        Replace(CStr(MedjusklSDt.Rows(I)("PDVStopa")), ",", ".") & "," & _
                                                        Replace(CStr(MedjusklSDt.Rows(I)("PDVIznos")), ",", ".") & ",@EAN," & _
                                                        MedjusklSDt.Rows(I)("IDArtikla") & "," & Replace(CStr(MedjusklSDt.Rows(I)("VPCInterna")), ",", ".") & "," & Replace(CStr(MedjusklSDt.Rows(I)("Marza")), ",", ".") & "," & Replace(CStr(MedjusklSDt.Rows(I)("MarzaIznos")), ",", ".") & ")"
                myUpdateCommand.CommandText = CommandString
                myUpdateCommand.Parameters.Clear()
                ' The EAN comes from the mapped article, not the source one, so it matches the
                ' IDArtikla written on the new item.
                myUpdateCommand.Parameters.AddWithValue("@EAN", CStr(EANArtikla(PretvoreniArtikl(cboDopremno.SelectedValue, MedjusklSDt.Rows(I)("IDArtikla")))))
                myUpdateCommand.ExecuteNonQuery()

            Next

            ' Closing runs only after every item is written; if it throws, the catch block still
            ' deletes the new header and its items.
            ZakljuciMedjuskladisnicu(NoviIDGlave, False, False, False)

        Catch ex As Exception
            ' Cleanup deletes the items first and then the header, in one batch. Errors during
            ' cleanup are ignored so the user still sees the main error message.
            If GlavaUpisana = True Then
                Try
                    myUpdateCommand.Parameters.Clear()
                    myUpdateCommand.CommandText = "DELETE FROM MedjusklS where IDGlave=@ID; DELETE FROM MedjusklG where ID=@ID"
                    myUpdateCommand.Parameters.AddWithValue("@ID", NoviIDGlave)
                    myUpdateCommand.ExecuteNonQuery()
                Catch
                End Try
            End If
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4586, "GREŠKA PRI KREIRANJU UGOSTITELJSKOG MEĐUSKLADIŠNOG ULAZA"), ml_string(4584, "UGOSTITELJSKA MEĐUSKLADIŠNICA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub


    Private Sub dgvMedjuskladisnaicaUGO_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMedjuskladisnaicaUGO.CellContentClick

    End Sub

    Private Sub nudCijena_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudCijena.ValueChanged

    End Sub

    Private Sub nudKolicina_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKolicina.ValueChanged

    End Sub


    Private Sub btnUcitaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUcitaj.Click

        ' The only step here is the permission check used by the other handlers, which shows the
        ' message and stops when the document does not belong to this database.
        If SmijeDOK_NaBazi(IIf(chkUlaz.Checked = True, cboDopremno.SelectedValue, cboOtpremno.SelectedValue), IIf(chkUlaz.Checked = True, "ULAZ", "IZLAZ")) = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If


    End Sub


    Private Sub dtpDatum_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDatum.LostFocus

        ' Date checks run only while btnZakljuci is enabled.
        If btnZakljuci.Enabled = False Then Exit Sub

        If Not Year(dtpDatum.Value) = nudGodina.Value Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3331, "UPISANI DATUM NE ODGOVARA UPISANOJ GODINI!"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
        ' The locked-period result is kept in the form field LockPeriod. A locked date is replaced
        ' with the current time and focus goes back to the date, so the user must confirm a new
        ' date.
        LockPeriod = PostojiLock(dtpDatum.Value, IIf(chkUlaz.Checked = True, cboDopremno.SelectedValue, cboOtpremno.SelectedValue))
        If LockPeriod = True Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3574, "Datum je u zaključanom periodu"), ml_string(3575, "Provjera zaključanog perioda"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            dtpDatum.Value = DateTime.Now
            dtpDatum.Focus()
            Exit Sub
        End If

        ' mPostojiInventura holds whether a closed inventory conflicts with the date for the
        ' document's warehouse (type "U"). A conflict resets the date to now, just as a locked
        ' period does.
        mPostojiInventura = PostojiInventura(dtpDatum.Value, IIf(chkUlaz.Checked = True, cboDopremno.SelectedValue, cboOtpremno.SelectedValue), "U")
        If mPostojiInventura = True Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4167, "Datum zaključenja dokumenta ne može biti prije već zaključene inventure!"), ml_string(4168, "Provjera da li postoji zaključena inventura"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            dtpDatum.Value = DateTime.Now
            dtpDatum.Focus()
            Exit Sub
        End If
    End Sub

End Class
