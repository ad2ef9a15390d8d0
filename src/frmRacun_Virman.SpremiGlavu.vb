' Saves the header of an invoice or delivery note entered on this form, then lets the save button
' add the current item line. spremi_glavu refreshes the displayed document numbers and checks the
' delivery options. Inside one SQL transaction on the shared myConnection it then writes VPRGlava,
' OtpremnicaG or both, using explicitly composed IDs, and stores the new IDs back into nudID and
' nudIDOtpremnice. btnSpremi_Click runs permission, fiscal-day and article checks and calls
' spremi_glavu only when nudID is 0. It then hands nudID to spremi_stavku, so the header must
' exist before any item is written.
Imports ADODB
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports SmartOffice.modSmartOffice
Imports DevExpress.XtraReports.UI
Imports System.Windows.Forms
Imports DevExpress.Utils

Partial Public Class frmRacun_Virman
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Returns True once the header rows are committed. Returns False when a delivery check fails,
    ''' which happens before any transaction opens, or when any statement throws, in which case the
    ''' transaction is rolled back and the error is shown.
    ''' </summary>
    Private Function spremi_glavu() As Boolean
        Dim ZadnjiVPR As Long
        Dim NazadnjifakturiVPRGlava As Long
        Dim FakturaIzOtpremnice As Long
        Dim naredba As New SqlCommand("", myConnection)
        Dim SQLRCC_rt As String = ""
        Dim ZadnjiOTP As Long
        Dim NoviBrojFKT As Long
        Dim transakcija As SqlTransaction
        Dim zadnjaFaktura As Long = 0

        ZadnjiOTP = 0
        FakturaIzOtpremnice = 0
        ZadnjiVPR = 0
        NazadnjifakturiVPRGlava = 0
        SQLRCC_rt = ""

        Try
            ' nudSpremanje is held True only while the number-display routines run; the catch
            ' block also clears it.
            nudSpremanje = True

            If Not chkOtpremnica.Checked Then
                'račun izlazna faktura
                If lblFakturaIzOtpremnice.Text = "0" Then
                    PrikaziBrojDokRacun()
                    PrikaziBrojDokOtpremnica()
                Else
                    PrikaziBrojDokRacun()
                End If

            Else
                PrikaziBrojDokOtpremnica()
            End If

            nudSpremanje = False


            If chkOtpremnica.Checked Then
                ' Delivery-note saves with the delivery selector visible need at least one
                ' delivery and one remote cost center, because their selected values go into
                ' IDIsporuke and MTIsporuke. Otherwise the function leaves with False and nothing
                ' written.
                If cboIsporuka.Visible Then
                    If cboIsporuka.Items.Count = 0 Then
                        XtraMessageBox.Show(
                            ml_string(5525, "NEMA DEFINIRANIH ISPORUKA - KREIRAJTE DOKUMENT ISPORUKE"),
                            ml_string(5518, "OTPREMNICA"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        txtEAN.Focus()
                        txtEAN.SelectAll()
                        Exit Function
                    End If

                    If cboMTDrugeDrzave.Items.Count = 0 Then
                        XtraMessageBox.Show(
                            ml_string(5526, "NEMA DEFINIRANIH MJESTA TROŠKA ZA UDALJENU LOKACIJU"),
                            ml_string(5518, "OTPREMNICA"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        txtEAN.Focus()
                        txtEAN.SelectAll()
                        Exit Function
                    End If

                End If
            End If


            ' Everything from the invoice-number lookup to the last insert runs in this
            ' transaction, so a failed second insert also undoes the first.
            transakcija = myConnection.BeginTransaction


            ' The command must carry the open transaction, or executing it on this connection
            ' fails.
            naredba.Transaction = transakcija

            'Ažuriranje racuna
            If Not chkOtpremnica.Checked Then
                ' The year comes from nudGodina, the same value stored in the Godina column.
                SQLRCC_rt =
                    "Select max(BrojFakture) as ZadnjaFaktura from VPRGlava where MT=" & cboMT.SelectedValue &
                    " and Godina = " & nudGodina.Value
                naredba.CommandText = SQLRCC_rt

                ' MAX returns NULL when the cost center has no invoices for the year, which is
                ' treated as 0.
                If IsDBNull(naredba.ExecuteScalar) Then
                    zadnjaFaktura = 0
                Else
                    zadnjaFaktura = naredba.ExecuteScalar
                End If

                ' NoviBrojFKT takes the larger of the two locals. The new invoice number is then
                ' one above whichever is larger, that value or the year's maximum: a maximum of 41
                ' gives 42, and no invoices yet gives 1.
                If NazadnjifakturiVPRGlava >= ZadnjiVPR Then
                    NoviBrojFKT = NazadnjifakturiVPRGlava

                ElseIf ZadnjiVPR >= NazadnjifakturiVPRGlava Then
                    NoviBrojFKT = ZadnjiVPR
                End If

                If NoviBrojFKT >= zadnjaFaktura Then
                    FakturaIzOtpremnice = NoviBrojFKT + 1
                Else
                    FakturaIzOtpremnice = zadnjaFaktura + 1
                End If
            End If

            ' The ID is built as a digit string: cost center padded to 5, the two year digits from
            ' positions 3-4, 9 for consignment or 8 otherwise, then the document number padded to
            ' 10. For example, MT 12, year digits 07, plain sale and Broj 345 give
            ' 000120780000000345, stored as 120780000000345.
            Dim novi_id As Long =
                (cboMT.SelectedValue.ToString.PadLeft(5, "0") & Mid$(nudGodina.Value, 3, 2).PadLeft(2, "0") &
                 IIf(chkKonsignacija.Checked, 9, 8) & nudBroj.Value.ToString.PadLeft(10, "0"))

            ' Same layout as novi_id but built from the delivery-note number, so an invoice and
            ' its generated delivery note share the prefix digits and differ only in the last ten.
            Dim NoviIDOtpremnice As Long =
                (cboMT.SelectedValue.ToString.PadLeft(5, "0") & Mid$(nudGodina.Value, 3, 2).PadLeft(2, "0") &
                 IIf(chkKonsignacija.Checked, 9, 8) & nudBrojOtpremnice.Value.ToString.PadLeft(10, "0"))

            Dim VPC_knjiz As Long = 0

            ' A partner listed in PovezanaPoduzeca supplies its centralnomt, which later becomes
            ' CentralnoMTIsporuke on delivery notes; other partners get 0. Only the first matching
            ' row is read.
            Dim dt_knjiz As DataTable =
                modSmartOffice.SelectResultThread("select * from PovezanaPoduzeca where idKupac=" & nudIDPartner.Value)

            If dt_knjiz.Rows.Count > 0 Then
                VPC_knjiz = dt_knjiz.Rows(0).Item("centralnomt")
            End If

            ' Parameters are added once and stay on the command, so every following INSERT can
            ' refer to @UserName, @Napomena and @Napomena2.
            naredba.Parameters.AddWithValue("@UserName", gUserName)
            naredba.Parameters.AddWithValue("@Napomena", txtNapomena.Text)
            naredba.Parameters.AddWithValue("@Napomena2", txtNapomena2.Text)

            If Not chkOtpremnica.Checked Then
                If lblFakturaIzOtpremnice.Text = "0" Then
                    ' IDENTITY_INSERT is switched on so the composed ID can go into the identity
                    ' column, and off again in the same batch, because SQL Server allows it on
                    ' only one table at a time per session. Auto=1 marks an invoice that creates
                    ' its own delivery note. Tecaj has commas replaced by dots so the decimal is a
                    ' valid SQL literal, and Valuta stores the combo's index.
                    SQLRCC_rt =
                        "SET IDENTITY_INSERT VPRGlava ON; INSERT INTO VPRGlava (ID,Godina,MT,Z,Broj,Datum,Dospijece,PartnerID,VrstaSkladista,Zakljuceno,Storno,UserOrg,DatumOrg,Napomena,BrojFakture,DatumFakture,GodinaFakture,UserFakture,Valuta,Tecaj,Napomena2,PDVOslID,IDIsporuke,Auto) VALUES (" &
                        novi_id & "," & nudGodina.Value & "," & cboMT.SelectedValue & "," & ZBO_Z(cboMT.SelectedValue) &
                        "," & nudBroj.Value & ",'" & Format(dtpDatum.Value, "yyyy-MM-dd") & "','" &
                        Format(dtpDospijece.Value, "yyyy-MM-dd") & "'," & nudIDPartner.Value & ",'T',0,0,@UserName,'" &
                        Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "',@Napomena," &
                        FakturaIzOtpremnice & ",'" & Format(dtpDatum.Value, "yyyy-MM-dd") & "'," & dtpDatum.Value.Year &
                        ",@UserName," & cboValuta.SelectedIndex & "," & Replace(nudTecaj.Value, ",", ".") & ",@Napomena2," &
                        If(cboOslobodjenja.SelectedValue Is Nothing, 0,
                                                                          cboOslobodjenja.SelectedValue) & "," &
                        If(cboIsporuka.SelectedValue Is Nothing, 0, cboIsporuka.SelectedValue) & ",1" & "); SET IDENTITY_INSERT VPRGlava OFF"
                    naredba.CommandText = SQLRCC_rt
                    naredba.ExecuteNonQuery()

                    ' nudID must be set before the next statement is built, since the delivery
                    ' note's VPRID is read from it.
                    nudID.Value = novi_id


                    'glava u otpremnici
                    SQLRCC_rt =
                        "SET IDENTITY_INSERT OtpremnicaG ON; INSERT INTO OtpremnicaG (ID,Godina,MT,Z,Broj,Datum,PartnerID,VrstaSkladista,Zakljuceno,Storno,UserOrg,DatumOrg,Napomena,VPRID,BrojFakture,Auto,Napomena2) VALUES (" &
                        NoviIDOtpremnice & "," & nudGodina.Value & "," & cboMT.SelectedValue & "," &
                        ZBO_Z(cboMT.SelectedValue) & "," & nudBrojOtpremnice.Value & ",'" & Format(dtpDatum.Value, "yyyy-MM-dd") &
                        "'," & nudIDPartner.Value & ",'T',0,0,@UserName,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") &
                        "',@Napomena," & nudID.Value & "," & FakturaIzOtpremnice & "," &
                        1 & ",@Napomena2" & "); SET IDENTITY_INSERT OtpremnicaG OFF"
                    ' The generated delivery note links back through VPRID and repeats the invoice
                    ' number in BrojFakture.
                    naredba.CommandText = SQLRCC_rt
                    naredba.ExecuteNonQuery()

                    nudIDOtpremnice.Value = NoviIDOtpremnice
                Else
                    ' An invoice made from an existing delivery note writes only VPRGlava, with
                    ' Auto=0; no delivery-note row is written here.
                    SQLRCC_rt =
                        "SET IDENTITY_INSERT VPRGlava ON; INSERT INTO VPRGlava (ID,Godina,MT,Z,Broj,Datum,Dospijece,PartnerID,VrstaSkladista,Zakljuceno,Storno,UserOrg,DatumOrg,Napomena,BrojFakture,DatumFakture,GodinaFakture,UserFakture,Valuta,Tecaj,Napomena2,PDVOslID,IDIsporuke,Auto) VALUES (" &
                        novi_id & "," & nudGodina.Value & "," & cboMT.SelectedValue & "," & ZBO_Z(cboMT.SelectedValue) &
                        "," & nudBroj.Value & ",'" & Format(dtpDatum.Value, "yyyy-MM-dd") & "','" &
                        Format(dtpDospijece.Value, "yyyy-MM-dd") & "'," & nudIDPartner.Value & ",'T',0,0,@UserName,'" &
                        Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "',@Napomena," &
                        FakturaIzOtpremnice & ",'" & Format(dtpDatum.Value, "yyyy-MM-dd") & "'," & dtpDatum.Value.Year &
                        ",@UserName," & cboValuta.SelectedIndex & "," & Replace(nudTecaj.Value, ",", ".") & ",@Napomena2," &
                        If(cboOslobodjenja.SelectedValue Is Nothing, 0,
                                                                          cboOslobodjenja.SelectedValue) & "," &
                        If(cboIsporuka.SelectedValue Is Nothing, 0, cboIsporuka.SelectedValue) & ",0" & "); SET IDENTITY_INSERT VPRGlava OFF"
                    naredba.CommandText = SQLRCC_rt
                    naredba.ExecuteNonQuery()

                    nudID.Value = novi_id
                End If

            Else
                ' A standalone delivery note takes its ID from novi_id (built from nudBroj) and
                ' its VPRID from the current nudID. Its warehouse type is K for consignment and T
                ' otherwise. BrojFakture is 0, because the invoice number is computed only on the
                ' invoice path.
                SQLRCC_rt =
                    "SET IDENTITY_INSERT OtpremnicaG ON; INSERT INTO OtpremnicaG (ID,Godina,MT,Z,Broj,Datum,PartnerID,VrstaSkladista,Zakljuceno,Storno,UserOrg,DatumOrg,Napomena,VPRID,BrojFakture,Auto,Napomena2,IDIsporuke,CentralnoMTIsporuke,MTIsporuke) VALUES (" &
                    novi_id & "," & nudGodina.Value & "," & cboMT.SelectedValue & "," & ZBO_Z(cboMT.SelectedValue) & "," &
                    nudBroj.Value & ",'" & Format(dtpDatum.Value, "yyyy-MM-dd") & "'," & nudIDPartner.Value & ",'" &
                    IIf(chkKonsignacija.Checked, "K", "T") & "',0,0,@UserName,'" &
                    Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "',@Napomena," &
                    nudID.Value & "," & FakturaIzOtpremnice & ",0,@Napomena2," &
                    IIf(Not IsNothing(cboIsporuka.SelectedValue), cboIsporuka.SelectedValue, 0) & "," & VPC_knjiz & "," &
                    IIf(Not IsNothing(cboMTDrugeDrzave.SelectedValue), cboMTDrugeDrzave.SelectedValue, 0) & "); SET IDENTITY_INSERT OtpremnicaG OFF"
                naredba.CommandText = SQLRCC_rt
                naredba.ExecuteNonQuery()

                ' The note is the document itself; closing and printing read it as nudIDOtpremnice.
                nudID.Value = novi_id
                nudIDOtpremnice.Value = novi_id

            End If

            ' Commit happens only after every insert in the chosen branch succeeds.
            naredba.Transaction.Commit()

            spremi_glavu = True
        Catch ex As Exception
            nudSpremanje = False
            ' Transaction is still Nothing when the failure came before it was attached, so there
            ' is nothing to roll back.
            If naredba.Transaction IsNot Nothing Then
                naredba.Transaction.Rollback()
            End If
            XtraMessageBox.Show(
                ml_string(4836, "GREŠKA KOD SNIMANJA GLAVE DOKUMENTA !") & vbLf & ex.Message, ml_string(4837, "UNOS GLAVE"),
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            spremi_glavu = False
        End Try
    End Function

    ''' <summary>
    ''' Saves the current item, first creating the document header when the form has no document ID
    ''' yet.
    ''' </summary>
    Private Sub btnSpremi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSpremi.Click

        ' Stops unless SmijeDOK_NaBazi accepts this cost center for "IZLAZ" documents.
        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        ' Spremanje
        If nudID.Value = 0 Then
            ' NOVO
            If DozvolaOK(260, gUserID, True) = False Then
                Exit Sub
            End If
        Else
            ' PROMJENA
            If DozvolaOK(261, gUserID, True) = False Then
                Exit Sub
            End If
        End If

        ' provjerava da li je otvoren fiskalni dan
        If ZBO_Z(cboMT.SelectedValue) = Nothing Then
            ' A Nothing result from ZBO_Z counts as no open fiscal day. The same value is stored
            ' as Z in every header row, so saving stops here.
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If

        ' provjerava da li je odabran artikl
        If nudIDArtikla.Value = 0 Then
            Poruka(ml_string(3342, "ODABERITE ARTIKL"))
            txtEAN.Focus()
            Exit Sub
        End If


        ' Item values are recalculated before anything is saved, so spremi_stavku receives current
        ' figures.
        IzracunajStavku()
        'spremamo glavu
        If nudID.Value = 0 Then
            ' For a new document the header is saved first, and the item only if that succeeded;
            ' by then spremi_glavu has put the new ID into nudID.
            If spremi_glavu() Then
                spremi_stavku(nudID.Value, nudIDArtikla.Value, nudRB.Value, nudMPC.Value, nudVPC.Value, nudKolicina.Value,
                              nudNC.Value, nudTecaj.Value, nudFakturna.Value, nudRabatPosto.Value, nudRabatIznos.Value,
                              nudMarzaP.Value, nudMarzaKn.Value, nudPDVID.Value, nudStopa.Value, nudAmbalaza.Value,
                              txtEAN.Text, txtNazivArtikla.Text, txtOpis.Text, txtJMJ.Text, nudPPID.Value,
                              nudPPStopa.Value, nudIznosPP.Value)
            End If
        Else
            spremi_stavku(nudID.Value, nudIDArtikla.Value, nudRB.Value, nudMPC.Value, nudVPC.Value, nudKolicina.Value,
                          nudNC.Value, nudTecaj.Value, nudFakturna.Value, nudRabatPosto.Value, nudRabatIznos.Value,
                          nudMarzaP.Value, nudMarzaKn.Value, nudPDVID.Value, nudStopa.Value, nudAmbalaza.Value, txtEAN.Text,
                          txtNazivArtikla.Text, txtOpis.Text, txtJMJ.Text, nudPPID.Value, nudPPStopa.Value, nudIznosPP.Value)

        End If
        ' The refresh runs after both branches, even when the header save returned False.
        PostaviRacun()
        PrikaziStavke()
        NovaStavka()
        txtEAN.Select()

    End Sub


End Class
