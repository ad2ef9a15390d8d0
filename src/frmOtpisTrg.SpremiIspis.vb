' Prints and saves write-off documents for trade goods on this form. Printing loads the stored
' lines of the document whose ID is in nudIDOtp, binds them to rptOtpisTrg together with labels
' and header values, and shows the report maximized in frmCR. Saving checks the current line, the
' user's permission and that ZBO_Z returns a value for the cost centre. It then either creates the
' header with a composed key plus its first line in one transaction, or inserts or updates one
' line of an existing document. After a commit the header and lines are redisplayed and NovaStavka
' clears the line inputs.
Imports DevExpress.XtraEditors

Partial Public Class frmOtpisTrg
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Try
            ' Any error from poruka_radim(False) or DoEvents is swallowed, so the report is still
            ' built.
            poruka_radim(False)
            'Neka Application.DoEvents() bude zadnje, inače se može desiti da se zapne 
            Application.DoEvents()
        Catch ex As Exception

        End Try

        Try

            Dim dt As DataTable = Nothing
            ' The inner join keeps only lines whose article exists in Artikli. Naziv appends the
            ' code when it is not empty, e.g. name Mlijeko with code 123 gives "Mlijeko( 123 )".
            ' Lines come ordered by BrStavke.
            dt = SelectResult("SELECT OtpisS.IDGlave, OtpisS.BrStavke, OtpisS.IDArtikla, case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, OtpisS.Kolicina, OtpisS.NC, OtpisS.Marza, OtpisS.MarzaIznos, OtpisS.PDVID, OtpisS.PDVStopa, OtpisS.PDVIznos, OtpisS.Ambalaza, OtpisS.MPC, OtpisS.EAN FROM Artikli INNER JOIN OtpisS ON Artikli.ID = OtpisS.IDArtikla WHERE OtpisS.IDGlave = " & CStr(nudIDOtp.Value) & " ORDER BY OtpisS.BrStavke")

            ' The same DataTable feeds the report, and the viewer gets the report before the
            ' parameters are filled in.
            Dim rpt As New rptOtpisTrg : rpt.SetDataSource(dt)
            frmCR.CrystalReportViewer1.ReportSource = rpt

            ' Each parameter name here must match a parameter defined in rptOtpisTrg.
            rpt.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            rpt.SetParameterValue("mNapomena", ml_string(93, "Napomena:"))
            rpt.SetParameterValue("mBrojDokumenta", ml_string(2434, "Broj dokumenta:"))
            rpt.SetParameterValue("mDatum", ml_string(96, "Datum:"))
            rpt.SetParameterValue("mDatumZakljucenja", ml_string(880, "Datum zaključenja:"))
            rpt.SetParameterValue("mRB", ml_string(57, "RB"))
            rpt.SetParameterValue("mNaziv", ml_string(61, "Naziv"))
            rpt.SetParameterValue("mNC", ml_string(117, "NC"))
            rpt.SetParameterValue("mKolicina", ml_string(446, "Količina"))
            rpt.SetParameterValue("mPDV", ml_string(974, "PDV %"))
            rpt.SetParameterValue("mPDVIznos", ml_string(1478, "PDV Iznos"))
            rpt.SetParameterValue("mAmbalaza", ml_string(90, "Ambalaža"))
            rpt.SetParameterValue("mMPC", ml_string(118, "MPC"))
            rpt.SetParameterValue("mUkupno", ml_string(2220, "Ukupno:"))
            rpt.SetParameterValue("NaslovDokumenta", ml_string(6450, "OTPIS TRGOVAČKE ROBE"))
            rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rpt.SetParameterValue("Tel", mTelefon)
            rpt.SetParameterValue("Fax", mFax)
            rpt.SetParameterValue("Ziro", mZiro)
            rpt.SetParameterValue("MB", mOIB)
            rpt.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            rpt.SetParameterValue("mFax", ml_string(23, "Fax:"))
            rpt.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            rpt.SetParameterValue("mMB", ml_string(15, "OIB:"))
            rpt.SetParameterValue("MT", cboMT.Text)
            rpt.SetParameterValue("Datum", dtpDatum.Value)
            rpt.SetParameterValue("DatumZaklj", dtpDatumZaklj.Value)
            ' Shown as number, space, slash, space, year, e.g. nudBroj 15 gives "15 / " followed
            ' by the year.
            rpt.SetParameterValue("Broj", nudBroj.Value.ToString & " / " & nudGodina.Value.ToString)
            rpt.SetParameterValue("Napomena", txtNapomena.Text)
            rpt.SetParameterValue("StatusDokumenta", lblStatusDok.Text)

            ' An empty string is passed when the box is unchecked, so the parameter always has a
            ' value.
            If chkDonacija.Checked = True Then
                rpt.SetParameterValue("Donacija", ml_string(4757, "DONACIJA"))
            Else
                rpt.SetParameterValue("Donacija", "")
            End If

            ' The footer joins the version as major.minor.build, the machine name, the user name
            ' and the current time as dd.MM.yyyy HH:mm:ss.
            rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & CStr(My.Application.Info.Version.Major) & "." & CStr(My.Application.Info.Version.Minor) & "." & CStr(My.Application.Info.Version.Build) & ", " & My.Computer.Name & ", " & My.User.Name & _
                                                      ", " & Format(Now, "dd.MM.yyyy HH:mm:ss"))

            frmCR.WindowState = FormWindowState.Maximized

            frmCR.Show()

        Catch ex As Exception
            ' On any failure while building or showing the report, poruka_radim is called with
            ' True and the exception is not shown.
            poruka_radim(True)
        End Try
    End Sub

    ''' <summary>
    ''' The checks run in this order: database, line inputs, permission, then fiscal day. Each one
    ''' exits before anything is written.
    ''' </summary>
    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click

        'provjeri da li se dokument radi na bazi podataka na kojoj se nalazis
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") = False Then
            Call Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        ' An article, a non-zero MPC and a non-zero quantity are all required, and focus returns
        ' to the EAN box after each refusal.
        If nudIDArtikla.Value = 0 Then
            Call Poruka(ml_string(3342, "ODABERITE ARTIKL"))
            txtEAN.Focus()
            Exit Sub
        ElseIf nudMPC.Value = 0 Then
            Call Poruka(ml_string(3343, "MPC NE MOŽE BITI NULA"))
            txtEAN.Focus()
            Exit Sub
        ElseIf nudKolicina.Value = 0 Then
            Call Poruka(ml_string(4546, "KOLIČINA NE MOŽE BITI NULA"))
            txtEAN.Focus()
            Exit Sub
        End If

        ' Permission 104 is needed to create a new document (no header ID yet), and 105 to add to
        ' an existing one.
        If nudIDOtp.Value = 0 Then
            If DozvolaOK(104, gUserID) = False Then
                Exit Sub
            End If
        Else
            If DozvolaOK(105, gUserID) = False Then
                Exit Sub
            End If
        End If

        ' The same ZBO_Z value is later stored in the header's Z column.
        If ZBO_Z(cboMT.SelectedValue) = Nothing Then
            Call Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If

        Dim sSQL As String = ""
        Dim mCommand As New SqlClient.SqlCommand(sSQL, myConnection)
        Dim dtOK As New DataTable
        Dim sBr As Integer
        ' kljuc stays 0 unless a new header is created; the Catch uses this to decide whether to
        ' reset nudIDOtp.
        Dim kljuc As Long

        Try

            If nudIDOtp.Value = 0 Then 'NOVI
                ' nudSpremanje is True only while PrikaziBrojDok runs.
                nudSpremanje = True
                Call PrikaziBrojDok()
                nudSpremanje = False

                sBr = 1

                ' The key joins cost centre padded to 5 digits, digits 3 and 4 of the year, sBr
                ' and the number padded to 10 digits. E.g. cost centre 3, year ending 24, number
                ' 15 gives "00003"+"24"+"1"+"0000000015", which CLng turns into 32410000000015.
                kljuc = CLng(cboMT.SelectedValue.ToString.PadLeft(5, "0") & Mid(nudGodina.Value, 3, 2).PadLeft(2, "0") & CStr(sBr) & nudBroj.Value.ToString.PadLeft(10, "0"))

                ' IDENTITY_INSERT lets the composed key go into OtpisG.ID and is turned off in the
                ' same batch. A new header starts unclosed and not cancelled, with both export
                ' flags 0 and VrstaSkladista 'T'.
                sSQL = "SET IDENTITY_INSERT OtpisG ON; " & _
                    "INSERT INTO OtpisG (ID, MT, Godina, BrojOtpisa, Datum, Napomena, Zakljuceno, Storno, VrstaSkladista, UserOrg, DatumOrg, Z, ExportZaklj, ExportStorno,donacija) " & _
                    " VALUES (" & kljuc & "," & cboMT.SelectedValue & "," & nudGodina.Value & "," & nudBroj.Value & ",'" & Format(dtpDatum.Value, "yyyy-MM-dd") & "',@Napomena,0,0,'T',@UserOrg,'" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "'," & ZBO_Z(cboMT.SelectedValue) & ",0,0," & IIf(chkDonacija.Checked = True, "1", "0") & "); SET IDENTITY_INSERT OtpisG OFF"

                ' The header and its first line share this transaction, so neither stays stored if
                ' the line insert fails.
                Dim myTrans As SqlClient.SqlTransaction = myConnection.BeginTransaction

                mCommand.Transaction = myTrans

                mCommand.CommandText = sSQL
                mCommand.Parameters.AddWithValue("@Napomena", txtNapomena.Text)
                mCommand.Parameters.AddWithValue("@UserOrg", My.User.Name)

                mCommand.ExecuteNonQuery()

                ' The new key is put into nudIDOtp before the line insert, because the line's
                ' IDGlave is read from it.
                nudIDOtp.Value = kljuc

                ' Decimals become strings in the current culture, so commas are replaced to give
                ' SQL literals such as 1.5 instead of 1,5. EAN goes in as a parameter.
                sSQL = "INSERT INTO OtpisS (IDGlave, BrStavke, IDArtikla, Kolicina, NC, Marza, MarzaIznos, PDVID, PDVStopa, PDVIznos, " & _
                    "Ambalaza, MPC, EAN) VALUES (" & nudIDOtp.Value & "," & nudRB.Value & "," & nudIDArtikla.Value & "," & _
                    Replace(nudKolicina.Value, ",", ".") & "," & Replace(nudNC.Value, ",", ".") & "," & Replace(nudMarzaP.Value, ",", ".") & "," & _
                    Replace(nudMarza.Value, ",", ".") & "," & nudPDVID.Value & "," & Replace(nudPDVP.Value, ",", ".") & "," & _
                    Replace(nudPDV.Value, ",", ".") & "," & Replace(nudAmbalaza.Value, ",", ".") & "," & Replace(nudMPC.Value, ",", ".") & ",@EAN)"

                mCommand.CommandText = sSQL
                mCommand.Parameters.AddWithValue("@EAN", txtEAN.Text)
                mCommand.ExecuteNonQuery()

            Else

                ' This lookup runs through SelectResult outside the transaction. It decides
                ' whether line nudRB gets an insert or an update.
                dtOK = SelectResult("Select * from OtpisS where IDGlave=" & nudIDOtp.Value & " and BrStavke=" & nudRB.Value)

                If dtOK.Rows.Count = 0 Then

                    sSQL = "INSERT INTO OtpisS (IDGlave, BrStavke, IDArtikla, Kolicina, NC, Marza, MarzaIznos, PDVID, PDVStopa, PDVIznos, " & _
                    "Ambalaza, MPC, EAN) VALUES (" & nudIDOtp.Value & "," & nudRB.Value & "," & nudIDArtikla.Value & "," & _
                    Replace(nudKolicina.Value, ",", ".") & "," & Replace(nudNC.Value, ",", ".") & "," & Replace(nudMarzaP.Value, ",", ".") & "," & _
                    Replace(nudMarza.Value, ",", ".") & "," & nudPDVID.Value & "," & Replace(nudPDVP.Value, ",", ".") & "," & _
                    Replace(nudPDV.Value, ",", ".") & "," & Replace(nudAmbalaza.Value, ",", ".") & "," & Replace(nudMPC.Value, ",", ".") & ",@EAN)"

                Else

                    ' An update leaves IDArtikla unchanged and rewrites only the quantity, prices,
                    ' VAT and EAN.
                    sSQL = "UPDATE OtpisS SET Kolicina = " & Replace(nudKolicina.Value, ",", ".") & _
                        ",NC = " & Replace(nudNC.Value, ",", ".") & _
                        ",Marza = " & Replace(nudMarzaP.Value, ",", ".") & _
                        ",MarzaIznos = " & Replace(nudMarza.Value, ",", ".") & _
                        ",PDVID = " & nudPDVID.Value & _
                        ",PDVStopa = " & Replace(nudPDVP.Value, ",", ".") & _
                        ",PDVIznos = " & Replace(nudPDV.Value, ",", ".") & _
                        ",Ambalaza = " & Replace(nudAmbalaza.Value, ",", ".") & _
                        ",MPC = " & Replace(nudMPC.Value, ",", ".") & _
                        ",EAN = @EAN" & _
                        " WHERE IDGlave = " & nudIDOtp.Value & _
                        " AND BrStavke = " & nudRB.Value

                End If

                Dim myTrans As SqlClient.SqlTransaction = myConnection.BeginTransaction

                mCommand.Transaction = myTrans

                mCommand.CommandText = sSQL
                mCommand.Parameters.AddWithValue("@EAN", txtEAN.Text)

                mCommand.ExecuteNonQuery()

            End If
            ' Commit goes through mCommand.Transaction, which whichever branch ran has set.
            mCommand.Transaction.Commit()

            ' Redisplay comes only after the commit, and NovaStavka then clears the inputs for the
            ' next line.
            PrikaziOtpis()
            PrikaziStavke()

            Call NovaStavka()

            txtEAN.Select()

        Catch ex As Exception
            ' If the failure came before BeginTransaction, for example in PrikaziBrojDok, only the
            ' message is shown. After a rollback of a new header, nudIDOtp goes back to 0 so the
            ' next save creates the header again.
            If mCommand.Transaction IsNot Nothing Then
                mCommand.Transaction.Rollback()
                If kljuc <> 0 Then nudIDOtp.Value = 0
            End If

            XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbCrLf & ex.Message, ml_string(4758, "SPREMANJE OTPISA"), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' Clears the line inputs and re-enables EAN entry. PDVID is reset to 1 rather than 0.
    ''' </summary>
    Private Sub NovaStavka()
        txtEAN.Text = Nothing
        lblNazivArtikla.Text = Nothing
        nudIDArtikla.Value = 0
        nudKolicina.Value = 0
        nudMarza.Value = 0
        nudMarzaP.Value = 0
        nudMPC.Value = 0
        nudNC.Value = 0
        nudPDV.Value = 0
        nudPDVID.Value = 1
        nudPDVP.Value = 0
        nudAmbalaza.Value = 0
        txtEAN.Enabled = True
    End Sub

End Class
