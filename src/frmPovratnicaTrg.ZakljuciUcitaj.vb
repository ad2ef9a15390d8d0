' Closes a return document, deletes its lines, updates its header, and pulls scanned data from a
' handheld terminal. Closing runs a chain of guards in order: the database check, permission 96, a
' non-empty document, an open fiscal day while Lorraren is "0", no later closed inventory and, if
' enabled, a stock check. Only then does it ask for confirmation and call ZakljuciPovrat. The
' document ID in nudIDPov keys every database statement here. nudGridIndex holds the clicked grid
' row and is reset to -1 after closing or deleting. Loading from a terminal picks a reader by the
' RTModel setting, then passes control to frmInventuraSKasa through RTVrstaDokumenta and RTMT.
Option Strict Off
Option Explicit On

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports DevExpress.XtraEditors
Imports System.Windows.Forms

Partial Public Class frmPovratnicaTrg
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Every guard below exits before the confirmation prompt, so nothing is written to the
    ''' database unless all of them pass.
    ''' </summary>
    Private Sub btnZakljuci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZakljuci.Click
        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") Then : Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!")) : Windows.Forms.Application.DoEvents() : Exit Sub : End If
        If DozvolaOK(96, gUserID, True) = False Then Exit Sub
        ' And binds tighter than Or, so the exit happens when the ID is 0, or when the grid is
        ' empty and btn_ambalaza is not red. For example, an empty grid with a red button and ID
        ' 12 passes.
        If (dgvPovrat.RowCount = 0 And btn_ambalaza.BackColor <> Color.Red) Or nudIDPov.Value = 0 Then XtraMessageBox.Show(ml_string(3356, "DOKUMENT KOJI NE SADRŽI STAVKE NIJE MOGUĆE ZAKLJUČITI."), ml_string(4933, "POVRATNICA"), MessageBoxButtons.OK, MessageBoxIcon.Information) : Exit Sub
        ' This is a single-line nested If. The fiscal-day check runs only while the Lorraren
        ' setting is "0", which is the default.
        If GetSetting("Bratenex", "OM", "Lorraren", "0") = "0" Then If ZBO_Z(cboMT.SelectedValue) = Nothing Then Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !")) : Exit Sub
        ' The fiscal-day date is read even when FiskalniDan turns out False, because the IIf below
        ' evaluates both of its branches.
        Dim fDatumZBO As Date
        fDatumZBO = ZBO_Datum(cboMT.SelectedValue)


        Dim FiskalniDan As Boolean
        ' The setting defaults to "1", so the fiscal-day date is used unless the setting is
        ' explicitly changed.
        If GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1" Then FiskalniDan = True Else FiskalniDan = False
        Dim dt As DataTable
        dt = SelectResult("select Datum from PovratG where ID=" & nudIDPov.Value, Nothing, True)
        ' A missing header row stops the close, since its Datum is needed to build DatumDok.
        If dt.Rows.Count = 0 Then XtraMessageBox.Show(ml_string(4934, "ID POVRATA ") & nudIDPov.Value & ml_string(3358, " NE POSTOJI U BAZI."), ml_string(4935, "TRG POVRAT"), MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
        Dim DatumDok As Date
        ' DatumDok takes the fiscal-day date or the stored document date, and appends the current
        ' clock time in either case. IIf evaluates both expressions, so dt.Rows(0)("Datum") is
        ' formatted whichever branch is chosen.
        DatumDok = IIf(FiskalniDan, fDatumZBO & " " & Format(Now, "HH:mm:ss"), Format(dt.Rows(0)("Datum"), "yyyy-MM-dd") & " " & Format(Now, "HH:mm:ss"))

        ' The result is kept in the form-level field mPostojiInventura. Any closed inventory that
        ' this date falls before blocks the close.
        mPostojiInventura = PostojiInventura(DatumDok, cboMT.SelectedValue, "T")
        If mPostojiInventura Then : XtraMessageBox.Show(ml_string(4167, "Datum zaključenja dokumenta ne može biti prije već zaključene inventure!"), ml_string(4168, "Provjera da li postoji zaključena inventura"), MessageBoxButtons.OK, MessageBoxIcon.Information) : Exit Sub : End If


        ' The negative-stock check runs only when the setting is "1". It is off by default.
        If GetSetting("Bratenex", "OM", "NedozvoljenOdlazakUminus", "0") = "1" Then

            Dim Zaliha As Decimal = 0
            Dim dttr As DataTable = Nothing
            ' dtt collects only the articles that would fall below zero. It becomes the grid
            ' source for frmArtikliUMinusu.
            Dim dtt As New DataTable("dt")
            Dim dc, dc1, dc2, dc3 As DataColumn
            Dim dr As DataRow

            dc = New DataColumn("EAN", GetType(String))
            dc1 = New DataColumn("Naziv", GetType(String))
            dc2 = New DataColumn("Zaliha", GetType(Decimal))
            dc3 = New DataColumn("UnesenaKolicina", GetType(Decimal))

            dtt.Columns.Add(dc)
            dtt.Columns.Add(dc1)
            dtt.Columns.Add(dc2)
            dtt.Columns.Add(dc3)


            ' Lines are summed per article. An article scanned on several lines is
            ' therefore checked once against stock, with its total quantity.
            dttr = SelectResult(" Select MIN(PovratS.EAN) as EAN, case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, SUM(PovratS.Kolicina) as Kolicina,PovratS.IDArtikla from PovratS inner join Artikli on Artikli.ID = PovratS.IDArtikla where PovratS.IDGlave = " & nudIDPov.Value & " group by Artikli.Naziv,PovratS.IDArtikla,Artikli.Sifra order by Artikli.Naziv", Nothing, True)


            For i As Integer = 0 To dttr.Rows.Count - 1

                ' Stock is taken at the exact DatumDok moment, the same time the close will be
                ' stamped with.
                Zaliha = ZalihaArtikla(cboMT.SelectedValue, Format(DatumDok, "yyyy-MM-dd HH:mm:ss"), dttr.Rows(i).Item("IDArtikla"))

                ' The returned quantity is subtracted from stock. With Zaliha 5 and Kolicina 7 the
                ' result is -2, so the article is listed. With Zaliha 7 and Kolicina 7 the result
                ' is 0, which passes.
                If Zaliha - dttr.Rows(i).Item("Kolicina") < 0 Then

                    dr = dtt.NewRow

                    dr("EAN") = dttr.Rows(i).Item("EAN")
                    dr("Naziv") = dttr.Rows(i).Item("Naziv")
                    dr("Zaliha") = Zaliha
                    dr("UnesenaKolicina") = dttr.Rows(i).Item("Kolicina")

                    dtt.Rows.Add(dr)

                End If

            Next
            ' A single offending article blocks the whole close. The dialog lists all of them,
            ' then the handler exits.
            If dtt.Rows.Count > 0 Then
                XtraMessageBox.Show(ml_string(4551, "NE MOŽETE ZAKLJUČITI DOKUMENT ZBOG ARTIKALA KOJI BI NAKON ZAKLJUČENJA MOGLI BITI U MINUSU."), ml_string(4212, "ZAKLJUČENJE"), MessageBoxButtons.OK, MessageBoxIcon.Information)

                My.Forms.frmArtikliUMinusu.lblMT.Text = cboMT.Text
                ' The label shows the picker's date, not the computed DatumDok.
                My.Forms.frmArtikliUMinusu.lblDatumDok.Text = Format(dtpDatum.Value, "dd.MM.yyyy HH:mm:ss")
                My.Forms.frmArtikliUMinusu.lblBrojDok.Text = nudBroj.Value
                My.Forms.frmArtikliUMinusu.lblVrstaDok.Text = ml_string(4936, "TRGOVAČKI POVRAT")
                My.Forms.frmArtikliUMinusu.dgv.DataSource = dtt

                My.Forms.frmArtikliUMinusu.ShowDialog()
                Exit Sub
            End If

        End If


        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3359, "ZAKLJUČENJE DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        ' poruka_radim is called with False before the work and True after it. DoEvents lets the
        ' message repaint before the blocking call runs.
        poruka_radim(False, "", "") : Windows.Forms.Application.DoEvents()
        ' On success the document is reloaded with PrikaziPovrat. On failure only the error is
        ' shown and the grid is left as it was.
        If ZakljuciPovrat(nudIDPov.Value, False, True, chkKonsignacija.Checked) = True Then
            poruka_radim(True, "", "") : Windows.Forms.Application.DoEvents()
            nudGridIndex.Value = -1
            PrikaziPovrat()
        Else
            poruka_radim(True, "", "") : Windows.Forms.Application.DoEvents()
            nudGridIndex.Value = -1
            XtraMessageBox.Show(ml_string(3360, "GREŠKA PRI ZAKLJUČENJU DOKUMENTA !"), ml_string(3359, "ZAKLJUČENJE DOKUMENTA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        ' Both outcomes re-enable barcode entry, which dgvPovrat_Click disables.
        txtEAN.Enabled = True
        cboMT.Focus()

    End Sub

    Private Sub dgvPovrat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvPovrat.Click
        ' With rows present, SelectedRows(0) is assumed to exist when the index is read.
        If dgvPovrat.RowCount = 0 Then Exit Sub
        ' Selecting a line turns off barcode entry so the shown line can be edited instead of a
        ' new one being scanned.
        txtEAN.Enabled = False
        PrikaziStavku()
        nudGridIndex.Value = dgvPovrat.SelectedRows(0).Index
    End Sub

    Private Sub dgvPovrat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvPovrat.KeyDown

        ' The database check applies only to the Delete key. Other keys pass straight through.
        If e.KeyCode = Keys.Delete AndAlso Not SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") Then : Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!")) : Windows.Forms.Application.DoEvents() : Exit Sub : End If

        If e.KeyCode = Keys.Delete Then
            ' Deleting is allowed only while btnZakljuci is enabled, tying line removal to whether
            ' the document can still be closed.
            If btnZakljuci.Enabled = False Or dgvPovrat.RowCount = 0 Then Exit Sub
            If XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(4183, "Brisanje stavke"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            Try

                Dim sql As String
                sql = "DELETE FROM PovratS where IDGlave=@IDGlave and BrStavke=@BrStavke;"
                sql = sql & "UPDATE PovratS set BrStavke=BrStavke-1 where IDGlave=@IDGlave and BrStavke >@BrStavke"

                Dim cmd As New SqlClient.SqlCommand(sql, myConnection)
                cmd.CommandText = sql
                cmd.Parameters.AddWithValue("@IDGlave", nudIDPov.Value)
                cmd.Parameters.AddWithValue("@BrStavke", dgvPovrat.SelectedRows(0).Cells("BrStavke").Value)
                cmd.ExecuteNonQuery()

                ' The index is reset before PrikaziStavke reloads the grid. NovaStavka then
                ' prepares entry for the next line.
                nudGridIndex.Value = -1
                PrikaziStavke()
                NovaStavka()
                txtEAN.Focus()
            Catch ex As Exception
                ' The database error text is appended to the message inside parentheses.
                Poruka(ml_string(3362, "GREŠKA PRI BRISANJU ! (") & ex.Message & ")")
            End Try
        End If
    End Sub

    Private Sub GroupBox3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox3.Enter

    End Sub

    ''' <summary>
    ''' Writes the partner, date and note from the form back to the header row of the current
    ''' document.
    ''' </summary>
    Private Sub btnUpdateGlave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateGlave.Click

        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") Then : Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!")) : Windows.Forms.Application.DoEvents() : Exit Sub : End If

        Try
            If XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(4564, "Ažuriranje zaglavlja"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            Dim sql As String
            sql = ""
            Dim cmd As New SqlClient.SqlCommand(sql, myConnection)
            sql = "Update PovratG SET PartnerID=@PartnerID, Datum=@Datum , Napomena=@Napomena where ID=@ID"
            cmd.CommandText = sql
            cmd.Parameters.AddWithValue("@PartnerID", cboDobavljac.SelectedValue)
            ' The date keeps the picked day but replaces its time with the current clock time,
            ' sent as a "yyyy-MM-dd HH:mm:ss" string.
            cmd.Parameters.AddWithValue("@Datum", Format(dtpDatum.Value, "yyyy-MM-dd ") & Format(Now, "HH:mm:ss"))
            cmd.Parameters.AddWithValue("@Napomena", txtNapomena.Text)
            cmd.Parameters.AddWithValue("@ID", nudIDPov.Value)
            cmd.ExecuteNonQuery()
            nudBroj.Focus()

            Poruka(ml_string(3364, "ZAGLAVLJE DOKUMENTA USPJEŠNO AŽURIRANO"))

        Catch ex As Exception
            ' The exception details are not shown, only the generic message.
            XtraMessageBox.Show(ml_string(4565, "Greška pri ažuriranju zaglavlja dokumenta."), ml_string(4937, "Trgovački povrat"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub PrikaziBrojDok()
        Try
            ' The proposed number is the last return number plus one. Any failure is swallowed and
            ' leaves nudBroj unchanged.
            nudBroj.Value = ZadnjiPovrat() + 1
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnUcitaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUcitaj.Click

        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") Then : Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!")) : Windows.Forms.Application.DoEvents() : Exit Sub : End If
        ' This is the same single-line nested If as in btnZakljuci_Click. The fiscal-day check
        ' applies only while Lorraren is "0".
        If GetSetting("Bratenex", "OM", "Lorraren", "0") = "0" Then If ZBO_Z(cboMT.SelectedValue) = Nothing Then Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !")) : Exit Sub

        If XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(4115, "Povlačenje podataka s RT-a."), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        ' The RAPI object is created before the Try so that the Finally block can disconnect and
        ' dispose it on every path, including each Exit Sub.
        Dim myRapi As New OpenNETCF.Desktop.Communication.RAPI
        Try

        ' Every model other than "2" runs the external program from the RTProgram setting. Shell
        ' waits for it to exit with no time limit (-1).
        If GetSetting("Bratenex", "OM", "RTModel", "0") <> "2" Then

            Dim strProg As String
            strProg = GetSetting("Bratenex", "OM", "RTProgram", "C:\")
            Try
                ' A launch failure ends the handler before any reading happens.
                Shell(strProg, AppWinStyle.Hide, True, -1)
            Catch ex As Exception
                XtraMessageBox.Show("" & ml_string(3382, "GREŠKA") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

        ElseIf GetSetting("Bratenex", "OM", "RTModel", "0") = "2" Then
            poruka_radim(False, ml_string(4119, "PRIČEKAJTE POVLAČIM PODATKE SA TERMINALA..."), "")
            Windows.Forms.Application.DoEvents()
            ' The device file is copied to this PC path. The reader chosen below for model "2" is
            ' a separate call.
            Dim cfilename As String = mSmartOfficeTalvenor & "\PT-90\GET\Dok.txt" 'PC
            Dim pfilename As String = "\SmartHandy\SYNC\SEND\Dok.txt" 'Terminal
            Try

                ' A missing device shows its message for two seconds, then exits without reading.
                If myRapi.DevicePresent Then ' check if it's there
                    myRapi.Connect()
                    If myRapi.Connected Then ' if we have reached this point a partnership has been created
                        myRapi.CopyFileFromDevice(cfilename, pfilename, True) 'True' overwrites the existing PC file
                    Else
                        ' A failed connection is thrown into the Catch below, so it is reported as
                        ' data not pulled.
                        Throw New InvalidOperationException()
                    End If
                Else
                    poruka_radim(False, ml_string(4120, "TERMINAL NIJE PRIKLJUČEN NA RAČUNALO !"), "")
                    Windows.Forms.Application.DoEvents()
                    Threading.Thread.Sleep(2000)
                    poruka_radim(True, "", "")
                    Exit Sub
                End If
                poruka_radim(True, "", "")
                XtraMessageBox.Show(ml_string(4121, "PODACI UREDNO POVUČENI !"), ml_string(4122, "POVLAČENJE PODATAKA SA RT-a"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Windows.Forms.Application.DoEvents()
                ' The file on the terminal is deleted only after the copy succeeds and the user
                ' acknowledges it.
                myRapi.DeleteDeviceFile(pfilename)
                XtraMessageBox.Show(ml_string(4123, "DATOTEKA Dok.txt NA TERMINALU USPJEŠNO OBRISANA !"), ml_string(4122, "POVLAČENJE PODATAKA SA RT-a"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Windows.Forms.Application.DoEvents()
            Catch ex As Exception
                poruka_radim(True, "", "")
                XtraMessageBox.Show(ml_string(4124, "GREŠKA - PODACI NISU POVUČENI !") & vbNewLine & ex.Message, ml_string(4125, "SLANJE PODATAKA NA RT"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        End If

        If XtraMessageBox.Show(ml_string(4126, "ŽELITE LI UČITATI PODATKE?"), ml_string(4127, "UČITAVANJE SA RT-A"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        Dim bOK As Boolean
        bOK = False
        ' The reader is chosen by RTModel, and for model "0" also by RTVerzija. Any other RTModel
        ' value leaves bOK False and ends with the error message.
        If GetSetting("Bratenex", "OM", "RTModel", "0") = "0" Then

            '1
            If GetSetting("Bratenex", "OM", "RTVerzija", "1") = "2" Then 'Nova verzija
                bOK = FormulaF734(cboMT.SelectedValue)
            Else
                bOK = FormulaNova(cboMT.SelectedValue)
            End If

        ElseIf GetSetting("Bratenex", "OM", "RTModel", "0") = "1" Then

            '2 Zebex PDL-20
            bOK = ZebexPDL20(cboMT.SelectedValue)

        ElseIf GetSetting("Bratenex", "OM", "RTModel", "0") = "2" Then

            bOK = Argox_PT90(cboMT.SelectedValue)
            ' This reuses the connection opened above. The directory is created only after a
            ' successful read.
            If bOK Then myRapi.CreateDeviceDirectory("\SmartHandy\SYNC\BRISI")

        ElseIf GetSetting("Bratenex", "OM", "RTModel", "0") = "3" Then

            bOK = Cipherlab8200(cboMT.SelectedValue)

        End If

        If bOK Then
            Me.Cursor = Cursors.Default
            XtraMessageBox.Show(ml_string(4128, "Podaci s RT-a uspješno preneseni ! "), ml_string(1997, "Povrat"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' These shared values tell frmInventuraSKasa which document type and store to work
            ' with, together with the consignment flag.
            RTVrstaDokumenta = RTDokument.Povratnica
            RTMT = cboMT.SelectedValue
            My.Forms.frmInventuraSKasa.chkKonsignacija.Checked = Me.chkKonsignacija.Checked
            My.Forms.frmInventuraSKasa.Show()
        Else
            Me.Cursor = Cursors.Default
            XtraMessageBox.Show(ml_string(4938, "Greška pri kreiranju povrata s podacima iz RT-a. "), ml_string(4939, "RT povrat"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Me.Cursor = Cursors.Default
        Finally
            ' Disconnect is called only when a connection exists. Dispose is called in every case.
            If myRapi.Connected Then myRapi.Disconnect()
            myRapi.Dispose()
        End Try

    End Sub

    Private Sub nudMarzaP_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudMarzaP.ValueChanged

    End Sub

    Private Sub cboMT_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedValueChanged

    End Sub
End Class
