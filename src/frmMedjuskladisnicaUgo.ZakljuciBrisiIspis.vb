' Handles the close, delete-or-reverse and print buttons for an inter-warehouse transfer document
' whose direction follows chkUlaz. When chkUlaz is checked, cboDopremno's value drives every
' location-based check; otherwise cboOtpremno's value does. Closing and reversing share a pattern:
' they gate on SmijeDOK_NaBazi, ZBO_Z and DozvolaOK, ask for confirmation, call
' ZakljuciMedjuskladisnicu (second argument False to close, True to reverse), then refresh through
' PrikaziMedjuskl. The btnBrisi caption decides whether it deletes or reverses. Printing fills
' report rptMedjuSklUgo from the grid's bound data and form fields and shows it in frmCR.
Imports System.Data.SqlClient
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Partial Public Class frmMedjuskladisnicaUgo
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Closes the current document. Each guard exits early with a message, so nothing is written
    ''' unless every check passes and the user confirms.
    ''' </summary>
    Private Sub btnZakljuci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZakljuci.Click
        ' The location passed here and to ZBO_Z, the inventory check and ProvjeraMinusaDokumenta
        ' comes from the same direction choice, so all checks look at one location.
        If SmijeDOK_NaBazi(IIf(chkUlaz.Checked, cboDopremno.SelectedValue, cboOtpremno.SelectedValue), IIf(chkUlaz.Checked, "ULAZ", "IZLAZ")) = False Then
            Call Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        ' Both permission checks must pass. DozvolaOK is called with True, and the early exit
        ' shows no message of its own here.
        If DozvolaOK(81, gUserID, True) = False Then Exit Sub
        If DozvolaOK(91, gUserID, True) = False Then Exit Sub

        ' A document with no rows in the grid is refused before any date or stock work is done.
        If dgvMedjuskladisnaicaUGO.RowCount = 0 Then
            XtraMessageBox.Show(MLString.ml_string(3356, "DOKUMENT KOJI NE SADRŽI STAVKE NIJE MOGUĆE ZAKLJUČITI."), MLString.ml_string(4548, "MEĐUSKLADIŠNICA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' If ZBO_Z returns Nothing for the chosen location, closing stops here.
        If ZBO_Z(IIf(chkUlaz.Checked, cboDopremno.SelectedValue, cboOtpremno.SelectedValue)) = Nothing Then
            Call Poruka(MLString.ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If

        ' This is only used when the FiskalniDan setting is on (see below).
        Dim Datum As DateTime
        If chkUlaz.Checked = True Then
            Datum = ZBO_Datum(cboDopremno.SelectedValue)
        Else
            Datum = ZBO_Datum(cboOtpremno.SelectedValue)
        End If

        Dim jeFD As Boolean
        ' The FiskalniDan setting defaults to "1", so when it is absent the day from ZBO_Datum is
        ' used rather than the stored document date.
        If GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1" Then
            jeFD = True
        Else
            jeFD = False
        End If
        ' The header row is re-read by ID. An ID missing from MedjusklG is reported and closing
        ' stops, even if the FiskalniDan setting would not need the stored date.
        Dim dtDatumMedju As DataTable = SelectResult("select Datum from MedjusklG where ID=" & nudIDMed.Value, Nothing, True)
        If dtDatumMedju.Rows.Count = 0 Then
            XtraMessageBox.Show(MLString.ml_string(4556, "ID MEĐUSKLADIŠNICE ") & nudIDMed.Value & MLString.ml_string(3358, " NE POSTOJI U BAZI."), MLString.ml_string(4577, "UGO MEĐUSKLADIŠNICA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' The closing timestamp is a date part plus the current clock time in HH:mm:ss. The date
        ' part comes from ZBO_Datum when jeFD is True, otherwise from MedjusklG.Datum cut to
        ' yyyy-MM-dd. The resulting string is converted back to DateTime.
        Dim dat As DateTime = IIf(jeFD = True, Datum & " " & Format(DateTime.Now, "HH:mm:ss"), Format(dtDatumMedju.Rows(0).Item("Datum"), "yyyy-MM-dd") & " " & Format(DateTime.Now, "HH:mm:ss"))
        ' The timestamp from the line above is checked against closed inventories for the same
        ' location. A hit blocks closing, so a document cannot be dated before an inventory that
        ' is already closed.
        mPostojiInventura = PostojiInventura(dat, IIf(chkUlaz.Checked, cboDopremno.SelectedValue, cboOtpremno.SelectedValue), "U")
        If mPostojiInventura Then
            XtraMessageBox.Show(MLString.ml_string(4167, "Datum zaključenja dokumenta ne može biti prije već zaključene inventure!"), MLString.ml_string(4168, "Provjera da li postoji zaključena inventura"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The document-type code follows direction ("MSU" for entry, "MSI" for exit). The
        ' timestamp is passed as text so the stock check sees the same moment the inventory check
        ' used.
        If Not ProvjeraMinusaDokumenta(If(chkUlaz.Checked, cboDopremno.SelectedValue, cboOtpremno.SelectedValue), Format(dat, "yyyy-MM-dd HH:mm:ss"), If(chkUlaz.Checked, "MSU", "MSI"), nudIDMed.Value, nudBroj.Value, "U") Then Exit Sub

        If XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3359, "ZAKLJUČENJE DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        ' Called with False before the long operation and with True after it on both outcomes.
        ' DoEvents lets the form repaint before the blocking call.
        poruka_radim(False, "", "")
        Application.DoEvents()
        ' False as the second argument means a normal close. On success the form reloads through
        ' PrikaziMedjuskl.
        If ZakljuciMedjuskladisnicu(nudIDMed.Value, False, False, False) = True Then
            poruka_radim(True, "", "")
            Application.DoEvents()
            Call PrikaziMedjuskl()
        Else
            poruka_radim(True, "", "")
            Application.DoEvents()
            XtraMessageBox.Show(MLString.ml_string(3360, "GREŠKA PRI ZAKLJUČENJU DOKUMENTA !"), MLString.ml_string(3359, "ZAKLJUČENJE DOKUMENTA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' Runs whether closing succeeded or failed. Focus then moves to the selector opposite the
        ' one that drove the checks.
        txtEAN.Enabled = True

        If chkUlaz.Checked = True Then
            cboOtpremno.Focus()
        Else
            cboDopremno.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the document, or reverses it when the button caption is anything other than the
    ''' localized "Briši".
    ''' </summary>
    Private Sub btnBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisi.Click
        If SmijeDOK_NaBazi(IIf(chkUlaz.Checked, cboDopremno.SelectedValue, cboOtpremno.SelectedValue), IIf(chkUlaz.Checked, "ULAZ", "IZLAZ")) = False Then
            Call Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        If ZBO_Z(IIf(chkUlaz.Checked, cboDopremno.SelectedValue, cboOtpremno.SelectedValue)) = Nothing Then
            Call Poruka("FISKALNI DAN NIJE OTVOREN !")
            Exit Sub
        End If
        ' The caption comparison uses the same MLString lookup, so it matches in whatever language
        ' is loaded.
        If btnBrisi.Text = MLString.ml_string(296, "Briši") Then
            If DozvolaOK(80, gUserID, True) = False Then Exit Sub
            If DozvolaOK(90, gUserID, True) = False Then Exit Sub

            If XtraMessageBox.Show(MLString.ml_string(3349, "Jeste li sigurni ?"), MLString.ml_string(3350, "Brisanje dokumenta"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

            ' One command object runs all three deletes inside a single transaction, so either all
            ' of them take effect or none do.
            Dim cmd As New SqlCommand("", myConnection)
            Try
                Dim transaction As SqlTransaction = myConnection.BeginTransaction()
                cmd.Transaction = transaction

                ' Item rows are removed before the header row, so no items are left pointing at a
                ' header that no longer exists.
                cmd.CommandText = "Delete FROM MedjusklS WHERE IDGlave=" & nudIDMed.Value
                cmd.ExecuteNonQuery()

                ' Packaging inventory rows tied to this document are deleted by id_dokumenta,
                ' restricted to vrsta_dokumenta 4.
                cmd.CommandText = "Delete FROM ambalaza_inventar WHERE vrsta_dokumenta=4 and id_dokumenta=@ID"
                cmd.Parameters.AddWithValue("@ID", CLng(nudIDMed.Value))
                cmd.ExecuteNonQuery()
                ' The parameter is cleared because the same command is reused for the next
                ' statement.
                cmd.Parameters.Clear()

                cmd.CommandText = "Delete FROM MedjusklG WHERE ID=" & nudIDMed.Value
                cmd.ExecuteNonQuery()

                ' The form is reset and reloaded only after the commit succeeds.
                transaction.Commit()
                Call NovaStavka()
                Call PrikaziMedjuskl()
                cboOtpremno.Select()
                Call Poruka(MLString.ml_string(4549, "MEĐUSKLADIŠNICA USPJEŠNO OBRISANA"))
            Catch ex As Exception
                ' Any failure in the three deletes or the commit undoes the whole transaction and
                ' shows a generic error.
                cmd.Transaction.Rollback()
                XtraMessageBox.Show(MLString.ml_string(4039, "GREŠKA PRI BRISANJU !"), MLString.ml_string(4550, "BRISANJE MEĐUSKLADIŠNICE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        Else

            ' The reverse path needs its own pair of permissions, separate from those checked for
            ' deletion.
            If DozvolaOK(82, gUserID, True) = False Then Exit Sub
            If DozvolaOK(92, gUserID, True) = False Then Exit Sub

            If ZBO_Z(IIf(chkUlaz.Checked, cboDopremno.SelectedValue, cboOtpremno.SelectedValue)) = Nothing Then
                Call Poruka(MLString.ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If

            'Provjera artikala u minusu
            If GetSetting("Bratenex", "OM", "NedozvoljenOdlazakUminus", "0") = "1" Then
                ' This stock check runs only when NedozvoljenOdlazakUminus is "1" (default "0").
                ' It collects every article that reversing would push below zero and refuses if
                ' there is any.
                Dim minus As Decimal = 0
                Dim dtArtikliUMinusu As DataTable = Nothing
                Dim row, newRow As DataRow
                Dim dt As New DataTable("dt")
                Dim colEAN As New DataColumn("EAN", GetType(String))
                Dim colNaziv As New DataColumn("Naziv", GetType(String))
                Dim colZaliha As New DataColumn("Zaliha", GetType(Decimal))
                Dim colKolicina As New DataColumn("UnesenaKolicina", GetType(Decimal))

                dt.Columns.Add(colEAN)
                dt.Columns.Add(colNaziv)
                dt.Columns.Add(colZaliha)
                dt.Columns.Add(colKolicina)

                ' Quantities are summed per EAN and article, so an article entered on several rows
                ' is checked once per EAN with its total. The name gets the code in parentheses
                ' when Sifra is not empty.
                dtArtikliUMinusu = SelectResult(" Select MedjusklS.EAN, case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, SUM(MedjusklS.Kolicina) as Kolicina,MedjusklS.IDArtikla from MedjusklS inner join Artikli on Artikli.ID = MedjusklS.IDArtikla where MedjusklS.IDGlave = " & nudIDMed.Value & " group by MedjusklS.EAN,Artikli.Naziv,MedjusklS.IDArtikla,Artikli.Sifra order by Artikli.Naziv", Nothing, True)
                For i As Integer = 0 To dtArtikliUMinusu.Rows.Count - 1
                    ' Stock for each article is read at the current moment for the location chosen
                    ' by direction.
                    minus = ZalihaArtikla(IIf(chkUlaz.Checked, cboDopremno.SelectedValue, cboOtpremno.SelectedValue), Format(DateTime.Now, "yyyy-MM-dd HH:mm:ss"), dtArtikliUMinusu.Rows(i).Item("IDArtikla"))
                    ' Reversing an exit adds the quantity back, so only stock plus quantity below
                    ' zero is flagged. For example, stock -2 and quantity 1 gives -1, which is
                    ' flagged.
                    If Not chkUlaz.Checked Then
                        If minus + dtArtikliUMinusu.Rows(i).Item("Kolicina") < 0 Then
                            'ako je artikal u minusu
                            row = dt.NewRow
                            row("EAN") = dtArtikliUMinusu.Rows(i).Item("EAN")
                            row("Naziv") = dtArtikliUMinusu.Rows(i).Item("Naziv")
                            row("Zaliha") = minus
                            row("UnesenaKolicina") = dtArtikliUMinusu.Rows(i).Item("Kolicina")
                            dt.Rows.Add(row)
                        End If
                    Else
                        ' Reversing an entry takes the quantity away. For example, stock 3 and
                        ' quantity 5 gives 3 - 5 = -2, so that article is listed.
                        If minus - dtArtikliUMinusu.Rows(i).Item("Kolicina") < 0 Then
                            'ako je artikal u minusu
                            newRow = dt.NewRow
                            newRow("EAN") = dtArtikliUMinusu.Rows(i).Item("EAN")
                            newRow("Naziv") = dtArtikliUMinusu.Rows(i).Item("Naziv")
                            newRow("Zaliha") = minus
                            newRow("UnesenaKolicina") = dtArtikliUMinusu.Rows(i).Item("Kolicina")
                            dt.Rows.Add(newRow)
                        End If
                    End If
                Next

                ' Any flagged article blocks the reversal. The dialog shows the list with the
                ' origin selector's text, the current time and the document number.
                If dt.Rows.Count > 0 Then
                    XtraMessageBox.Show(MLString.ml_string(4551, "NE MOŽETE ZAKLJUČITI DOKUMENT ZBOG ARTIKALA KOJI BI NAKON ZAKLJUČENJA MOGLI BITI U MINUSU."), MLString.ml_string(4212, "ZAKLJUČENJE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    frmArtikliUMinusu.lblMT.Text = cboOtpremno.Text
                    frmArtikliUMinusu.lblDatumDok.Text = Format(DateTime.Now, "dd.MM.yyyy HH:mm:ss")
                    frmArtikliUMinusu.lblBrojDok.Text = nudBroj.Value
                    ' The dialog title names a reversed exit or a reversed entry to match chkUlaz.
                    If Not chkUlaz.Checked Then
                        frmArtikliUMinusu.lblVrstaDok.Text = MLString.ml_string(4578, "STORNO UGOSTITELJSKOG MEĐUSKLADIŠNOG IZLAZA")
                    Else
                        frmArtikliUMinusu.lblVrstaDok.Text = MLString.ml_string(4579, "STORNO UGOSTITELJSKOG MEĐUSKLADIŠNOG ULAZA")
                    End If
                    ' ShowDialog blocks until the user closes the list, after which the handler
                    ' exits without reversing.
                    frmArtikliUMinusu.dgv.DataSource = dt
                    frmArtikliUMinusu.ShowDialog()
                    'provjera se da li je artikl u minusu,pa onda poruka
                    Exit Sub
                End If
            End If
            ' Confirmation comes only after the stock check, so a blocked reversal never asks.
            If XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3353, "STORNO DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

            poruka_radim(False, "", "")
            Application.DoEvents()
            ' True as the second argument asks ZakljuciMedjuskladisnicu to reverse instead of
            ' close. Success or failure is handled the same way as closing.
            If ZakljuciMedjuskladisnicu(nudIDMed.Value, True, False, False) = True Then
                poruka_radim(True, "", "")
                Application.DoEvents()
                Call PrikaziMedjuskl()
            Else
                poruka_radim(True, "", "")
                Application.DoEvents()
                XtraMessageBox.Show(MLString.ml_string(3354, "GREŠKA PRI STORNIRANJU DOKUMENTA !"), MLString.ml_string(3353, "STORNO DOKUMENTA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            txtEAN.Enabled = True

            If chkUlaz.Checked = True Then
                cboOtpremno.Focus()
            Else
                cboDopremno.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds and shows the printable document from what the form currently displays, without
    ''' re-reading the database.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        ' Any error while showing the busy indicator is swallowed so printing still goes ahead.
        Try
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception
            Exit Try
        End Try

        Try
            ' The report takes the grid's current DataSource, so it prints the rows as loaded on
            ' the form.
            Dim rpt As New rptMedjuSklUgo
            rpt.SetDataSource(dgvMedjuskladisnaicaUGO.DataSource)

            frmCR.CrystalReportViewer1.ReportSource = rpt

            ' Column and field captions are passed as parameters through MLString, so the printout
            ' follows the loaded language.
            rpt.SetParameterValue("mOtpremnoMT", MLString.ml_string(6372, "Otpremno mjesto troška:"))
            rpt.SetParameterValue("mDopremnoMT", MLString.ml_string(6371, "Dopremno mjesto troška:"))
            rpt.SetParameterValue("mNapomena", MLString.ml_string(93, "Napomena:"))
            rpt.SetParameterValue("mRB", MLString.ml_string(57, "RB"))
            rpt.SetParameterValue("mNazivArtikla", MLString.ml_string(120, "Naziv artikla"))
            rpt.SetParameterValue("mKolicina", MLString.ml_string(446, "Količina"))
            rpt.SetParameterValue("mNC", MLString.ml_string(117, "NC"))
            rpt.SetParameterValue("mUdioJMJ", MLString.ml_string(949, "UdioJMJ"))
            rpt.SetParameterValue("mKolicinaJMJ", MLString.ml_string(6437, "Količina/JMJ"))
            rpt.SetParameterValue("mNCJMJ", MLString.ml_string(6438, "NC/JMJ"))
            rpt.SetParameterValue("mVPCInterna", MLString.ml_string(1035, "VPC Interna"))
            rpt.SetParameterValue("mIznos", MLString.ml_string(633, "Iznos"))
            rpt.SetParameterValue("mUkupno", MLString.ml_string(1048, "UKUPNO:"))
            rpt.SetParameterValue("mBrojDokumenta", MLString.ml_string(2434, "Broj dokumenta:"))
            rpt.SetParameterValue("mDatum", MLString.ml_string(96, "Datum:"))
            ' Company details come from shared fields. The report's MB parameter receives mOIB.
            rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rpt.SetParameterValue("Tel", mTelefon)
            rpt.SetParameterValue("Fax", mFax)
            rpt.SetParameterValue("Ziro", mZiro)
            rpt.SetParameterValue("MB", mOIB)
            rpt.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
            rpt.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
            rpt.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
            rpt.SetParameterValue("mMB", MLString.ml_string(15, "OIB:"))

            rpt.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(DateTime.Now, "dd.MM.yyyy HH:mm:ss"))

            ' Header values are read straight from the form controls. Broj is formatted as number
            ' / year.
            rpt.SetParameterValue("Otpremno", cboOtpremno.Text)
            rpt.SetParameterValue("Dopremno", cboDopremno.Text)
            rpt.SetParameterValue("Datum", dtpDatum.Value)
            rpt.SetParameterValue("Broj", nudBroj.Value.ToString & " / " & nudGodina.Value.ToString)
            rpt.SetParameterValue("Napomena", txtNapomena.Text)
            rpt.SetParameterValue("StatusDokumenta", lblStatusDok.Text)
            ' The report title depends on chkUlaz and names either an entry or an exit.
            If chkUlaz.Checked = True Then
                rpt.SetParameterValue("NazivDokumenta", MLString.ml_string(4580, "MEĐUSKLADIŠNI ULAZ UGOSTITELJSKE ROBE"))
            Else
                rpt.SetParameterValue("NazivDokumenta", MLString.ml_string(4581, "MEĐUSKLADIŠNI IZLAZ UGOSTITELJSKE ROBE"))
            End If

            rpt.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(DateTime.Now, "dd.MM.yyyy HH:mm:ss"))

            ' frmCR is shown non-modally and maximized. The busy indicator is cleared only after
            ' it appears.
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")

        Catch ex As Exception
            ' On any report error the busy indicator is cleared and the exception text is shown
            ' under the document caption.
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ex.Message, MLString.ml_string(4548, "MEĐUSKLADIŠNICA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub
End Class
