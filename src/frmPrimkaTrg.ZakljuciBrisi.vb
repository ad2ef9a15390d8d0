' Closes, deletes or reverses (storno) the trade goods receipt shown on the form, and reloads it
' when its number changes. Closing runs a chain of guards in a fixed order, each of which exits
' without changing data: database, foreign-currency calculation, permission, items, supplier,
' fiscal day, record, inventory and stock. Only after a Yes confirmation does it call
' ZakljuciPrimku. The delete button's caption picks its mode: a transactional hard delete, or a
' storno through ZakljuciPrimku with an optional negative-stock pre-check. Both buttons and the
' number box then refresh through PrikaziPrimku and related form methods.
Imports DevExpress.XtraEditors

Partial Public Class frmPrimkaTrg
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub btnZakljuci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZakljuci.Click
        Dim _Datum, _DatumPromjeneDok As DateTime
        Dim _rs, _rsDevizna As DataTable
        Dim _Manje, _FiskalniDan As Boolean

        ' The "ULAZ" document type must be allowed on this database for the selected MT before
        ' anything else is checked.
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        _rsDevizna = Nothing
        ' A matching KalkulacijeG row flagged DeviznaKalk=1 with this receipt's ID means the
        ' receipt belongs to a foreign-currency calculation. Closing is then refused and that
        ' calculation's MT, number and year are shown.
        _rsDevizna = SelectResult("select ID, MT, Broj, Godina from KalkulacijeG where DeviznaKalk=1 and ID =" & nudIDPrimke.Value, Nothing, True)

        If _rsDevizna.Rows.Count > 0 Then
            XtraMessageBox.Show(ml_string(5380, "ODABRANA PRIMKA JE DEFINIRANA KROZ DEVIZNU KALKULACIJU.") & vbNewLine & vbNewLine &
                                ml_string(3667, "MT: ") & _rsDevizna.Rows(0).Item("MT") & vbNewLine &
                                ml_string(5381, "BROJ DEVIZNE KALK: ") & _rsDevizna.Rows(0).Item("Broj") & vbNewLine &
                                ml_string(5382, "GODINA: ") & _rsDevizna.Rows(0).Item("Godina"), _
                         ml_string(4292, "DEVIZNA KALKULACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            cboMT.Focus()
            Exit Sub
        End If

        ' Permission 66 for gUserID gates closing; a refusal ends this handler here.
        If DozvolaOK(66, gUserID, True) = False Then Exit Sub


        If dgvPrimke.RowCount = 0 Then
            XtraMessageBox.Show(ml_string(3356, "DOKUMENT KOJI NE SADRŽI STAVKE NIJE MOGUĆE ZAKLJUČITI."), ml_string(5393, "PRIMKA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The supplier check runs only when SelectedValue is a boxed Long, the button is enabled
        ' and the value is nonzero. An inactive supplier is reset to 0 so the user has to pick
        ' again.
        If TypeOf cboDobavljac.SelectedValue Is Long Then
            If btnZakljuci.Enabled And (cboDobavljac.SelectedValue <> 0) Then
                If ProvjeriPartnera(cboDobavljac.SelectedValue, True) = False Then
                    XtraMessageBox.Show(ml_string(4279, "Odabrani dobavljač nije aktivan!"), ml_string(4280, "Provjera dobavljača"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    cboDobavljac.SelectedValue = 0
                    cboDobavljac.Focus()
                    Exit Sub
                End If
            End If
        End If

        ' ZBO_Z gives Nothing when no fiscal day is open for the MT, and closing then stops.
        If ZBO_Z(cboMT.SelectedValue) = Nothing Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If

        ' The header must exist in PrimkeG; its Datum supplies the date part below when fiscal-day
        ' mode is off.
        _rs = SelectResult("select Datum from PrimkeG where ID=" & nudIDPrimke.Value, Nothing, True)

        If _rs.Rows.Count = 0 Then
            XtraMessageBox.Show(ml_string(5394, "ID PRIMKE ") & nudIDPrimke.Value & ml_string(3358, " NE POSTOJI U BAZI."), ml_string(5395, "TRG PRIMKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        _Datum = ZBO_Datum(cboMT.SelectedValue)

        ' The registry setting FiskalniDan defaults to "1", so fiscal-day mode is on unless it is
        ' explicitly set otherwise.
        If GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1" Then _FiskalniDan = True Else _FiskalniDan = False
        ' The timestamp takes its date from the open fiscal day (mode on) or from the receipt's
        ' own Datum (mode off), and its time from the current clock. For example, with mode off, a
        ' receipt dated on day D and closed at 14:20:11 gets D 14:20:11.
        _DatumPromjeneDok = IIf(_FiskalniDan, _Datum & " " & Format(Date.Now, "HH:mm:ss"), Format(_rs.Rows(0).Item("Datum"), "yyyy-MM-dd") & " " & Format(Date.Now, "HH:mm:ss"))
        ' mPostojiInventura is a form field set here. If PostojiInventura reports a closed
        ' inventory for this timestamp and MT, closing is refused.
        mPostojiInventura = PostojiInventura(_DatumPromjeneDok, cboMT.SelectedValue, "T")
        If mPostojiInventura = True Then
            XtraMessageBox.Show(ml_string(4167, "Datum zaključenja dokumenta ne može biti prije već zaključene inventure!"), ml_string(4168, "Provjera da li postoji zaključena inventura"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Stock check for this "PRM" document at the change timestamp, using its ID and number; a
        ' False result aborts the close.
        If ProvjeraMinusaDokumenta(cboMT.SelectedValue, Format(_DatumPromjeneDok, "yyyy-MM-dd HH:mm:ss"), "PRM", CType(nudIDPrimke.Value, Long), CType(nudBroj.Value, Long), "T") = False Then
            Exit Sub
        End If

        ' _Manje is True only when the user answers No.
        _Manje = XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3359, "ZAKLJUČENJE DOKUMENTA"), _
                        MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No

        If _Manje Then Exit Sub

        ' poruka_radim(False) before and poruka_radim(True) after bracket the long call, and
        ' DoEvents lets the form repaint in between.
        poruka_radim(False, "", "")
        Application.DoEvents()

        ' The second argument is False here and True in the storno branch of btnBriši_Click; the
        ' consignment checkbox is passed through as the fourth.
        If ZakljuciPrimku(CType(nudIDPrimke.Value, Long), False, True, chkKonsignacija.Checked) Then
            poruka_radim(True, "", "")
            Application.DoEvents()
            ' The grid index is reset to -1 on both outcomes, but the receipt is reloaded only
            ' after a successful close.
            nudGridIndex.Value = -1
            Call PrikaziPrimku()
            btnNoviUnos.Enabled = True
            btnNoviUnos.Focus()
        Else
            poruka_radim(True, "", "")
            Application.DoEvents()
            nudGridIndex.Value = -1
            XtraMessageBox.Show(ml_string(3360, "GREŠKA PRI ZAKLJUČENJU DOKUMENTA !"), ml_string(3359, "ZAKLJUČENJE DOKUMENTA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' The EAN box is re-enabled whatever the outcome once the close was attempted.
        txtEAN.Enabled = True

    End Sub

    ''' <summary>
    ''' The caption decides the mode: when it equals the localized "Briši" text, the document is
    ''' deleted outright under permission 65; otherwise it is reversed under permission 67. Both
    ''' modes first pass the same database, foreign-currency and fiscal-day guards as closing.
    ''' </summary>
    Private Sub btnBriši_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBriši.Click
        Dim _Manje As Boolean
        Dim _cmd As New SqlClient.SqlCommand
        Dim _myTrans As SqlClient.SqlTransaction
        Dim _rsDevizna As DataTable

        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        _rsDevizna = Nothing
        _rsDevizna = SelectResult("select ID, MT, Broj, Godina from KalkulacijeG where DeviznaKalk=1 and ID =" & nudIDPrimke.Value, Nothing, True)

        If _rsDevizna.Rows.Count > 0 Then
            XtraMessageBox.Show(ml_string(5380, "ODABRANA PRIMKA JE DEFINIRANA KROZ DEVIZNU KALKULACIJU.") & vbNewLine & vbNewLine &
                                ml_string(3667, "MT: ") & _rsDevizna.Rows(0).Item("MT") & vbNewLine &
                                ml_string(5381, "BROJ DEVIZNE KALK: ") & _rsDevizna.Rows(0).Item("Broj") & vbNewLine &
                                ml_string(5382, "GODINA: ") & _rsDevizna.Rows(0).Item("Godina"), _
                         ml_string(4292, "DEVIZNA KALKULACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            cboMT.Focus()
            Exit Sub
        End If
        If ZBO_Z(cboMT.SelectedValue) = Nothing Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If

        ' The comparison is against the localized string 296, so the caption must be set from that
        ' same string for deletion to be reachable.
        If btnBriši.Text = ml_string(296, "Briši") Then
            If DozvolaOK(65, gUserID, True) = False Then Exit Sub

            _Manje = XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(4038, "BRISANJE DOKUMENTA"), _
                            MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No

            If _Manje Then Exit Sub
            With _cmd
                Try
                    ' BeginTransaction needs myConnection to be open already, and this command
                    ' reuses that shared connection.
                    .Connection = myConnection

                    ' The deletes share one transaction, so a failure in any one leaves the
                    ' items and the header in place together.
                    _myTrans = myConnection.BeginTransaction
                    ' Assign transaction object for a pending local transaction
                    .Transaction = _myTrans
                    ' The single @ID parameter is reused by all three statements.
                    .Parameters.AddWithValue("@ID", nudIDPrimke.Value)

                    ' Item rows are removed first, then packaging records of vrsta_dokumenta 1,
                    ' and the header last, so no child row outlives its header.
                    .CommandText = "Delete FROM PrimkeS WHERE IDGlave=@ID"
                    .ExecuteNonQuery()

                    .CommandText = "Delete FROM ambalaza_inventar WHERE vrsta_dokumenta=1 and id_dokumenta=@ID"
                    .ExecuteNonQuery()

                    .CommandText = "Delete FROM PrimkeG WHERE ID=@ID"
                    .ExecuteNonQuery()

                    ' Commit the transaction.
                    _myTrans.Commit()
                    ' The form refreshes only after the commit, so a failed delete leaves the
                    ' displayed data untouched.
                    Call PrikaziPrimku()
                    Call PrikaziStavke()
                    Call NovaStavka()
                    cboMT.Select()
                    Poruka(ml_string(5396, "PRIMKA USPJEŠNO OBRISANA"))

                Catch ex As Exception
                    ' Roll back the transaction if it was started and is still pending.
                    If _myTrans IsNot Nothing AndAlso _myTrans.Connection IsNot Nothing Then _myTrans.Rollback()

                    XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !"), ml_string(5397, "BRISANJE PRIMKE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End With

        Else
            ' Storno needs permission 67, and the fiscal day must still be open.
            If DozvolaOK(67, gUserID, True) = False Then Exit Sub

            If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If

            Dim _PodrskaZaMinus As Decimal
            Dim _rsPrimke As DataTable
            Dim _dtArtikliUMinusu As New DataTable("dt")
            Dim _EANZaliha As New DataColumn("EAN", GetType(String))
            Dim _NazivZaliha As New DataColumn("Naziv", GetType(String))
            Dim _ZalihaMinus As New DataColumn("Zaliha", GetType(Decimal))
            Dim _Kolicina As New DataColumn("UnesenaKolicina", GetType(Decimal))
            Dim _dr_NovaZaliha As DataRow

            ' The pre-check runs only when NedozvoljenOdlazakUminus is "1"; with the default "0",
            ' storno goes straight to confirmation.
            If GetSetting("Bratenex", "OM", "NedozvoljenOdlazakUminus", "0") = "1" Then
                _dtArtikliUMinusu.Columns.Add(_EANZaliha)
                _dtArtikliUMinusu.Columns.Add(_NazivZaliha)
                _dtArtikliUMinusu.Columns.Add(_ZalihaMinus)
                _dtArtikliUMinusu.Columns.Add(_Kolicina)

                ' Quantities are summed per article, so repeated lines, under one EAN or several,
                ' are checked as one total.
                _rsPrimke = SelectResult(" Select MIN(PrimkeS.EAN) as EAN, case when " & _
                                         "Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else " & _
                                         "Artikli.Naziv end as Naziv, SUM(PrimkeS.Kolicina) as Kolicina,PrimkeS.IDArtikla from PrimkeS inner join Artikli on " & _
                                         "Artikli.ID = PrimkeS.IDArtikla where PrimkeS.IDGlave = " & nudIDPrimke.Value & _
                                         " group by Artikli.Naziv,PrimkeS.IDArtikla,Artikli.Sifra order by Artikli.Naziv", Nothing, True)

                ' Each article's current stock is compared with its summed received quantity.
                ' Stock 3 against quantity 5 gives 3 − 5 = −2 < 0, so a row is added with Zaliha 3
                ' and UnesenaKolicina 5.
                For i As Integer = 0 To _rsPrimke.Rows.Count - 1
                    _PodrskaZaMinus = ZalihaArtikla(cboMT.SelectedValue, Format(Date.Now, "yyyy-MM-dd HH:mm:ss"), _rsPrimke.Rows(i).Item("IDArtikla"))

                    If _PodrskaZaMinus - _rsPrimke.Rows(i).Item("Kolicina") < 0 Then
                        _dr_NovaZaliha = _dtArtikliUMinusu.NewRow()
                        _dr_NovaZaliha(0) = _rsPrimke.Rows(i).Item("EAN")
                        _dr_NovaZaliha(1) = _rsPrimke.Rows(i).Item("Naziv")
                        _dr_NovaZaliha(2) = _PodrskaZaMinus
                        _dr_NovaZaliha(3) = _rsPrimke.Rows(i).Item("Kolicina")
                        _dtArtikliUMinusu.Rows.Add(_dr_NovaZaliha)
                    End If
                Next

                ' Any listed article blocks the storno: the list is shown modally in
                ' frmArtikliUMinusu and the handler exits with no data changed.
                If _dtArtikliUMinusu.Rows.Count > 0 Then
                    XtraMessageBox.Show(ml_string(5398, "NE MOŽETE STORNIRATI DOKUMENT ZBOG ARTIKALA KOJI BI NAKON STORNA MOGLI BITI U MINUSU."), _
                                        ml_string(3335, "STORNO"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    frmArtikliUMinusu.lblMT.Text = cboMT.Text
                    frmArtikliUMinusu.lblDatumDok.Text = Format(Date.Now, "dd.MM.yyyy HH:mm:ss")
                    frmArtikliUMinusu.lblBrojDok.Text = nudBroj.Value
                    frmArtikliUMinusu.lblVrstaDok.Text = ml_string(5399, "STORNO TRGOVAČKE PRIMKE")
                    frmArtikliUMinusu.dgv.DataSource = _dtArtikliUMinusu
                    frmArtikliUMinusu.ShowDialog()
                    Exit Sub
                End If
            End If

            _Manje = XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3353, "STORNO DOKUMENTA"), _
                            MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No

            If _Manje Then Exit Sub

            poruka_radim(False, "", "")
            Application.DoEvents()

            ' A True second argument asks ZakljuciPrimku for the storno; on success the receipt is
            ' reloaded to show its new state.
            If ZakljuciPrimku(CType(nudIDPrimke.Value, Long), True, True, chkKonsignacija.Checked) Then
                poruka_radim(True, "", "")
                Application.DoEvents()
                Call PrikaziPrimku()
            Else
                poruka_radim(True, "", "")
                Application.DoEvents()

                XtraMessageBox.Show(ml_string(3354, "GREŠKA PRI STORNIRANJU DOKUMENTA !"), ml_string(3353, "STORNO DOKUMENTA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            ' A new item entry is prepared and focus returns to the MT box after both success and
            ' failure.
            Call NovaStavka()
            cboMT.Select()
        End If
    End Sub

    ''' <summary>
    ''' When nudSpremanje is True, a number change does not reload; otherwise header and items are
    ''' both reloaded for the new number.
    ''' </summary>
    Private Sub nudBroj_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBroj.ValueChanged
        If nudSpremanje = True Then Exit Sub
        Call PrikaziPrimku()
        Call PrikaziStavke()
    End Sub

End Class
