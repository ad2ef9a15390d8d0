' Lets the user pick one article and save its price row for the selected MT and Kasa into
' CjenikPriprema. Pressing Enter in txtEAN resolves the article, either by EAN lookup or through
' the frmFindPLU picker when the box is empty. The article ID goes into nudIDArtikla, and
' PostaviArtikl then fills the name, type, EAN, price fields and valid-from date. For most types
' the prices come from the existing Cjenik row and stay editable. For types 9 and 96 the price is
' read from ZadnjaMpcTRG, and for type 22 it is computed from the first normativ ingredient.
' btnSpremi_Click reads the same form controls (cboMT, cboKasa, nudIDArtikla, nudVrsta, the
' nudCijena fields). It re-checks types 9 and 96, asks for confirmation, then updates or inserts
' the row and refreshes the form.
Imports DevExpress.XtraEditors

Partial Public Class frmCjenikUgo
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs its checks in a fixed order: database permission, then the type 9/96 checks, then
    ''' confirmation, then the permission check for update or insert. Any failure exits before SQL
    ''' is written, except an exception from the write, which the Catch handles.
    ''' </summary>
    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        Dim DT As DataTable
        Dim SQLcmd As String
        Dim command_Insert As SqlClient.SqlCommand
        Dim NoviID As Long
        Dim DT_Kalkulacija As DataTable

        ' If SmijeDOK_NaBazi returns False for the selected MT with "KALK_TRG", nothing else runs,
        ' not even the confirmation.
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "KALK_TRG") = False Then
            Poruka(ml_string(3644, "CJENIK SE NE RADI NA OVOJ BAZI PODATAKA!")) : Exit Sub
        End If


        ' nudVrsta was set by PostaviArtikl. Only types 9 and 96 are checked again here; type 22
        ' relies on save having been enabled only after its price was computed.
        If (nudVrsta.Value = 9 Or nudVrsta.Value = 96) Then

            If OvaBaza.ImaUdaljeneKonekcije Then
                ' With remote connections present, a True result from ImaOffLineKasa for this MT
                ' and its MT database blocks saving these types. The user gets an information
                ' message and focus returns to txtEAN.
                If ImaOffLineKasa(cboMT.SelectedValue, OvaBaza.IDDB_GLAVNADB, DictPostavkeRadaMT(cboMT.SelectedValue).IDDB_MTDB) Then
                    XtraMessageBox.Show(ml_string(3646, "CIJENA TRGOVAČKIH ARTIKALA DEFINIRA SE KALKULACIJOM ILI ZAPISNIKOM O PROMJENI CIJENE.") + vbNewLine + _
                                        ml_string(3647, "ZAKLJUČENJEM KALKULACIJE ILI ZAPISNIKA ŠALJU SE CIJENE NA BRIVOVIK."), _
                                        ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)

                    txtEAN.Select(0, Len(txtEAN.Text))
                    txtEAN.Focus() : Exit Sub
                End If
            End If

            DT_Kalkulacija = Nothing
            ' The date argument is today at 23:59:59, as a yyyy-MM-dd HH:mm:ss string.
            DT_Kalkulacija = ZadnjaMpcTRG(cboMT.SelectedValue, Format(Date.Now, "yyyy-MM-dd 23:59:59"), nudIDArtikla.Value)

            ' Saving goes on only when a first row exists and its MPC is not DBNull. A Nothing
            ' result returns to txtEAN with no message; an empty table or a null MPC shows a
            ' message first.
            If Not IsNothing(DT_Kalkulacija) Then
                If DT_Kalkulacija.Rows.Count = 0 Then
                    XtraMessageBox.Show(ml_string(3346, "ZA ARTIKL NE POSTOJI KALKULACIJA !"), ml_string(3648, "CJENIK"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    txtEAN.Select(0, Len(txtEAN.Text))
                    txtEAN.Focus() : Exit Sub
                Else
                    If IsDBNull(DT_Kalkulacija.Rows(0)("MPC")) Then
                        XtraMessageBox.Show(ml_string(3346, "ZA ARTIKL NE POSTOJI KALKULACIJA !"), ml_string(3648, "CJENIK"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                        txtEAN.Select(0, Len(txtEAN.Text))
                        txtEAN.Focus() : Exit Sub
                    End If
                End If
                btnSpremi.Focus()
            Else
                txtEAN.Select(0, Len(txtEAN.Text))
                txtEAN.Focus() : Exit Sub
            End If

        End If

        ' Answering No leaves the database untouched, but the earlier focus changes remain.
        If XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(3649, "Definiranje cijena"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        ' nudGridIndex takes the article ID before the write, so it is set even if the write then
        ' fails.
        nudGridIndex.Value = nudIDArtikla.Value

        Try
            ' Whether a row exists for the same MT, Kasa and IDArtikla decides between UPDATE and
            ' INSERT, so each key gets at most one row from this form.
            DT = SelectResult("SELECT MT, Kasa, IDArtikla, MPC1, MPC2, MPC3, MPC4, MPC5, NC, Rabat, OtvorenaCijena, DatumOd FROM CjenikPriprema" & _
                             " WHERE MT = " & cboMT.SelectedValue & " AND Kasa = " & cboKasa.SelectedValue & " AND IDArtikla = " & nudIDArtikla.Value, Nothing, True)


            If DT.Rows.Count > 0 Then
                ' Updating needs permission 33 and inserting needs 32. Exit Sub inside the Try
                ' skips the refresh at the end.
                If Not DozvolaOK(33, gUserID, True) Then Exit Sub

                ' Decimal values become strings in the current culture, so with a comma separator
                ' 12,50 turns into 12.50 for the SQL literal. NC, Rabat and Poslano are reset to
                ' 0. DatumKreiranja is now, and DatumOd keeps only the date part of dtpVrijediOd.
                SQLcmd = "UPDATE CjenikPriprema SET MPC1 = " & Replace(nudCijena1.Value, ",", ".") & _
                                   ", MPC2 = " & Replace(nudCijena2.Value, ",", ".") & _
                                   ", MPC3 = " & Replace(nudCijena3.Value, ",", ".") & _
                                   ", MPC4 = " & Replace(nudCijena4.Value, ",", ".") & _
                                   ", MPC5 = " & Replace(nudCijena5.Value, ",", ".") & _
                                   ", NC = 0, Rabat = 0, UserKreiranja = @UserKreiranja, " & _
                                   "DatumKreiranja = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "', " & _
                                   "Poslano = 0, OtvorenaCijena = " & IIf(chkOtvorenaCijena.Checked = True, 1, 0) & "," & _
                                   " DatumOd='" & Format(dtpVrijediOd.Value, "yyyy-MM-dd") & "'" & _
                                   " WHERE MT = " & cboMT.SelectedValue & " AND Kasa = " & cboKasa.SelectedValue & " AND IDArtikla = " & nudIDArtikla.Value

                command_Insert = New SqlClient.SqlCommand(SQLcmd, myConnection)
                ' Only the user name is passed as a parameter; every other value is concatenated
                ' into the command text.
                command_Insert.Parameters.AddWithValue("@UserKreiranja", My.User.Name)
                command_Insert.ExecuteNonQuery()
            Else
                If Not DozvolaOK(32, gUserID, True) Then Exit Sub


                ' Writes the same column values as the UPDATE branch, so a new row and an updated
                ' row end up alike apart from their key.
                SQLcmd = "INSERT INTO CjenikPriprema " & _
                                                  "(" & _
                                                   "MT, Kasa, IDArtikla, " & _
                                                   "MPC1, MPC2, MPC3, MPC4, MPC5, NC, Rabat, UserKreiranja, " & _
                                                   "DatumKreiranja, Poslano, OtvorenaCijena,DatumOd" & _
                                                  ")" & _
                                                  " VALUES (" & cboMT.SelectedValue & "," & cboKasa.SelectedValue & "," & nudIDArtikla.Value & "," & _
                                                   Replace(nudCijena1.Value, ",", ".") & "," & _
                                                   Replace(nudCijena2.Value, ",", ".") & "," & _
                                                   Replace(nudCijena3.Value, ",", ".") & "," & _
                                                   Replace(nudCijena4.Value, ",", ".") & "," & _
                                                   Replace(nudCijena5.Value, ",", ".") & ",0,0," & _
                                                   "@UserKreiranja,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "',0," & _
                                                   IIf(chkOtvorenaCijena.Checked = True, 1, 0) & ",'" & Format(dtpVrijediOd.Value, "yyyy-MM-dd") & "')"


                ' Runs on the shared myConnection, like the UPDATE.
                Dim command_Update As New SqlClient.SqlCommand(SQLcmd, myConnection)
                command_Update.Parameters.AddWithValue("@UserKreiranja", My.User.Name)
                NoviID = command_Update.ExecuteScalar

            End If


        Catch ex As Exception
            ' After an error the refresh below is skipped, so values the user typed stay on
            ' screen.
            XtraMessageBox.Show(ml_string(3650, "Greška pri ažuriranju cjenika !") & vbNewLine & ex.Message, ml_string(231, "Cjenik"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        ' These three calls run only after a successful write, because the Catch exits first.
        Call Postavi()
        Obrisi_kontrole()
        Call ProvjeraVrsteAplikacije()

        ' Focus goes to txtEAN when btnInitPripreme is hidden, otherwise to the grid.
        If Not btnInitPripreme.Visible Then
            txtEAN.Select()
        Else
            dgvCjenik.Select()
        End If
    End Sub

    Private Sub txtEAN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.GotFocus
        ' Selecting the whole text means the next typed or scanned code replaces the old one
        ' instead of being appended.
        txtEAN.Select(0, Len(txtEAN.Text))
    End Sub

    Private Sub txtIDArtikla_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown

        ' Only Enter starts a lookup. The name label is cleared first, so a failed lookup leaves
        ' no stale name on screen.
        If e.KeyCode <> Keys.Enter Then Exit Sub
        lblNazivArtikla.Text = ""

        If txtEAN.Text <> "" Then
            Try
                ' Single quotes are doubled so an EAN containing ' stays inside the literal. If
                ' several rows match, the first one's IDArtikla is used.
                Dim DT As DataTable = SelectResult("Select * from EAN where EAN='" & Replace(txtEAN.Text, "'", "''") & "'", Nothing, True)
                If DT.Rows.Count = 0 Then
                    DT = Nothing
                    ' An unknown EAN leaves nudIDArtikla and the price fields as they were; only
                    ' the name label has been cleared.
                    Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!")) : Exit Sub
                Else
                    nudIDArtikla.Value = DT.Rows(0)("IDArtikla")

                    Call PostaviArtikl(nudIDArtikla.Value)
                End If
            Catch ex As Exception
                Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
            End Try
        Else
            ' An empty EAN box opens the picker with fixed preset values. A result of 0 means
            ' nothing was chosen, and the handler stops.
            frmFindPLU.nud0.Value = 0 : frmFindPLU.nud1.Value = 1 : frmFindPLU.nud2.Value = 4 : frmFindPLU.nud3.Value = 9 : frmFindPLU.nud4.Value = 96 : frmFindPLU.nud5.Value = 999
            nudIDArtikla.Value = frmFindPLU.FindPLU(0, 1, 4, 0, 9, 96, 22, 0, False, 999, Nothing)
            If nudIDArtikla.Value = 0 Then Exit Sub

            Call PostaviArtikl(nudIDArtikla.Value)
        End If

    End Sub

    ''' <summary>
    ''' The queries read nudIDArtikla.Value and not ID, so callers must set the control first; both
    ''' callers in this form do. Errors are caught at the end and shown as a message, leaving any
    ''' controls already changed as they are.
    ''' </summary>
    Private Sub PostaviArtikl(ByVal ID As Long)
        Dim DT_Artikli As DataTable
        Dim Vrsta As Integer
        Dim DT_Kasa As DataTable
        Dim DT_EAN As DataTable
        Dim jeGlavniEAN As Boolean = False

        Try
            DT_Artikli = SelectResult("Select * From Artikli where ID=" & nudIDArtikla.Value, Nothing, True)
            ' If no Artikli row exists, Rows(0) throws and the Catch shows the error before any
            ' price control changes.
            lblNazivArtikla.Text = DT_Artikli.Rows(0)("Naziv")
            Vrsta = DT_Artikli.Rows(0)("Vrsta")
            nudVrsta.Value = Vrsta

            'Daje EAN
            jeGlavniEAN = False
            DT_EAN = SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value, Nothing, True)

            ' Shows the first EAN marked GlavniEAN, otherwise the first EAN row. For example, rows
            ' A(False), B(True) show B, and rows A(False), C(False) show A. With no rows, txtEAN
            ' keeps what the user typed.
            If DT_EAN.Rows.Count > 0 Then
                For i As Integer = 0 To DT_EAN.Rows.Count - 1

                    If DT_EAN.Rows(i)("GlavniEAN") = True Then
                        txtEAN.Text = DT_EAN.Rows(i)("EAN")
                        jeGlavniEAN = True
                        Exit For
                    Else
                        jeGlavniEAN = False
                    End If
                Next
                If jeGlavniEAN = False Then
                    txtEAN.Text = DT_EAN.Rows(0)("EAN")
                End If
            End If

            DT_EAN = Nothing

            ' Other types are editable and start from the live Cjenik row for this MT and Kasa,
            ' not from CjenikPriprema. With no such row, all five fields are 0 and unchecked.
            ' dtpVrijediOd keeps its current value in this branch.
            If Vrsta <> 9 And Vrsta <> 96 And Vrsta <> 22 Then
                nudCijena1.Enabled = True
                nudCijena2.Enabled = True
                nudCijena3.Enabled = True
                nudCijena4.Enabled = True
                nudCijena5.Enabled = True
                chkOtvorenaCijena.Enabled = True
                dtpVrijediOd.Enabled = True

                btnSpremi.Enabled = True

                DT_Kasa = SelectResult("Select * from Cjenik WHERE MT=" & cboMT.SelectedValue & " and Kasa = " & cboKasa.SelectedValue & " and IDArtikla=" & nudIDArtikla.Value, Nothing, True)
                If DT_Kasa.Rows.Count > 0 Then
                    nudCijena1.Value = DT_Kasa.Rows(0)("MPC1")
                    nudCijena2.Value = DT_Kasa.Rows(0)("MPC2")
                    nudCijena3.Value = DT_Kasa.Rows(0)("MPC3")
                    nudCijena4.Value = DT_Kasa.Rows(0)("MPC4")
                    nudCijena5.Value = DT_Kasa.Rows(0)("MPC5")
                    chkOtvorenaCijena.Checked = DT_Kasa.Rows(0)("OtvorenaCijena")
                Else
                    nudCijena1.Value = 0 : nudCijena2.Value = 0 : nudCijena3.Value = 0 : nudCijena4.Value = 0 : nudCijena5.Value = 0
                    chkOtvorenaCijena.Checked = False
                End If
                nudCijena1.Focus()
                DT_Kasa = Nothing

            Else
                ' Prices are locked for these types. Saving stays enabled for types 9 and 96,
                ' which btnSpremi_Click checks again; type 22 is enabled once a price is found.
                nudCijena1.Enabled = False
                nudCijena2.Enabled = False
                nudCijena3.Enabled = False
                nudCijena4.Enabled = False
                nudCijena5.Enabled = False
                chkOtvorenaCijena.Enabled = False
                dtpVrijediOd.Enabled = False
                ' nudCijena1 is not cleared here because it is filled from the price lookup below.
                ' On the early exits it keeps the previous article's value.
                nudCijena2.Value = 0 : nudCijena3.Value = 0 : nudCijena4.Value = 0 : nudCijena5.Value = 0
                chkOtvorenaCijena.Checked = False

                ' Save starts disabled for type 22 and is enabled only after its price is
                ' computed.
                btnSpremi.Enabled = (Vrsta <> 22)


                If Vrsta = 22 Then
                    Dim DT_NormativArtikla As DataTable
                    Dim DT_Kalkulacija As DataTable

                    DT_NormativArtikla = Nothing
                    ' An article with no normativ rows shows a warning and exits, so save stays
                    ' disabled.
                    DT_NormativArtikla = DajNorm(cboMT.SelectedValue, nudIDArtikla.Value)

                    If DT_NormativArtikla.Rows.Count = 0 Then
                        XtraMessageBox.Show(ml_string(3651, "ZA ODABRANI ARTIKL NIJE DEFINIRAN NORMATIV!"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub
                    End If

                    DT_Kalkulacija = Nothing
                    ' The price is looked up for the first normativ row's IDSastojka, not for the
                    ' article itself.
                    DT_Kalkulacija = ZadnjaMpcTRG(cboMT.SelectedValue, Format(Date.Now, "yyyy-MM-dd 23:59:59"), DT_NormativArtikla.Rows(0)("IDSastojka"))

                    ' Same three failure cases as in btnSpremi_Click. Each one exits with save
                    ' still disabled for type 22.
                    If Not IsNothing(DT_Kalkulacija) Then
                        If DT_Kalkulacija.Rows.Count = 0 Then
                            XtraMessageBox.Show(ml_string(3346, "ZA ARTIKL NE POSTOJI KALKULACIJA !"), ml_string(3648, "CJENIK"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                            txtEAN.Select(0, Len(txtEAN.Text))
                            txtEAN.Focus() : Exit Sub
                        Else
                            If IsDBNull(DT_Kalkulacija.Rows(0)("MPC")) Then
                                XtraMessageBox.Show(ml_string(3346, "ZA ARTIKL NE POSTOJI KALKULACIJA !"), ml_string(3648, "CJENIK"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                                txtEAN.Select(0, Len(txtEAN.Text))
                                txtEAN.Focus() : Exit Sub
                            End If
                        End If
                    Else
                        txtEAN.Select(0, Len(txtEAN.Text))
                        txtEAN.Focus() : Exit Sub
                    End If

                    Dim DT_VrijediOd As DataTable = Nothing

                    ' When VrstaDok is "Kalk", the valid-from date is KalkulacijeG.VrijediOd
                    ' matched on Broj. Otherwise it is ZapisnikG.Datum matched on BrojZapisnika;
                    ' both also match MT and Godina.
                    If DT_Kalkulacija.Rows(0)("VrstaDok") = "Kalk" Then
                        DT_VrijediOd = SelectResult("Select VrijediOd from KalkulacijeG where MT=" & cboMT.SelectedValue & " and Broj=" & DT_Kalkulacija.Rows(0)("Broj") & _
                        " and Godina=" & DT_Kalkulacija.Rows(0)("Godina"), Nothing, True)
                    Else
                        DT_VrijediOd = SelectResult("Select Datum as VrijediOd from ZapisnikG where MT=" & cboMT.SelectedValue & " and BrojZapisnika=" & DT_Kalkulacija.Rows(0)("Broj") & _
                        " and Godina=" & DT_Kalkulacija.Rows(0)("Godina"), Nothing, True)
                    End If

                    ' If no header row is found, dtpVrijediOd keeps its previous value.
                    If DT_VrijediOd.Rows.Count > 0 Then dtpVrijediOd.Value = Format(DT_VrijediOd.Rows(0)("VrijediOd"), "dd.MM.yyyy")
                    ' Ovo je stavljeno tako da na kalkulaciji bude cijena usluge sa PDV-om...
                    nudCijena1.Value = DT_Kalkulacija.Rows(0)("MPC") * DT_NormativArtikla.Rows(0)("NormativNeto")
                    btnSpremi.Enabled = True

                    btnSpremi.Focus()
                Else

                    Dim DT_ZadnjaMptTRG As DataTable
                    DT_ZadnjaMptTRG = Nothing

                    ' Types 9 and 96 use the article's own ID. btnSpremi_Click repeats this lookup
                    ' at save time, so a price that vanishes in between still blocks the save.
                    DT_ZadnjaMptTRG = ZadnjaMpcTRG(cboMT.SelectedValue, Format(Date.Now, "yyyy-MM-dd 23:59:59"), nudIDArtikla.Value)

                    If Not IsNothing(DT_ZadnjaMptTRG) Then
                        If DT_ZadnjaMptTRG.Rows.Count = 0 Then
                            XtraMessageBox.Show(ml_string(3346, "ZA ARTIKL NE POSTOJI KALKULACIJA !"), ml_string(3648, "CJENIK"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                            txtEAN.Select(0, Len(txtEAN.Text))
                            txtEAN.Focus() : Exit Sub
                        ElseIf IsDBNull(DT_ZadnjaMptTRG.Rows(0)("MPC")) Then
                            XtraMessageBox.Show(ml_string(3346, "ZA ARTIKL NE POSTOJI KALKULACIJA !"), ml_string(3648, "CJENIK"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                            txtEAN.Select(0, Len(txtEAN.Text))
                            txtEAN.Focus() : Exit Sub
                        Else

                            Dim DT_VrijediOd As DataTable = Nothing

                            If DT_ZadnjaMptTRG.Rows(0)("VrstaDok") = "Kalk" Then
                                DT_VrijediOd = SelectResult("Select VrijediOd from KalkulacijeG where MT=" & cboMT.SelectedValue & " and Broj=" & DT_ZadnjaMptTRG.Rows(0)("Broj") & _
                                " and Godina=" & DT_ZadnjaMptTRG.Rows(0)("Godina"), Nothing, True)
                            Else
                                DT_VrijediOd = SelectResult("Select Datum as VrijediOd from ZapisnikG where MT=" & cboMT.SelectedValue & " and BrojZapisnika=" & DT_ZadnjaMptTRG.Rows(0)("Broj") & _
                                " and Godina=" & DT_ZadnjaMptTRG.Rows(0)("Godina"), Nothing, True)
                            End If

                            If DT_VrijediOd.Rows.Count > 0 Then dtpVrijediOd.Value = Format(DT_VrijediOd.Rows(0)("VrijediOd"), "dd.MM.yyyy")

                            ' Only nudCijena1 takes the MPC; fields 2 to 5 were zeroed above and
                            ' stay locked.
                            nudCijena1.Value = DT_ZadnjaMptTRG.Rows(0)("MPC")
                            btnSpremi.Focus()
                        End If
                    Else
                        txtEAN.Select(0, Len(txtEAN.Text))
                        txtEAN.Focus() : Exit Sub
                    End If
                End If
            End If
        Catch ex As Exception
            ' This covers errors from any query or conversion above, for example an invalid date
            ' string. Controls already set before the error keep their new values.
            Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try
    End Sub

End Class
