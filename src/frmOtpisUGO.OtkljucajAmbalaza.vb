' Handles the header update, unlocking, info display and packaging save for a catering write-off
' document, with nudIDOtp holding the current document ID that every handler reads. Each button
' handler first checks SmijeDOK_NaBazi for the selected location and stops with a message if the
' document type cannot be worked on this database. Unlocking reads the OtpisG row and refuses on
' several conditions before calling OtkljucajOtpis and reloading with PrikaziOtpis. The packaging
' save can create the header first and then, inside one transaction, replaces the document's rows
' in ambalaza_inventar.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Partial Public Class frmOtpisUGO
    Inherits DevExpress.XtraEditors.XtraForm

    Private LockPeriod As Boolean = False
    Private mFormLoaded As Boolean = False
    Private mPostojiInventura As Boolean = False

#Region "Varijable potrebne za mogućnost pregledavanja otpisa "

    ''' <summary>
    ''' Writes the date, note and donation flag onto the OtpisG row for nudIDOtp after a Yes
    ''' confirmation; any error ends in the same generic message, so the user never sees the
    ''' exception text here.
    ''' </summary>
    Private Sub btnUpdateGlave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateGlave.Click
        If SmijeDOK_NaBazi(Me.cboMT.SelectedValue, "IZLAZ") = False Then
            Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        Try
            If XtraMessageBox.Show(MLString.ml_string(3349, "Jeste li sigurni ?"), MLString.ml_string(4564, "Ažuriranje zaglavlja"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            Dim myCommand As SqlCommand
            Dim SSQL As String = ""
            ' The command is created with empty text and gets its real SQL two lines later.
            myCommand = New SqlCommand(SSQL, myConnection)
            ' The date is sent as yyyy-MM-dd text and the checkbox as 1 or 0, while the note goes
            ' through the @Napomena parameter.
            SSQL = "Update OtpisG SET Datum='" & Format(dtpDatum.Value, "yyyy-MM-dd") & "' , Napomena=@Napomena , donacija=" & If(Me.chkDonacija.Checked, "1", "0") & " where ID=" & Me.nudIDOtp.Value
            myCommand.CommandText = (SSQL)
            myCommand.Parameters.AddWithValue("@Napomena", txtNapomena.Text)
            myCommand.ExecuteNonQuery()
            Me.nudBroj.Focus()

            Poruka(MLString.ml_string(3364, "ZAGLAVLJE DOKUMENTA USPJEŠNO AŽURIRANO"))
        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(4565, "Greška pri ažuriranju zaglavlja dokumenta."), MLString.ml_string(4786, "Ugostiteljski otpis"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub PrikaziBrojDok()
        Try
            ' Proposes the next number as ZadnjiOtpis + 1, so a last number of 41 gives 42; any
            ' failure is swallowed and leaves nudBroj as it was.
            Me.nudBroj.Value = Me.ZadnjiOtpis + 1
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnOtkljucaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOtkljucaj.Click
        If SmijeDOK_NaBazi(Me.cboMT.SelectedValue, "IZLAZ") = False Then
            Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        Try
            ' Permission 265 is checked for the current user before any unlocking query runs.
            If Not DozvolaOK(265, gUserID, True) Then Exit Sub
            ' A Nothing from ZBO_Z for the location stops the unlock with the fiscal-day-not-open
            ' message.
            If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                Poruka(MLString.ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If

            Dim lIDOtpisa As Long = 0
            ' Reads the closed flag, storno flag and close time, which the checks below and the
            ' inventory and lock queries depend on.
            Dim dtOts As DataTable = SmartOffice.SelectResult("Select Zakljuceno, Storno, DatumZaklj from OtpisG where ID=" & nudIDOtp.Value, Nothing, True)

            'Upozorenje da otpis ne postoji
            If dtOts.Rows.Count = 0 Then
                XtraMessageBox.Show(MLString.ml_string(4769, "OTPIS NE POSTOJI"), MLString.ml_string(4770, "OTKLJUČAVANJE OTPISA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            'Upozorenje da se ne može otključati otpis koji nije zaključen
            If dtOts.Rows(0)("Zakljuceno") = False Then
                XtraMessageBox.Show(MLString.ml_string(4771, "NE ZAKLJUČENI OTPIS NE MOŽETE OTKLJUČATI"), MLString.ml_string(4770, "OTKLJUČAVANJE OTPISA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            'Upozorenje da se ne može otključati otpis koji je storniran
            If dtOts.Rows(0)("Storno") = True Then
                XtraMessageBox.Show(MLString.ml_string(4772, "STORNIRANI OTPIS NE MOŽETE OTKLJUČATI"), MLString.ml_string(4770, "OTKLJUČAVANJE OTPISA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' Finds closed, non-cancelled inventories of type 1 for warehouse U at this location
            ' whose close time is at or after the write-off's close time; one such inventory still
            ' allows unlocking, two or more block it.
            Dim dtOts1 As DataTable = SmartOffice.SelectResult(" Select ID, DatumZaklj from InventuraG where MT=" & Me.cboMT.SelectedValue & " and VrstaSkladista='U' and VrstaInventure=1 and Zakljuceno=1 and Storno=0 " & " and DatumZaklj >= '" & Format(dtOts.Rows(0)("DatumZaklj"), "yyyy-MM-dd HH:mm:ss") & "'", Nothing, True)
            If dtOts1.Rows.Count > 1 Then
                XtraMessageBox.Show(MLString.ml_string(4136, "POSTOJI VIŠE OD JEDNA INVENTURA !") & vbNewLine & MLString.ml_string(4773, "OTPIS JE NEMOGUĆE OTKLJUČATI"), MLString.ml_string(4770, "OTKLJUČAVANJE OTPISA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' Sorting by LockDatum descending puts the newest lock first, so only row 0 is
            ' compared.
            Dim dtLocks As DataTable = SmartOffice.SelectResult("Select LockDatum from Lock where MT=" & Me.cboMT.SelectedValue & " order by LockDatum DESC", Nothing, True)
            If dtLocks.Rows.Count > 0 Then
                ' A lock time equal to or later than the write-off's close time blocks unlocking,
                ' because the comparison is >=.
                If dtLocks.Rows(0)("LockDatum") >= dtOts.Rows(0)("DatumZaklj") Then
                    XtraMessageBox.Show(MLString.ml_string(4774, "POSLOVNI PERIOD U KOJEM SE OTPIS NALAZI JE ZAKLJUČAN") & vbNewLine & MLString.ml_string(4773, "OTPIS JE NEMOGUĆE OTKLJUČATI"), MLString.ml_string(4770, "OTKLJUČAVANJE OTPISA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If

            If XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3367, "OTKLJUČAVANJE DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

            ' The result of OtkljucajOtpis only picks the message; the form is reloaded either
            ' way.
            If OtkljucajOtpis(Me.nudIDOtp.Value) Then
                Poruka(MLString.ml_string(4775, "OTPIS USPJEŠNO OTKLJUČANA"))
            Else
                Poruka(MLString.ml_string(4776, "OTPIS NIJE USPJEŠNO OTKLJUČANA"))
            End If

            dtOts = Nothing
            dtOts1 = Nothing
            dtLocks = Nothing

            ' Reloads the document so the controls show its state after the unlock attempt.
            PrikaziOtpis()
        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(4777, "GREŠKA PRI OTKLJUČAVANJU OTPISA"), MLString.ml_string(4778, "DOKUMENT OTPISA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub btnInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInfo.Click
        If SmijeDOK_NaBazi(Me.cboMT.SelectedValue, "IZLAZ") = False Then
            Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        ' Passes the table name and current ID to INFOdokumenta.
        INFOdokumenta("OtpisG", Me.nudIDOtp.Value)

    End Sub

#End Region

    Private Sub frmOtpisUGO_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Becomes True only once the form has been shown for the first time.
        mFormLoaded = True
    End Sub

    Public Sub New()
        InitializeComponent()

        ' The background colour comes from postavi_boje, and the DevExpress editor texts are
        ' switched to MsgBoxLocalizer for this form.
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

    Private Sub btn_ambalaza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ambalaza.Click
        ' Asks the packaging picker for rows with arguments 2, 1 and the current ID; a cancelled
        ' pick or a disabled btnZakljuci ends the handler before anything is written.
        Dim dt As DataTable = frm_odabir_ambalaze.odabir_ambalaze(2, 1, nudIDOtp.Value)
        If IsNothing(dt) Or btnZakljuci.Enabled = False Then
            Exit Sub
        Else
            ' Shows the busy message, which both the success path and the error path close again.
            poruka_radim(False, "", "")
        End If

        Dim cmd As New SqlClient.SqlCommand("", myConnection)
        Dim SSQL As String = ""
        Dim tr As SqlClient.SqlTransaction = Nothing
        Dim dt_art As New DataTable
        ' Remembers the ID so a failed save of a new header can put nudIDOtp back to its previous
        ' value.
        Dim stari_id As Decimal = nudIDOtp.Value
        Try
            ' The NC and MPC arrays run parallel to the picked rows and grow with ReDim Preserve
            ' to one entry per row index.
            Dim nc_art(0) As Decimal, mpc(0) As Decimal
            For i As Integer = 0 To dt.Rows.Count - 1
                ReDim Preserve nc_art(i)
                ReDim Preserve mpc(i)
                'dohvatit zadnje cijene
                Dim dt_cij As DataTable = Daj_trg_cijene(cboMT.SelectedValue, dt.Rows(i)("id"), Date.MinValue)
                ' No price table gives 0 for both prices; otherwise the first returned row
                ' supplies NC and MPC.
                If dt_cij Is Nothing Then
                    nc_art(i) = 0
                    mpc(i) = 0
                Else
                    nc_art(i) = dt_cij.Rows(0)("NC")
                    mpc(i) = dt_cij.Rows(0)("MPC")
                End If
            Next

            ' An ID of 0 means a new document, so a number is assigned and the header is inserted
            ' before the packaging rows.
            If nudIDOtp.Value = 0 Then
                ' nudSpremanje stays True only while PrikaziBrojDok sets the number.
                nudSpremanje = True
                PrikaziBrojDok()
                nudSpremanje = False

                Dim s1 As String = cboMT.SelectedValue.ToString.PadLeft(5, "0")
                Dim s2 As String = Mid(nudGodina.Value, 3, 2).PadLeft(2, "0")
                Dim s3 As String = "0"
                Dim s4 As String = nudBroj.Value.ToString.PadLeft(10, "0")
                ' The ID is five digits of location, two of year, a 0 and ten of number: location
                ' 12, year 2025 and number 42 give 000122500000000042, which becomes
                ' 122500000000042.
                Dim news_id As Long = CLng(s1 & s2 & s3 & s4)
                ' IDENTITY_INSERT is switched on so the composed ID can be written; the new header
                ' starts unclosed, not cancelled, warehouse U, with the current time as creation
                ' time.
                SSQL = "SET IDENTITY_INSERT OtpisG ON; " & _
                    "INSERT INTO OtpisG (ID, MT, Godina, BrojOtpisa, Datum, Napomena, Zakljuceno, Storno, VrstaSkladista, UserOrg, DatumOrg, Z, ExportZaklj, ExportStorno,donacija) " & _
                    " VALUES (" & news_id & "," & cboMT.SelectedValue & "," & nudGodina.Value & "," & nudBroj.Value & ",'" & Format(dtpDatum.Value, "yyyy-MM-dd") & "',@Napomena,0,0,'U',@UserOrg,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & ZBO_Z(cboMT.SelectedValue) & ",0,0," & If(Me.chkDonacija.Checked, "1", "0") & " ); SET IDENTITY_INSERT OtpisG OFF"
                ' The control takes the new ID before execution because the delete and inserts
                ' below read it from nudIDOtp.
                nudIDOtp.Value = news_id

                ' The header insert runs inside the same transaction, so a later failure also
                ' undoes the new header.
                tr = myConnection.BeginTransaction
                cmd.Transaction = tr

                cmd.CommandText = SSQL
                cmd.Parameters.AddWithValue("@Napomena", txtNapomena.Text)
                cmd.Parameters.AddWithValue("@UserOrg", If(My.User.Name, ""))
                cmd.ExecuteNonQuery()
            Else
                ' An existing document only needs the transaction for the packaging rows.
                tr = myConnection.BeginTransaction
                cmd.Transaction = tr

            End If

            'obrisati ambalažu
            cmd.CommandText = "Delete from ambalaza_inventar where vrsta_dokumenta=3 and id_dokumenta=" & nudIDOtp.Value
            ' Removing all type 3 rows for this document first makes each save replace the
            ' packaging instead of adding duplicates.
            cmd.ExecuteNonQuery()

            'staviti u ambalaza_inventar
            For i As Integer = 0 To dt.Rows.Count - 1
                ' Each picked row becomes one inventory row with article kind 1; decimal commas
                ' are replaced by dots so SQL reads 1,5 as 1.5.
                cmd.CommandText = "Insert into ambalaza_inventar(vrsta_dokumenta,id_dokumenta,id_artikla, vrsta_artikla,ulaz,izlaz,nc,pdv_id,pdv_stopa,mpc) values (3," & _
                         nudIDOtp.Value & "," & dt.Rows(i)("id") & ",1," & Replace(dt.Rows(i)("ulaz"), ",", ".") & "," & Replace(dt.Rows(i)("izlaz"), ",", ".") & "," & Replace(nc_art(i), ",", ".") & "," & Replace(dt.Rows(i)("pdv_id"), ",", ".") & "," & Replace(dt.Rows(i)("pdv_stopa"), ",", ".") & "," & Replace(mpc(i), ",", ".") & ")"
                cmd.ExecuteNonQuery()
            Next

            ' After the commit the button turns red to show packaging has been saved for this
            ' document.
            cmd.Transaction.Commit()
            poruka_radim(True, "", "")
            btn_ambalaza.BackColor = Color.Red
        Catch ex As Exception
            poruka_radim(True, "", "")
            ' tr is Nothing if the failure came before BeginTransaction, for example during the
            ' price lookup. Rollback errors are ignored, and the user sees the error message.
            Try
                'Greška pri snimanju ambalaže
                tr.Rollback()
            Catch ex1 As Exception
            End Try
            ' Puts back the ID from before the save so the form does not point to a header that
            ' was rolled back.
            If nudIDOtp.Value <> stari_id Then nudIDOtp.Value = stari_id
            XtraMessageBox.Show(ex.Message, MLString.ml_string(4786, "Ugostiteljski otpis"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
