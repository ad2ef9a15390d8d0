' Handles the button actions of the inter-warehouse transfer form: document info, adding sale
' articles, pulling items from turnover and recording packaging. Each action first calls
' SmijeDOK_NaBazi for one side of the transfer, the destination (cboDopremno, "ULAZ") when chkUlaz
' is checked and otherwise the source (cboOtpremno, "IZLAZ"). The turnover and packaging actions
' create an empty MedjusklG header inside a transaction on the shared myConnection when nudIDMed
' is still zero. They then write the composed ID back into nudIDMed, so every later action works
' on that same document instead of creating another.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Partial Public Class frmMedjuskladisnicaUgo
    Inherits DevExpress.XtraEditors.XtraForm

    Dim LockPeriod As Boolean = False

    ''' <summary>
    ''' Becomes True only once the Shown handler runs, so it stays False while the form is still
    ''' being built and loaded.
    ''' </summary>
    Dim mFormLoaded As Boolean = False
    Private mPostojiInventura As Boolean = False

    '---------------- Eventovi ----------------
    Private Sub btnInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInfo.Click
        ' The location and direction passed here follow chkUlaz, the same pairing the other
        ' actions use for their fiscal day checks.
        If Not SmijeDOK_NaBazi(IIf(chkUlaz.Checked, cboDopremno.SelectedValue, cboOtpremno.SelectedValue), IIf(chkUlaz.Checked, "ULAZ", "IZLAZ")) Then
            Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        ' Info is requested by the current header ID, which is zero until a header has been saved.
        INFOdokumenta("MedjusklG", nudIDMed.Value)

    End Sub

    Private Sub frmMedjuskladisnicaUgo_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        mFormLoaded = True

    End Sub

    Private Sub dtpDatum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatum.ValueChanged

    End Sub

    Private Sub cboOtpremno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOtpremno.SelectedIndexChanged

    End Sub

    Private Sub cboDopremno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDopremno.SelectedIndexChanged

    End Sub

    Private Sub btnProdArtikli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProdArtikli.Click
        'provjeri jel smije sa ove baze 

        If Not SmijeDOK_NaBazi(IIf(chkUlaz.Checked, cboDopremno.SelectedValue, cboOtpremno.SelectedValue), IIf(chkUlaz.Checked, "ULAZ", "IZLAZ")) Then
            Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        ' The fiscal day is checked for the same side that passed the database check, and a
        ' Nothing from ZBO_Z stops the action.
        If chkUlaz.Checked Then
            'Ako je to sve u redu, onda PP ima ili bi trebao otvoren biti fiskalni dan
            If ZBO_Z(cboDopremno.SelectedValue) = Nothing Then
                Poruka(MLString.ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If
        Else
            'Ako je to sve u redu, onda PP ima ili bi trebao otvoren biti fiskalni dan
            If ZBO_Z(cboOtpremno.SelectedValue) = Nothing Then
                Poruka(MLString.ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If

        End If

        txtEAN.Focus()
        ' The next row number is one past the grid's row count: with 3 rows shown, the new item
        ' gets 4.
        nudRB.Value = dgvMedjuskladisnaicaUGO.RowCount + 1
        NovaStavka()
        ' Tag is set before BrisiKontrole and ShowDialog, so it is already in place when the
        ' shared dialog is cleared and opened.
        frmOtpisUGOProdajniArtikli.Tag = "2"
        frmOtpisUGOProdajniArtikli.BrisiKontrole()
        frmOtpisUGOProdajniArtikli.txtEAN.Focus()

        frmOtpisUGOProdajniArtikli.ShowDialog()
    End Sub

    Private Sub btn_izprometa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_izprometa.Click
        If Not SmijeDOK_NaBazi(IIf(chkUlaz.Checked, cboDopremno.SelectedValue, cboOtpremno.SelectedValue), IIf(chkUlaz.Checked, "ULAZ", "IZLAZ")) Then
            Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        ' The permission code depends on both the direction and whether the document is new
        ' (nudIDMed = 0) or already saved, giving four different codes.
        If chkUlaz.Checked Then 'Međuskladišni ULAZ
            If nudIDMed.Value = 0 Then
                If Not DozvolaOK(79, gUserID, True) Then Exit Sub
            Else
                If Not DozvolaOK(80, gUserID, True) Then Exit Sub
            End If
            'Provjera je li se počelo s upisom, što se smije napraviti tek na kraju
            If cboOtpremno.Text = "" Then
                XtraMessageBox.Show(MLString.ml_string(4538, "Odaberite otpremno skladište."), MLString.ml_string(1462, "Međuskladišni ulaz"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                cboOtpremno.Focus()
                Exit Sub
            End If

            'Ako je to sve u redu, onda PP ima ili bi trebao otvoren biti fiskalni dan
            If ZBO_Z(cboDopremno.SelectedValue) = Nothing Then
                Poruka(MLString.ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If
        Else 'međuskladišni izlaz
            If nudIDMed.Value = 0 Then
                If Not DozvolaOK(89, gUserID, True) Then Exit Sub
            Else
                If Not DozvolaOK(90, gUserID, True) Then Exit Sub
            End If


            'Provjera je li se počelo s upisom, što se smije napraviti tek na kraju
            If cboDopremno.Text = "" Then
                XtraMessageBox.Show(MLString.ml_string(4540, "Odaberite dopremno skladište."), MLString.ml_string(1996, "Međuskladišni izlaz"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                cboDopremno.Focus()
                Exit Sub
            End If

            'Ako je to sve u redu, onda PP ima ili bi trebao otvoren biti fiskalni dan
            If ZBO_Z(cboOtpremno.SelectedValue) = Nothing Then
                Poruka(MLString.ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If
        End If 'End ako je ulaz


        ' A transfer whose two sides are the same location is refused, and this happens only after
        ' the permission and fiscal checks have passed.
        If cboDopremno.SelectedValue = cboOtpremno.SelectedValue Then
            XtraMessageBox.Show(MLString.ml_string(4541, "Otpremno i dopremno mjesto troška ne mogu biti isti."), MLString.ml_string(4539, "Međuskladišnica"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim InsertCommand As SqlClient.SqlCommand
        Dim ID As Long
        Dim Ira As New System.Data.DataTable
        Dim myTransaction As SqlClient.SqlTransaction
        Dim Broj As Integer = 0
        Dim SqlKomanda As String = ""

        ID = 0


        ' The command starts with empty text; its text is filled in only when a header has to be
        ' inserted.
        InsertCommand = New SqlClient.SqlCommand(SqlKomanda, myConnection)
        If nudIDMed.Value = 0 Then
            ' prvo napravi jedan prazan dokument
            Try
                nudSpremanje = True
                ' nudSpremanje is raised only while nudBroj is assigned, and the new number is one
                ' past ZadnjaMedjuskladisnica(False).
                nudBroj.Value = ZadnjaMedjuskladisnica(False) + 1
                nudSpremanje = False
                Broj = 0

                ' The ID is built as text and then converted to Long: a 5-digit location, 2 year
                ' digits, an entry flag, Broj and a 9-digit number. For example, location 12, year
                ' 2024, entry and number 57 give "00012"+"24"+"1"+"0"+"000000057", which is
                ' 122410000000057.
                ID = IIf(chkUlaz.Checked, cboDopremno.SelectedValue.ToString.PadLeft(5, CType("0", Char)), cboOtpremno.SelectedValue.ToString.PadLeft(5, CType("0", Char))) & Mid(nudGodina.Value, 3, 2).PadLeft(2, CType("0", Char)) & IIf(chkUlaz.Checked, 1, 0) & Broj & nudBroj.Value.ToString.PadLeft(9, CType("0", Char))

                ' IDENTITY_INSERT is switched on around the insert so the composed ID can be
                ' written into the identity column. Only Napomena and UserOrg are sent as
                ' parameters, while Datum is stored as a date only and DatumOrg as the current
                ' time.
                SqlKomanda = "SET IDENTITY_INSERT MedjusklG ON; INSERT INTO MedjusklG (ID, Otpremno, Dopremno, Godina, RBMedjuskl, Datum, Ulaz, Napomena, Zakljuceno, Storno, VrstaSkladista, UserOrg, DatumOrg, Z, ExportZaklj, ExportStorno)  VALUES (" & ID & "," & cboOtpremno.SelectedValue & "," & cboDopremno.SelectedValue & "," & nudGodina.Value & "," & nudBroj.Value & ",'" & Format(dtpDatum.Value, "yyyy-MM-dd") & "'," & IIf(chkUlaz.Checked, 1, 0) & ",@Napomena,0,0,'U',@UserOrg,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & ZBO_Z(IIf(chkUlaz.Checked, cboDopremno.SelectedValue, cboOtpremno.SelectedValue)) & ",0,0); SET IDENTITY_INSERT MedjusklG OFF"

                myTransaction = myConnection.BeginTransaction()
                InsertCommand.Transaction = myTransaction

                InsertCommand.CommandText = SqlKomanda
                InsertCommand.Parameters.AddWithValue("@Napomena", txtNapomena.Text)
                InsertCommand.Parameters.AddWithValue("@UserOrg", If(My.User.Name, ""))

                InsertCommand.ExecuteNonQuery()
                ' nudIDMed receives the ID, so a second click skips header creation and opens the
                ' dialog on the same document.
                nudIDMed.Value = ID
                InsertCommand.Transaction.Commit()
            Catch ex As Exception
                ' Transaction is still Nothing if the failure happened before BeginTransaction, so
                ' rollback is attempted only when one exists, and the dialog is never opened.
                If InsertCommand.Transaction IsNot Nothing Then InsertCommand.Transaction.Rollback()
                XtraMessageBox.Show(MLString.ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbNewLine & ex.Message, MLString.ml_string(4547, "SPREMANJE MEĐUSKLADIŠNICE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        End If  'end ako je id jednak nuli

        ' The dialog receives the document ID, year, date and both locations, and the Using block
        ' disposes it once it closes.
        Using frm = New frmMSIizPrometa
            With frm
                frm._IDdok = nudIDMed.Value
                frm._Godina = nudGodina.Value
                frm._Datum_do = dtpDatum.Value
                frm._MT = cboDopremno.SelectedValue
                frm._MT_izlaz = cboOtpremno.SelectedValue
                frm._MTNaziv = cboDopremno.Text

                .ShowDialog()
            End With
        End Using


        ' The document is reloaded after the dialog so the rows it added are shown.
        PrikaziMedjuskl()

    End Sub

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.BackColor = postavi_boje(Me)

        ' Localizer.Active is the global DevExpress editors localizer, so setting it here affects
        ' editors across the application, not only this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer ' setting instance of the newly created custom Localizer 
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub txtEAN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged

    End Sub

    Private Sub btn_ambalaza_Click(sender As Object, e As EventArgs) Handles btn_ambalaza.Click
        ' Document kind 4 matches the vrsta_dokumenta value used for the rows deleted and inserted
        ' below.
        Dim art As DataTable = frm_odabir_ambalaze.odabir_ambalaze(4, 1, nudIDMed.Value)
        ' Or evaluates both conditions, so nothing is saved when no selection came back or when
        ' btnZakljuci is disabled.
        If IsNothing(art) Or Me.btnZakljuci.Enabled = False Then Exit Sub

        ' The progress message shown here is closed with True on both the success path and the
        ' error path.
        poruka_radim(False, "", "")


        Dim InsertCommand As New SqlClient.SqlCommand("", myConnection)

        Dim SqlKomanda As String = ""
        Dim myTransaction As SqlClient.SqlTransaction = Nothing
        Dim Ira As New System.Data.DataTable
        Dim ID As Long = 0
        'trebam za artikl vrijednost medjuskladinice
        Try
            ' Prices are gathered before any transaction begins, so slow price lookups do not run
            ' inside it.
            Dim o_cijene(0) As Decimal
            Dim trg_cijene(0) As Decimal
            For i = 0 To art.Rows.Count - 1
                ' ReDim Preserve grows both arrays to one slot per selected row, keeping index i
                ' aligned with row i of art.
                ReDim Preserve o_cijene(i), trg_cijene(i)
                ' Prices are read for the side chosen by chkUlaz, and only the first returned row
                ' is used; when no table comes back, both NC and MPC are stored as 0.
                Dim Med As DataTable = IIf(chkUlaz.Checked, Daj_trg_cijene(cboDopremno.SelectedValue, art.Rows(i).Item("id"), Date.MinValue), Daj_trg_cijene(cboOtpremno.SelectedValue, art.Rows(i).Item("id"), Date.MinValue))
                If Med Is Nothing Then
                    o_cijene(i) = 0
                    trg_cijene(i) = 0
                Else
                    o_cijene(i) = Med.Rows(0).Item("NC")
                    trg_cijene(i) = Med.Rows(0).Item("MPC")
                End If
            Next

            'prvo ovo

            If nudIDMed.Value = 0 Then
                nudSpremanje = True
                nudBroj.Value = ZadnjaMedjuskladisnica(False) + 1
                nudSpremanje = False

                ' The ID is composed the same way as for the turnover action, with a literal "0"
                ' in place of Broj.
                ID = IIf(chkUlaz.Checked, cboDopremno.SelectedValue.ToString.PadLeft(5, CType("0", Char)), cboOtpremno.SelectedValue.ToString.PadLeft(5, CType("0", Char))) & Mid(nudGodina.Value.ToString, 3, 2).PadLeft(2, CType("0", Char)) & IIf(chkUlaz.Checked, 1, 0) & "0" & nudBroj.Value.ToString.PadLeft(9, CType("0", Char))

                SqlKomanda = "SET IDENTITY_INSERT MedjusklG ON; INSERT INTO MedjusklG (ID, Otpremno, Dopremno, Godina, RBMedjuskl, Datum, Ulaz, Napomena, Zakljuceno, Storno, VrstaSkladista, UserOrg, DatumOrg, Z, ExportZaklj, ExportStorno)  VALUES (" & ID & "," & cboOtpremno.SelectedValue & "," & cboDopremno.SelectedValue & "," & nudGodina.Value & "," & nudBroj.Value & ",'" & Format(dtpDatum.Value, "yyyy-MM-dd") & "'," & IIf(chkUlaz.Checked, 1, 0) & ",@Napomena,0,0,'U',@UserOrg,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & ZBO_Z(IIf(chkUlaz.Checked, cboDopremno.SelectedValue, cboOtpremno.SelectedValue)) & ",0,0); SET IDENTITY_INSERT MedjusklG OFF"
                ' nudIDMed is set before the insert runs, so the error handler resets it to 0
                ' whenever the ID was composed here.
                nudIDMed.Value = ID
                myTransaction = myConnection.BeginTransaction()
                InsertCommand.Transaction = myTransaction

                InsertCommand.CommandText = SqlKomanda
                InsertCommand.Parameters.AddWithValue("@Napomena", txtNapomena.Text)
                InsertCommand.Parameters.AddWithValue("@UserOrg", If(My.User.Name, ""))
                InsertCommand.ExecuteNonQuery()
                ' The parameters are cleared so the delete and insert statements that follow do
                ' not carry them.
                InsertCommand.Parameters.Clear()

            Else
                ' An existing document needs no header, only a transaction for the packaging rows.
                myTransaction = myConnection.BeginTransaction()
                InsertCommand.Transaction = myTransaction
            End If
            ' The packaging list is replaced as a whole: the old rows for this document are
            ' deleted and every selected row is inserted again, all inside one transaction.
            InsertCommand.CommandText = "Delete from ambalaza_inventar where vrsta_dokumenta=4 and id_dokumenta=" & nudIDMed.Value
            InsertCommand.ExecuteNonQuery()
            For i = 0 To art.Rows.Count - 1
                ' Commas are replaced with dots so decimals formatted with a comma become SQL
                ' numeric literals, for example 12,5 becomes 12.5. vrsta_artikla is always written
                ' as 1.
                InsertCommand.CommandText = "Insert into ambalaza_inventar(vrsta_dokumenta,id_dokumenta,id_artikla, vrsta_artikla,ulaz,izlaz,nc,pdv_id,pdv_stopa,mpc) values (4," & nudIDMed.Value & "," & art.Rows(i).Item("id") & ",1," & Replace(art.Rows(i).Item("ulaz"), ",", ".") & "," & Replace(art.Rows(i).Item("izlaz"), ",", ".") & "," & Replace(o_cijene(i), ",", ".") & "," & Replace(art.Rows(i).Item("pdv_id"), ",", ".") & "," & Replace(art.Rows(i).Item("pdv_stopa"), ",", ".") & "," & Replace(trg_cijene(i), ",", ".") & ")"
                InsertCommand.ExecuteNonQuery()
            Next
            InsertCommand.Transaction.Commit()
            poruka_radim(True, "", "")
            ' A red button shows that packaging has been saved for this document.
            btn_ambalaza.BackColor = Color.Red

        Catch ex As Exception
            poruka_radim(True, "", "")
            ' myTransaction is still Nothing if the failure came before BeginTransaction, for
            ' example during the price lookup, so any error from Rollback is swallowed.
            Try
                myTransaction.Rollback()
            Catch ex2 As Exception
            End Try
            If ID <> 0 Then nudIDMed.Value = 0
            XtraMessageBox.Show(MLString.ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbNewLine & ex.Message, MLString.ml_string(4547, "SPREMANJE MEĐUSKLADIŠNICE"), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub
End Class
