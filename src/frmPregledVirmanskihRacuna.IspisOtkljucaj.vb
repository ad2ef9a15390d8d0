' Event handlers for a form that lists records from MPRGlava in the dgGlava grid. They print the
' grid through a Crystal report, switch controls on and off, edit the invoice text kept in
' MPRFaktura_Tekst, unlock invoiced records and print one record. Reads go through SelectResult,
' while writes run SqlCommand objects directly on myConnection. The handlers that act on one
' record take its ID from the first selected grid row, and two of them first require at least one
' ticked "Odabir" cell. Unlocking reads an invoice's year, MT and number before setting them to
' zero, because the later steps still need the old values.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Partial Public Class frmPregledVirmanskihRacuna
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Prints the rows now bound to dgGlava, using a detailed report when cb_poBrFakture is
    ''' unchecked and a summary report when it is checked; both get the same parameters, and the
    ''' summary report also gets a per-customer total label.
    ''' </summary>
    Private Sub btnIspisSvihFakturiranih_Click(sender As Object, e As EventArgs) Handles btnIspisSvihFakturiranih.Click
        If dgGlava.Rows.Count = 0 Then Exit Sub

        Try
            ' poruka_radim is called with False here and with True on both the success and the
            ' error path, so each run of the handler makes the closing call.
            poruka_radim(False, "", "")

            If cb_poBrFakture.Checked = False Then
                Dim report As New rptPregledVirmana
                ' The report is bound to the grid's own DataSource, so it prints exactly what the
                ' grid currently shows, not a fresh query.
                report.SetDataSource(dgGlava.DataSource)
                frmCR.CrystalReportViewer1.ReportSource = report


                ' Every caption goes through ml_string with a number and a default text, so the
                ' report's labels come from the same source as the form's texts.
                report.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
                report.SetParameterValue("mPeriod", ml_string(417, "Period:"))
                report.SetParameterValue("mRB", ml_string(57, "RB"))
                report.SetParameterValue("mNazivTvrtke", ml_string(2192, "Naziv tvrtke"))

                report.SetParameterValue("mDatum", ml_string(445, "Datum"))
                report.SetParameterValue("mMT2", ml_string(58, "MT"))
                report.SetParameterValue("mBroj", ml_string(443, "Broj"))
                report.SetParameterValue("mIznos", ml_string(633, "Iznos"))
                report.SetParameterValue("mUkupno", ml_string(2220, "Ukupno:"))

                'osnovni parametri firme iz osnovnih postavki
                report.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                report.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                report.SetParameterValue("Tel", mTelefon)
                report.SetParameterValue("Fax", mFax)
                report.SetParameterValue("Ziro", mZiro)
                report.SetParameterValue("MB", mOIB)
                report.SetParameterValue("mTel", ml_string(89, "Telefon:"))
                report.SetParameterValue("mFax", ml_string(23, "Fax:"))
                report.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                report.SetParameterValue("mMB", ml_string(15, "OIB:"))
                report.SetParameterValue("MT", cboMT.Text)
                ' The title depends only on rbFakturirano: checked gives the invoiced heading,
                ' otherwise the uninvoiced one.
                report.SetParameterValue("Dokument", IIf(rbFakturirano.Checked, ml_string(5253, "ISPIS FAKTURIRANIH RAČUNA"), ml_string(5254, "ISPIS NEFAKTURIRANIH RAČUNA")))


                ' Dates are passed as preformatted dd.MM.yyyy strings, so the report shows them as
                ' given and does not apply its own date format.
                report.SetParameterValue("DatumOd", Format(dtpDatumOd.Value, "dd.MM.yyyy"))
                report.SetParameterValue("DatumDo", Format(dtpDatumDo.Value, "dd.MM.yyyy"))

                ' Footer text built from the application's major, minor and build version, the
                ' machine name, the user name and the print time to the second.
                report.SetParameterValue("rptInfo", " SmartOffice Ver:" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))


            Else

                Dim report As New rptPregledVirmanaZbirno
                report.SetDataSource(dgGlava.DataSource)
                frmCR.CrystalReportViewer1.ReportSource = report


                report.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
                report.SetParameterValue("mPeriod", ml_string(417, "Period:"))
                report.SetParameterValue("mRB", ml_string(57, "RB"))
                report.SetParameterValue("mNazivTvrtke", ml_string(2192, "Naziv tvrtke"))

                report.SetParameterValue("mDatum", ml_string(445, "Datum"))
                report.SetParameterValue("mMT2", ml_string(58, "MT"))
                report.SetParameterValue("mBroj", ml_string(443, "Broj"))
                report.SetParameterValue("mIznos", ml_string(633, "Iznos"))
                report.SetParameterValue("mUkupnoZaKupca", ml_string(6731, "Ukupno za kupca :"))
                report.SetParameterValue("mUkupno", ml_string(2220, "Ukupno:"))

                'osnovni parametri firme iz osnovnih postavki
                report.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                report.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                report.SetParameterValue("Tel", mTelefon)
                report.SetParameterValue("Fax", mFax)
                report.SetParameterValue("Ziro", mZiro)
                report.SetParameterValue("MB", mOIB)
                report.SetParameterValue("mTel", ml_string(89, "Telefon:"))
                report.SetParameterValue("mFax", ml_string(23, "Fax:"))
                report.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                report.SetParameterValue("mMB", ml_string(15, "OIB:"))
                report.SetParameterValue("MT", cboMT.Text)
                report.SetParameterValue("Dokument", IIf(rbFakturirano.Checked, ml_string(5253, "ISPIS FAKTURIRANIH RAČUNA"), ml_string(5254, "ISPIS NEFAKTURIRANIH RAČUNA")))


                report.SetParameterValue("DatumOd", Format(dtpDatumOd.Value, "dd.MM.yyyy"))
                report.SetParameterValue("DatumDo", Format(dtpDatumDo.Value, "dd.MM.yyyy"))

                ' Unlike the detailed branch, the footer's leading label here comes from
                ' ml_string.
                report.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

            End If
            poruka_radim(True, "", "")
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
        Catch ex As Exception
            poruka_radim(True, "", "")
            ' Any exception while building or showing either report ends here with a fixed
            ' message, and the exception's own text is not shown.
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5255, "GREŠKA PRI ISPISU RAČUNA"), ml_string(5256, "PREGLED VIRMANSKIH RAČUNA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Choosing uninvoiced records disables text editing and hides the unlock button, because both
    ''' act only on records that have an invoice number.
    ''' </summary>
    Private Sub rbNefakturirano_CheckedChanged(sender As Object, e As EventArgs) Handles rbNefakturirano.CheckedChanged
        If rbNefakturirano.Checked = True Then
            btnPromjenaTeksta.Enabled = False
            btnOtkljucaj.Visible = False
        Else
            btnPromjenaTeksta.Enabled = True
            btnOtkljucaj.Visible = True
        End If

    End Sub

    Private Sub rbZbirnoDA_CheckedChanged(sender As Object, e As EventArgs) Handles rbZbirnoDA.CheckedChanged
        If rbZbirnoDA.Checked = True Then
            ' The tick box is shown only when all three hold: summary mode, a customer selected
            ' (SelectedValue not 0) and uninvoiced records chosen. Every branch unticks it, so
            ' switching any of these resets the selection.
            If cboKupac.SelectedValue <> 0 And rbNefakturirano.Checked = True Then
                chkOznaciRacune.Visible = True
                chkOznaciRacune.Checked = False
            Else
                chkOznaciRacune.Visible = False
                chkOznaciRacune.Checked = False
            End If
        Else
            chkOznaciRacune.Visible = False
            chkOznaciRacune.Checked = False
        End If
    End Sub


    ''' <summary>
    ''' Edits the invoice text and quantity for the selected record's invoice, inserting a
    ''' MPRFaktura_Tekst row if none exists and updating it otherwise.
    ''' </summary>
    Private Sub btnPromjenaTeksta_Click(sender As Object, e As EventArgs) Handles btnPromjenaTeksta.Click
        If rbNefakturirano.Checked = True Then Exit Sub
        Dim bool_odabran As Boolean = False
        Dim str_novi_tekst As String
        Dim i As Integer
        ' Only checks that some row is ticked; the record edited below is still the first selected
        ' row.
        For i = 0 To dgGlava.Rows.Count - 1
            If dgGlava.Rows(i).Cells("Odabir").Value = True Then
                bool_odabran = True
                Exit For
            End If
        Next i
        If bool_odabran = False Then
            Poruka(ml_string(5257, "ODABERITE FAKTURU"))
            Exit Sub
        End If

        Try
            Dim dtCheck As DataTable = SelectResult("Select * from MprGlava where id=" & dgGlava.SelectedRows(0).Cells("ID").Value, Nothing, True)
            ' No matching header, or a BrojFakture of 0 (not yet invoiced), leaves without any
            ' message.
            If dtCheck.Rows.Count = 0 Then
                Exit Sub
            End If

            If dtCheck.Rows(0).Item("BrojFakture") = 0 Then
                Exit Sub
            Else
                Dim BrojFakture As Long = dtCheck.Rows(0).Item("BrojFakture")
                Dim GodinaFakture As Integer = dtCheck.Rows(0).Item("GodinaFakture")
                Dim _MT As Integer = dtCheck.Rows(0).Item("MT")


                ' Invoice text is keyed by year, invoice number and MT, so all headers sharing one
                ' invoice number share one text row.
                dtCheck = SelectResult("Select * from MPRFaktura_Tekst where Godina=" + GodinaFakture.ToString + " and BrojFakture=" + BrojFakture.ToString() + " and MT=" + _MT.ToString(), Nothing, True)
                Dim madbCommandNew As New SqlCommand("", myConnection)
                Dim str As String = ""


                If dtCheck.Rows.Count = 0 Then
                    str_novi_tekst = frmTekstNaFakturi.FTekstNaFakturi(ml_string(5241, "Konzumacija jela i pića"), 1)
                    ' An empty result from the dialog means nothing is written.
                    If str_novi_tekst <> "" Then

                        Dim tempArray(1)
                        Dim tekst As String = ""
                        Dim kolicina As Integer = 1
                        ' The dialog returns text and quantity joined by "¤"; for example
                        ' "Ručak¤3" gives tekst "Ručak" and kolicina 3. A quantity that is not a
                        ' whole number fails the conversion and lands in the catch.
                        tempArray = Split(str_novi_tekst, "¤")
                        tekst = tempArray(0)
                        kolicina = tempArray(1)

                        madbCommandNew.CommandText = "INSERT INTO MPRFaktura_Tekst (Godina,MT,BrojFakture,Tekst,Kolicina) VALUES(" & GodinaFakture & "," & _MT & "," & BrojFakture & ",@Tekst," & Replace(kolicina, ",", ".") & ")"
                        ' The free text goes in as the @Tekst parameter, while the numeric keys
                        ' and quantity are written into the SQL text.
                        madbCommandNew.Parameters.AddWithValue("@Tekst", tekst)

                        madbCommandNew.ExecuteNonQuery()
                        Poruka(ml_string(5258, "TEKST FAKTURE JE PROMIJENJEN !"))

                    End If

                Else

                    ' The dialog opens with the stored text and quantity, so cancelling keeps them
                    ' unchanged.
                    str_novi_tekst = frmTekstNaFakturi.FTekstNaFakturi(dtCheck.Rows(0).Item("Tekst"), dtCheck.Rows(0).Item("Kolicina"))
                    If str_novi_tekst <> "" Then
                        Dim tempArray(1)
                        Dim tekst As String = ""
                        Dim kolicina As Integer = 1
                        tempArray = Split(str_novi_tekst, "¤")
                        tekst = tempArray(0)
                        kolicina = tempArray(1)

                        str = "Update MPRFaktura_Tekst SET Tekst=@Tekst, Kolicina=" & kolicina & " where Godina=" & GodinaFakture & " and MT=" & _MT & " and BrojFakture=" & BrojFakture

                        madbCommandNew.CommandText = str
                        madbCommandNew.Parameters.AddWithValue("@Tekst", tekst)
                        madbCommandNew.ExecuteNonQuery()
                        Poruka(ml_string(5258, "TEKST FAKTURE JE PROMIJENJEN !"))
                    End If
                End If
            End If
        Catch Ex As Exception
            XtraMessageBox.Show(Ex.Message, "Greška", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

    ''' <summary>
    ''' Unlocks the selected record's invoice: it deletes the invoice text and resets every header
    ''' that carries the same invoice number back to uninvoiced.
    ''' </summary>
    Private Sub btnOtkljucaj_Click(sender As Object, e As EventArgs) Handles btnOtkljucaj.Click

        Dim dtBroj As DataTable = Nothing
        Dim dtBrojZbirno As DataTable = Nothing
        Dim str_update As String = ""
        Dim madbCommandNew As New SqlCommand("", myConnection)
        Dim bool_zbirna As Boolean = False

        Try
            dtBroj = SelectResult("select ID, MT, GodinaFakture, Fakturirano, BrojFakture from MPRGlava where ID =" & dgGlava.SelectedRows(0).Cells("ID").Value, Nothing, True)

            If dtBroj.Rows.Count > 0 Then

                ' Finds every header with the same invoiced flag, number, MT and year. More than
                ' one row means a collective invoice, and the loop below resets all of them. For
                ' example, three headers invoiced under number 15 give three rows, and all three
                ' get unlocked.
                dtBrojZbirno = SelectResult("select ID,Fakturirano,BrojFakture from MPRGlava where Fakturirano =" & IIf(dtBroj.Rows(0).Item("Fakturirano"), 1, 0) & " and BrojFakture=" & dtBroj.Rows(0).Item("BrojFakture") & " and MT=" & dtBroj.Rows(0).Item("MT") & " and GodinaFakture=" & dtBroj.Rows(0).Item("GodinaFakture") & " group by ID,Fakturirano, BrojFakture" & " order by ID", Nothing, True)

                If dtBrojZbirno.Rows.Count > 1 Then
                    bool_zbirna = True
                    Dim str_poruka As String = ml_string(5259, "OPREZ ! OVO JE ZBIRNA FAKTURA !") & vbNewLine & vbNewLine & ml_string(3639, "JESTE LI SIGURNI?")
                    ' Answering No on either prompt stops the handler before anything is deleted
                    ' or updated.
                    If DevExpress.XtraEditors.XtraMessageBox.Show(str_poruka, ml_string(5260, "OTKLJUČAVANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If

                Else

                    If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3639, "JESTE LI SIGURNI?"), ml_string(5260, "OTKLJUČAVANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If


                'obrisat tekstove sa fakture za ova broj fakture 
                str_update = " DELETE from MPRFaktura_Tekst where Godina=" & dtBroj.Rows(0).Item("GodinaFakture") & " and MT=" & dtBroj.Rows(0).Item("MT") & " and BrojFakture=" & dtBroj.Rows(0).Item("BrojFakture")
                ' Runs once per invoice, before the loop, while dtBroj still holds the original
                ' keys.
                madbCommandNew.CommandText = str_update
                madbCommandNew.ExecuteNonQuery()


                'IDEMO U ZBIRNU

                For i As Integer = 0 To dtBrojZbirno.Rows.Count - 1

                    'obrisat broj fakture 
                    str_update = " UPDATE MPRGlava SET  SmartSRVStatus=0,Fakturirano=0, BrojFakture=0, SmartCommStatus=1 where ID=" & dtBrojZbirno.Rows(i).Item("ID")
                    ' Each header gets Fakturirano=0 and BrojFakture=0 together with the two
                    ' status columns, so it shows as uninvoiced again.
                    madbCommandNew.CommandText = str_update
                    madbCommandNew.ExecuteNonQuery()

                Next

                ' Receives the MT, year and invoice number read before the reset, so it gets the
                ' old invoice number rather than 0.
                Call SrediUREIRE(dtBroj.Rows(0).Item("MT"), dtBroj.Rows(0).Item("GodinaFakture"), dtBroj.Rows(0).Item("BrojFakture"), 4, 0, "2012-01-01", "2012-01-01", 0D, 0D, False, "", True)
                ' Reloads the grid so the unlocked records appear with their new state.
                PrikaziNew(1)

                If bool_zbirna = False Then
                    Poruka(ml_string(5261, "FAKTURA USPJEŠNO OTKLJUČANA"))
                Else
                    Poruka(ml_string(5262, "ZBIRNA FAKTURA USPJEŠNO OTKLJUČANA"))
                End If
            End If

        Catch ex As Exception
            XtraMessageBox.Show(ml_string(5263, "GREŠKA PRI OTKLJUČAVANJU FAKTURE.") & vbNewLine & vbNewLine & ex.Message, ml_string(5260, "OTKLJUČAVANJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Prints the first selected record, after checking that at least one row has "Odabir" ticked;
    ''' with no ticked row, nothing happens.
    ''' </summary>
    Private Sub IspisFakture_Click(sender As Object, e As EventArgs) Handles IspisFakture.Click

        If dgGlava.RowCount = 0 Then
            Exit Sub
        End If

        Dim bool_odabran As Boolean = False
        Dim i As Integer
        For i = 0 To dgGlava.RowCount - 1
            If dgGlava.Rows(i).Cells("Odabir").Value = True Then
                bool_odabran = True
                Exit For
            End If
        Next i
        If bool_odabran = True Then

            Dim dtBezPoreza As DataTable = Nothing

            ' BezPoreza is read fresh from MPRGlava for the selected ID, not taken from the grid,
            ' and is passed to the print routine together with that ID.
            dtBezPoreza = SelectResult("Select BezPoreza from MPRGlava where ID=" & dgGlava.SelectedRows(0).Cells("ID").Value, Nothing, True)
            IspisVirmanaSBrivovik(dgGlava.SelectedRows(0).Cells("ID").Value, dtBezPoreza.Rows(0).Item("BezPoreza"), True, True)


        End If


    End Sub

End Class
