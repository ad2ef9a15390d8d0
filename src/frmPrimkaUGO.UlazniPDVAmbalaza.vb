' Holds event handlers for a goods-receipt form: the input VAT dialog, Enter-to-Tab field
' navigation, converting a gross price to net, checking the document date, looking up the last
' price of an item and saving packaging rows. A receipt ID of 0 in nudIDPrimke means no header row
' exists yet. btnZakljuci.Enabled serves as the "still editable" gate for the date, supplier and
' packaging handlers. The packaging button is the main write path. It can first insert the PrimkeG
' header with a composed ID, then replaces that receipt's ambalaza_inventar rows, all in one
' transaction on the shared myConnection.
Imports DevExpress.Utils.Localization
Imports DevExpress.XtraEditors

Partial Public Class frmPrimkaUGO
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Opens the input VAT dialog only for a saved receipt (nonzero ID) that is neither closed nor
    ''' cancelled, and only if this document type is allowed on the database for the selected cost
    ''' place.
    ''' </summary>
    Private Sub btnUlazniPDV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUlazniPDV.Click
        Dim dtDok As DataTable

        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        If nudIDPrimke.Value = 0 Then Exit Sub
        dtDok = Nothing
        ' Rows(0) needs the header row for this ID to exist in PrimkeG.
        dtDok = SelectResult("Select Zakljuceno,Storno from PrimkeG where ID=" & nudIDPrimke.Value, Nothing, True)
        If dtDok.Rows(0).Item("Zakljuceno") = True Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4196, "DOKUMENT JE ZAKLJUČEN") & vbNewLine & vbNewLine & ml_string(4307, "ZA IZMJENE, OTKLJUČAJTE DOKUMENT"), ml_string(4308, "ULAZNI PDV"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        ElseIf dtDok.Rows(0).Item("Storno") = True Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4309, "DOKUMENT JE STORNIRAN, NE MOŽETE MJENJATI DOKUMENT"), ml_string(4308, "ULAZNI PDV"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Adding the supplier text to 0 forces a numeric conversion before CLng.
        dtDok = frmUlazniPDV.UlazniPDV(ev_IDDOK.PS, CLng(nudIDPrimke.Value), CSng(nudBruttoIznosDokumenta.Value), dtpDatum.Value, CLng(0 + txt_dobavljac.Text))
        If IsNothing(dtDok) Then
        Else
        End If
    End Sub

    Private Sub nudBruttoIznosDokumenta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBruttoIznosDokumenta.GotFocus
        ' Selecting all text on focus lets typing replace the old value instead of appending to
        ' it.
        nudBruttoIznosDokumenta.Select(0, Len(nudBruttoIznosDokumenta.Text))
    End Sub

    Private Sub nudBruttoIznosDokumenta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudBruttoIznosDokumenta.KeyDown
        ' Key code 13 is Enter; sending Tab moves focus to the next control, so Enter steps
        ' through the fields.
        If e.KeyCode = 13 Then SendKeys.Send(vbTab)
    End Sub

    Private Sub nudBruttoIznosDokumenta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBruttoIznosDokumenta.LostFocus

    End Sub

    Private Sub nudBruttoIznosDokumenta_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudBruttoIznosDokumenta.ValueChanged

    End Sub

    Private Sub nudCijenaSPDV_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudCijenaSPDV.GotFocus
        nudCijenaSPDV.Select(0, Len(nudCijenaSPDV.Text))
    End Sub

    Private Sub nudCijenaSPDV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudCijenaSPDV.KeyDown
        If e.KeyCode = 13 Then SendKeys.Send(vbTab)
    End Sub

    Private Sub nudCijenaSPDV_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudCijenaSPDV.LostFocus
        ' A price of zero or less leaves nudCijena unchanged, but Izracunaj still runs.
        If nudCijenaSPDV.Value > 0 Then        'Ako je upisana cijena
            If mSUSPDV = 0 Then                 'Provjeri postavke trgovine
                nudCijena.Value = nudCijenaSPDV.Value         'Ako je trgovina NEPDV obveznik
            Else
                ' Net price is gross divided by 1 plus the rate; for example 125 at 25% gives 125
                ' / 1.25 = 100.
                nudCijena.Value = nudCijenaSPDV.Value / (1 + (nudPDVP.Value / 100))
            End If
        End If
        Izracunaj()
    End Sub

    Private Sub nudCijenaSPDV_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudCijenaSPDV.ValueChanged

    End Sub

    Private Sub dtpDatum_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDatum.LostFocus
        ' Date checks run only while the document can still be changed.
        If Not btnZakljuci.Enabled Then Exit Sub
        'Provjera da li se godina u nudGodina podudara s upisanim Datumom obračuna
        If CDec(Year(dtpDatum.Value)) <> nudGodina.Value Then
            ' This is only a warning; the date is kept and the remaining checks still run.
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3331, "UPISANI DATUM NE ODGOVARA UPISANOJ GODINI!"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        'Provjera zaključanog perioda
        LockPeriod = PostojiLock(dtpDatum.Value, CLng(cboMT.SelectedValue))

        ' A date in a locked period is reset to today and refocused, and the database and
        ' inventory checks below are skipped.
        If LockPeriod Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3574, "Datum je u zaključanom periodu"), ml_string(3575, "Provjera zaključanog perioda"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            dtpDatum.Value = Date.Now
            dtpDatum.Focus()
            Exit Sub
        Else
            If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
                Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
                Application.DoEvents()
                Exit Sub
            Else
                ' Updating the header is enabled only after the lock and database checks pass; the
                ' inventory check below can still reset the date afterwards without disabling it
                ' again.
                btnUpdateGlave.Enabled = True
            End If
        End If

        mPostojiInventura = PostojiInventura(dtpDatum.Value, CLng(cboMT.SelectedValue), "U")
        ' A closed inventory on or after this date also resets the date to today.
        If mPostojiInventura Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4167, "Datum zaključenja dokumenta ne može biti prije već zaključene inventure!"), ml_string(4168, "Provjera da li postoji zaključena inventura"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            dtpDatum.Value = Date.Now
            dtpDatum.Focus()
        End If
    End Sub

    Private Sub btnInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInfo.Click
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        Else
            INFOdokumenta("PrimkeG", CLng(nudIDPrimke.Value))
        End If

    End Sub

    Private Sub frmPrimkaUGO_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        mFormLoaded = True 'Forma je "aktivna"
    End Sub

    Private Sub dtpDatum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatum.ValueChanged

    End Sub

    Private Sub txtDokument_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDokument.TextChanged

    End Sub

    ''' <summary>
    ''' Set by dtpDatum_LostFocus from PostojiLock for the chosen date and cost place.
    ''' </summary>
    Private LockPeriod As Boolean = False
    ''' <summary>
    ''' Becomes True only once the form has first been displayed.
    ''' </summary>
    Private mFormLoaded As Boolean = False
    Private mPostojiInventura As Boolean = False 'Ako postoji zaključena inventura, onda nije moguće zaključivati dokumente u periodu prije zaključene inventure


    Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Colours come from postavi_boje for this form.
        BackColor = postavi_boje(Me)
        ' Localizer.Active is static, so this localizer applies to every DevExpress editor in the
        ' process, not only to this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
    Private Sub txtRacun_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRacun.GotFocus
        txtRacun.Select(0, Len(txtRacun.Text))
    End Sub

    Private Sub txtRacun_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRacun.KeyDown
        If e.KeyCode = 13 Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtRacun_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRacun.TextChanged

    End Sub

    Private Sub rb_prikazuj_zadnju_primku_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_prikazuj_zadnju_primku.CheckedChanged
        If rb_prikazuj_zadnju_primku.Checked Then
            ' Without a selected item (ID 0) there is nothing to look up.
            If nudIDArtikla.Value = 0 Then Exit Sub
            prikazi_zadnju_primku()
        End If
    End Sub
    ''' <summary>
    ''' Takes the item's line from the closed, non-cancelled receipt of the same cost place with the
    ''' highest header ID. It copies the invoice price, discount, entered price and unit share into
    ''' the inputs; with no match the fields are left unchanged.
    ''' </summary>
    Public Sub prikazi_zadnju_primku()
        Dim dt As DataTable

        dt = SelectResult("select top 1 * from primkeS where idartikla=" & nudIDArtikla.Value & " and idglave in (select id from primkeG where zakljuceno=1 and storno=0 and mt=" & cboMT.SelectedValue & ") order by idglave desc", Nothing, True)
        If dt.Rows.Count > 0 Then
            nudCijenaJMJ.Value = dt.Rows(0)("fakturnacijena")
            nudRabat.Value = dt.Rows(0)("rabat")
            nudCijena.Value = dt.Rows(0)("unesenaCijena")
            nudUdioJMJ.Value = dt.Rows(0)("udiojmj")
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick packaging for this receipt and stores it. A new receipt gets its header
    ''' row inserted first, so the packaging rows can refer to its ID.
    ''' </summary>
    Private Sub btn_ambalaza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ambalaza.Click
        Dim dt As DataTable
        Dim cmd As SqlClient.SqlCommand
        Dim dt_temp As DataTable
        Dim transaction As SqlClient.SqlTransaction
        Dim sql As String
        Dim NC_KAL(), MPC_KAL() As Decimal


        dt = frm_odabir_ambalaze.odabir_ambalaze(1, 1, CLng(nudIDPrimke.Value))
        If IsNothing(dt) Or Not btnZakljuci.Enabled Then Exit Sub

        poruka_radim(False, "", "")
        cmd = New SqlClient.SqlCommand("", myConnection)
        sql = ""
        transaction = Nothing
        dt_temp = New DataTable
        ' Kept so that a failed save puts back the previous ID (0 for a new receipt) and the form
        ' does not look saved.
        Dim stariID As Decimal = nudIDPrimke.Value
        Try
            ' NC_KAL and MPC_KAL run parallel to the rows of dt; index i here matches row j in the
            ' insert loop.
            ReDim NC_KAL(0), MPC_KAL(0)
            For i = 0 To dt.Rows.Count - 1
                ReDim Preserve NC_KAL(i), MPC_KAL(i)
                dt_temp = Daj_trg_cijene(cboMT.SelectedValue, dt.Rows(i).Item("id"), Date.MinValue)    'Ukoliko je nadjeni artikl na trenutnu mjesta troškova
                ' An item with no price data for this cost place is stored with purchase and
                ' retail prices of 0.
                If dt_temp Is Nothing Then  '   stavi nabavnu i maloprodajnu cijenu na jedinicu mjere,
                    NC_KAL(i) = 0           'pod uvijetom da je artikl obradjen VI prijemu
                    MPC_KAL(i) = 0
                Else
                    NC_KAL(i) = dt_temp.Rows(0).Item("NC")
                    MPC_KAL(i) = dt_temp.Rows(0).Item("MPC")
                End If
            Next

            ' A new receipt first needs an active supplier, a document number and a header row.
            If nudIDPrimke.Value = 0 Then
                If btnZakljuci.Enabled And txt_dobavljac.Text <> "" Then
                    If Not ProvjeriPartnera(CLng(0 + txt_dobavljac.Text), True) Then
                        poruka_radim(True, "", "")
                        DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4279, "Odabrani dobavljač nije aktivan!"), ml_string(4280, "Provjera dobavljača"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                        txt_dobavljac.Focus()
                        Exit Sub
                    End If
                End If
                nudSpremanje = True
                PrikaziBrojDok()    'Dodjeljuje nudBroj.Value
                nudSpremanje = False
                ' The ID is built from the cost place padded to 5 digits, digits 3–4 of the year,
                ' a literal 0 and the number padded to 10. For example, cost place 12, year digits
                ' 07 and number 345 give "00012" & "07" & "0" & "0000000345", which CLng turns
                ' into 12070000000345.
                Dim IDPrimke As Long = CLng(cboMT.SelectedValue.ToString.PadLeft(5, "0"c) & Mid(nudGodina.Value, 3, 2).PadLeft(2, "0"c) & "0" & (nudBroj.Value).ToString.PadLeft(10, "0"c))
                ' IDENTITY_INSERT is switched on so the composed ID can go into the identity
                ' column, and off again in the same batch. Decimal commas are changed to dots, and
                ' the text fields go in as parameters.
                sql = "SET IDENTITY_INSERT PrimkeG ON; INSERT INTO PrimkeG (ID, MT, Godina, BrojPrimke, Datum, PartnerID, Otpremnica,Racun, Zakljuceno, Storno, VrstaSkladista, UserOrg, DatumOrg, Z, ExportZaklj, ExportStorno, NettoIznos, BruttoIznos) " &
              " VALUES (" & IDPrimke & "," & cboMT.SelectedValue & "," & nudGodina.Value & "," & nudBroj.Value &
              ",'" & Format(dtpDatum.Value, "yyyy-MM-dd") & "'," &
              (0 + txt_dobavljac.Text) & ",@Otpremnica,@Racun,0,0,'U',@UserOrg,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") &
              "'," & ZBO_Z(cboMT.SelectedValue) & ",0,0," & Replace(nudNettoIznosDokumenta.Value, ",", ".") & "," & Replace(nudBruttoIznosDokumenta.Value, ",", ".") & "); SET IDENTITY_INSERT PrimkeG OFF"
                'Otvaranje transakcije
                transaction = myConnection.BeginTransaction
                ' While a transaction is open on the connection, every command on it must carry
                ' that transaction, or it fails.
                cmd.Transaction = transaction
                cmd.CommandText = sql
                cmd.Parameters.AddWithValue("@Otpremnica", txtDokument.Text)
                cmd.Parameters.AddWithValue("@Racun", txtRacun.Text)
                cmd.Parameters.AddWithValue("@UserOrg", My.User.Name)
                cmd.ExecuteNonQuery()
                ' Clearing the parameters lets the same command run the later statements without
                ' leftover parameters.
                cmd.Parameters.Clear()
                ' The form gets the new ID only after the header insert succeeds; the Catch block
                ' restores the old value if a later step fails.
                nudIDPrimke.Value = CDec(IDPrimke)
            Else
                transaction = myConnection.BeginTransaction
                cmd.Transaction = transaction
            End If

            ' Existing packaging rows of this document (type 1) are deleted before the selection
            ' is re-inserted, so saving again replaces the rows instead of adding duplicates.
            cmd.CommandText = "Delete from ambalaza_inventar where vrsta_dokumenta=1 and id_dokumenta=" & nudIDPrimke.Value
            cmd.ExecuteNonQuery()
            For j = 0 To dt.Rows.Count - 1
                ' The article kind is fixed at 1. Each numeric value goes through Replace so a
                ' decimal comma becomes the dot SQL expects.
                cmd.CommandText = "Insert into ambalaza_inventar(vrsta_dokumenta,id_dokumenta,id_artikla, " &
                    "vrsta_artikla,ulaz,izlaz,nc,pdv_id,pdv_stopa,mpc) values (1," &
                    nudIDPrimke.Value & "," & dt.Rows(j).Item("id") & ",1," & Replace(dt.Rows(j).Item("ulaz"), ",", ".") & "," & Replace(dt.Rows(j).Item("izlaz"), ",", ".") & "," & Replace(NC_KAL(j), ",", ".") & "," &
                    Replace(dt.Rows(j).Item("pdv_id"), ",", ".") & "," & Replace(dt.Rows(j).Item("pdv_stopa"), ",", ".") & "," & Replace(MPC_KAL(j), ",", ".") & ")"
                cmd.ExecuteNonQuery()
            Next
            ' A single commit covers both the header insert and the packaging rows.
            cmd.Transaction.Commit()
            poruka_radim(True, "", "")
            ' The red button shows that packaging has been saved for this receipt.
            btn_ambalaza.BackColor = Color.Red
        Catch ex As Exception
            poruka_radim(True, "", "")
            ' If the error happened before BeginTransaction, transaction is Nothing and Rollback
            ' throws; the inner Catch swallows that so the original message is still shown.
            Try
                transaction.Rollback()
            Catch ex1 As Exception
            End Try
            nudIDPrimke.Value = stariID
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub txt_dobavljac_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_dobavljac.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on an empty field opens the partner search and puts its result in the field
            ' before moving on.
            If txt_dobavljac.Text = "" Then txt_dobavljac.Text = frmFindKupac.FindPartner(0L, False, True, False, True)
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txt_dobavljac_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_dobavljac.LostFocus

        ' While the document is editable, an inactive supplier gets a warning and the name label
        ' is not updated.
        If btnZakljuci.Enabled And txt_dobavljac.Text <> "" Then
            If Not ProvjeriPartnera(CLng(txt_dobavljac.Text), True) Then
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4279, "Odabrani dobavljač nije aktivan!"), ml_string(4280, "Provjera dobavljača"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            lbl_dobavljac.Text = mNazivTvrtke(CLng(txt_dobavljac.Text))
        End If
    End Sub

    Private Sub txt_dobavljac_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_dobavljac.TextChanged

    End Sub

    Private Sub nudRabat_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudRabat.ValueChanged

    End Sub

    Private Sub nudCijena_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudCijena.ValueChanged

    End Sub
End Class
