' Turns the delivery notes whose IDs are listed in lblOtpremnice into one wholesale invoice, and
' holds small focus and key handlers for the invoice form. UcitajOtpremnice creates the VPRGlava
' header once, the first time nudID is still 0. It takes the invoice number as one above the
' highest already used for the site and year. It then copies every OtpremnicaS row into VPRStavke
' and links the delivery note to the invoice, one transaction per row. The nudSpremanje flag is
' shared with nudBroj_ValueChanged so that renumbering during saving does not reload the form.
Imports SmartOffice
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Partial Public Class frmRacun_Virman
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Works with the document's running state: nudID, once non-zero, marks the header as created,
    ''' so all delivery notes in one run land on the same invoice. A failure on a row rolls back
    ''' only that row's transaction and stops processing; rows committed earlier stay saved.
    ''' </summary>
    Private Sub UcitajOtpremnice()
        Dim rbr_ As Long
        Dim MAXRBR As Long
        Dim decRabatIznos As Decimal
        ' A single command is reused for every statement, so its Transaction is reassigned for
        ' each new transaction and its Parameters are cleared before and after each parameterised
        ' statement.
        Dim cmdJoinBrojFakture As New SqlCommand("", myConnection)
        Dim decFakturnaCijena As Decimal
        Dim decPDVIznos As Decimal
        Dim delta2 As Decimal, DELTA_1 As Decimal
        Dim DeltaRabat As Decimal, DeltaFakturnaCijena As Decimal
        Dim decMarzaIznos As Decimal
        Dim SQLprovjera As String
        Dim BrojFakture1 As Long
        Dim BrojFakture2 As Long
        Dim BrojFakture3 As Long
        Dim MAXFAKT2 As Long
        Dim tbl_glava As System.Data.DataTable
        Dim tbl_stavke As System.Data.DataTable
        Dim tbl As System.Data.DataTable
        Dim SQTrn As System.Data.SqlClient.SqlTransaction
        Dim jeProizvod As Boolean = False
        decMarzaIznos = 0
        decFakturnaCijena = 0
        decPDVIznos = 0
        decRabatIznos = 0
        DELTA_1 = 0
        MAXRBR = 0
        DeltaRabat = 0
        DeltaFakturnaCijena = 0
        decMarzaIznos = 0

        ' DoEvents lets the form repaint before the long loop starts; any error here is ignored so
        ' it cannot stop the import.
        Try
            Call poruka_radim(False)
            Application.DoEvents()
        Catch ex As Exception
        End Try

        Try
            Dim OtpremniceID() As String = New String(0) {}
            ' The label holds comma-separated IDs, e.g. "12,15" gives two entries; the value "0"
            ' means there is nothing to import and skips the loop.
            OtpremniceID = Split(lblOtpremnice.Text, ",")

            If OtpremniceID.Count > 0 And lblOtpremnice.Text <> "0" Then

                For i = 0 To OtpremniceID.Count - 1

                    ' Every row of OtpremnicaS with this ID becomes one invoice line in the inner
                    ' loop.
                    tbl_glava = SelectResult("Select * from OtpremnicaS where ID=" & OtpremniceID(i))

                    If tbl_glava.Rows.Count > 0 Then

                        For idx = 0 To tbl_glava.Rows.Count - 1

                            tbl_stavke = SelectResult("Select * from Artikli where ID=" & tbl_glava.Rows(idx).Item("IDArtikla"))

                            If tbl_stavke.Rows.Count > 0 Then
                                If tbl_stavke.Rows(0).Item("Vrsta") = 1 Then
                                    jeProizvod = True
                                Else
                                    jeProizvod = False
                                End If
                            End If

                            ' The header is created only while nudID is 0; after the insert below
                            ' sets nudID, later rows and later delivery notes reuse that header.
                            If nudID.Value = 0 Then
                                Try
                                    ' nudSpremanje is raised around PrikaziBrojDokRacun so that,
                                    ' if it changes nudBroj, nudBroj_ValueChanged skips its
                                    ' reload.
                                    nudSpremanje = True
                                    PrikaziBrojDokRacun()
                                    nudSpremanje = False

                                    SQTrn = myConnection.BeginTransaction()
                                    cmdJoinBrojFakture.Transaction = SQTrn

                                    ' The next invoice number must not clash with numbers in any
                                    ' of the three tables for the same site and year; mprglava is
                                    ' filtered on GodinaFakture, the other two on Godina, all
                                    ' using the year of dtpDatum. An empty table gives NULL, which
                                    ' is treated as 0.
                                    SQLprovjera = "Select max(BrojFakture) as ZadnjaFaktura from mprglava where MT=" & cboMT.SelectedValue & " and GodinaFakture=" & Year(dtpDatum.Value)
                                    cmdJoinBrojFakture.CommandText = SQLprovjera
                                    If IsDBNull(cmdJoinBrojFakture.ExecuteScalar) = True Then
                                        BrojFakture1 = 0
                                    Else
                                        BrojFakture1 = cmdJoinBrojFakture.ExecuteScalar
                                    End If
                                    SQLprovjera = "Select max(BrojFakture) as ZadnjaFaktura from MPRFaktura_Tekst where MT=" & cboMT.SelectedValue & " and Godina = " & Year(dtpDatum.Value)
                                    cmdJoinBrojFakture.CommandText = SQLprovjera
                                    If IsDBNull(cmdJoinBrojFakture.ExecuteScalar) = True Then
                                        BrojFakture2 = 0
                                    Else
                                        BrojFakture2 = cmdJoinBrojFakture.ExecuteScalar
                                    End If
                                    SQLprovjera = "Select max(BrojFakture) as ZadnjaFaktura from VPRGlava where MT=" & cboMT.SelectedValue & " and Godina = " & Year(dtpDatum.Value)
                                    cmdJoinBrojFakture.CommandText = SQLprovjera
                                    If IsDBNull(cmdJoinBrojFakture.ExecuteScalar) = True Then
                                        BrojFakture3 = 0
                                    Else
                                        BrojFakture3 = cmdJoinBrojFakture.ExecuteScalar
                                    End If
                                    ' Takes the larger of the first two maxima, then compares it
                                    ' with the third and adds one. Example: 12, 15 and 9 give 15,
                                    ' then 15 >= 9 gives 16; three empty tables give 1.
                                    If BrojFakture1 >= BrojFakture2 Then
                                        MAXFAKT2 = BrojFakture1
                                    Else
                                        If BrojFakture2 >= BrojFakture1 Then
                                            MAXFAKT2 = BrojFakture2
                                        End If
                                    End If
                                    If MAXFAKT2 >= BrojFakture3 Then
                                        MAXFAKT2 = MAXFAKT2 + 1
                                    Else
                                        MAXFAKT2 = BrojFakture3 + 1
                                    End If

                                    ' The header is written with storage type 'T', not closed, not
                                    ' cancelled, currency 0 and rate 1, and the invoice date
                                    ' equals the document date. A missing delivery choice is
                                    ' stored as 0. The trailing SELECT runs in the same batch and
                                    ' returns the new row via SCOPE_IDENTITY.
                                    SQLprovjera = "INSERT INTO VPRGlava (Godina,MT,Z,Broj,Datum,Dospijece,PartnerID,VrstaSkladista,Zakljuceno,Storno,UserOrg,DatumOrg,Napomena,BrojFakture,DatumFakture,GodinaFakture,UserFakture,Valuta,Tecaj,Napomena2,PDVOslID,IDIsporuke) " & _
                                    "VALUES (" & nudGodina.Value & "," & cboMT.SelectedValue & "," & ZBO_Z(cboMT.SelectedValue) & "," & nudBroj.Value & ",'" & Format(dtpDatum.Value, "yyyy-MM-dd") & "','" & Format(dtpDospijece.Value, "yyyy-MM-dd") & "'," & nudIDPartner.Value & ",'T',0,0,@UserName,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "',@Napomena," & MAXFAKT2 & ",'" & Format(dtpDatum.Value, "yyyy-MM-dd") & "'," & dtpDatum.Value.Year & ",@UserName,0,1,@Napomena2," & cboOslobodjenja.SelectedValue & "," & If(cboIsporuka.SelectedValue Is Nothing, 0, cboIsporuka.SelectedValue) & "); " & _
                                    "SELECT ID,Godina,MT,Z,Broj,Datum,PartnerID,VrstaSkladista,Zakljuceno,Storno,UserOrg,DatumOrg,Napomena,BrojFakture,DatumFakture,GodinaFakture,UserFakture,Valuta,Tecaj,Napomena2 FROM VPRGlava WHERE (ID = SCOPE_IDENTITY())"

                                    cmdJoinBrojFakture.CommandText = SQLprovjera
                                    cmdJoinBrojFakture.Parameters.Clear()
                                    cmdJoinBrojFakture.Parameters.AddWithValue("@UserName", "" & gUserName)
                                    cmdJoinBrojFakture.Parameters.AddWithValue("@Napomena", "" & txtNapomena.Text)
                                    cmdJoinBrojFakture.Parameters.AddWithValue("@Napomena2", "" & txtNapomena2.Text)
                                    ' ExecuteScalar returns the first column of the trailing
                                    ' SELECT, which is the new header ID, so nudID now points at
                                    ' the saved header.
                                    nudID.Value = cmdJoinBrojFakture.ExecuteScalar
                                    cmdJoinBrojFakture.Parameters.Clear()
                                    cmdJoinBrojFakture.Transaction.Commit()
                                Catch ex As Exception

                                    Call poruka_radim(True)
                                    ' On failure the header transaction is rolled back and the
                                    ' whole import stops before any line is written.
                                    If cmdJoinBrojFakture.Transaction IsNot Nothing Then cmdJoinBrojFakture.Transaction.Rollback()
                                    XtraMessageBox.Show(MLString.ml_string(4836, "GREŠKA KOD SNIMANJA GLAVE DOKUMENTA !"), MLString.ml_string(4837, "UNOS GLAVE"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Exit Sub
                                End Try
                            End If

                            ' Reads the stored invoice number back, so MAXFAKT2 is correct even
                            ' when the header already existed before this run and the numbering
                            ' block above was skipped.
                            tbl = SelectResultThread("Select * from VPRGlava where ID=" & nudID.Value)
                            If tbl.Rows.Count > 0 Then
                                MAXFAKT2 = tbl.Rows(0).Item("BrojFakture")
                            End If

                            Try
                                SQTrn = myConnection.BeginTransaction()
                                cmdJoinBrojFakture.Transaction = SQTrn
                                decPDVIznos = (decFakturnaCijena * tbl_glava.Rows(idx).Item("PDVStopa")) / 100
                                decMarzaIznos = (decFakturnaCijena - decRabatIznos) - tbl_glava.Rows(idx).Item("RabatIznos")

                                ' Numeric values are concatenated into the SQL after replacing a
                                ' comma decimal separator with a dot, e.g. 12,5 becomes 12.5. When
                                ' cboOslobodjenja is non-zero, the line gets PDVID 99 with rate
                                ' and tax amount forced to 0.00. Text fields go through parameters
                                ' instead. The line number is taken from nudRB as it stands.
                                SQLprovjera = "Insert into VPRStavke(ID,BrStavke,IDArtikla,Kolicina,NC,FakturnaCijena,Rabat,RabatIznos,Marza,MarzaIznos,PDVID,PDVStopa,PDVIznos,Ambalaza,MPC,VPC,EAN,NazivArtikla,Napomena,JMJ) " & _
                                                                "VALUES (" & nudID.Value & "," & nudRB.Value & "," & tbl_glava.Rows(idx).Item("IDArtikla") & "," & Replace(tbl_glava.Rows(idx).Item("Kolicina"), ",", ".") & "," & Replace(tbl_glava.Rows(idx).Item("NC"), ",", ".") & "," & Replace(tbl_glava.Rows(idx).Item("FakturnaCijena"), ",", ".") & "," & Replace(tbl_glava.Rows(idx).Item("Rabat"), ",", ".") & "," & Replace(tbl_glava.Rows(idx).Item("RabatIznos"), ",", ".") & "," & Replace(tbl_glava.Rows(idx).Item("Marza"), ",", ".") & "," & Replace(tbl_glava.Rows(idx).Item("MarzaIznos"), ",", ".") & "," & If(cboOslobodjenja.SelectedValue = 0, tbl_glava.Rows(idx).Item("PDVID"), 99) & "," & If(cboOslobodjenja.SelectedValue = 0, Replace(tbl_glava.Rows(idx).Item("PDVStopa"), ",", "."), "0.00") & "," & If(cboOslobodjenja.SelectedValue = 0, Replace(tbl_glava.Rows(idx).Item("PDVIznos"), ",", "."), "0.00") & "," & Replace(tbl_glava.Rows(idx).Item("Ambalaza"), ",", ".") & "," & Replace(tbl_glava.Rows(idx).Item("MPC"), ",", ".") & "," & Replace(tbl_glava.Rows(idx).Item("VPC"), ",", ".") & ",@EAN,@NazivArtikla,@Napomena,@JMJ)"

                                cmdJoinBrojFakture.CommandText = SQLprovjera
                                cmdJoinBrojFakture.Parameters.Clear()
                                cmdJoinBrojFakture.Parameters.AddWithValue("@EAN", "" & tbl_glava.Rows(idx).Item("EAN"))
                                cmdJoinBrojFakture.Parameters.AddWithValue("@NazivArtikla", "" & tbl_glava.Rows(idx).Item("NazivArtikla"))
                                cmdJoinBrojFakture.Parameters.AddWithValue("@Napomena", "" & tbl_glava.Rows(idx).Item("Napomena"))
                                cmdJoinBrojFakture.Parameters.AddWithValue("@JMJ", "" & tbl_glava.Rows(idx).Item("JMJ"))
                                cmdJoinBrojFakture.ExecuteNonQuery()
                                cmdJoinBrojFakture.Parameters.Clear()

                                ' Links the delivery note to the invoice ID and number. It runs
                                ' once per copied row with the same values, so repeating it leaves
                                ' the same result. It shares the line insert's transaction, so
                                ' both are saved or neither is.
                                SQLprovjera = "UPDATE OtpremnicaG SET VPRID=" & nudID.Value & ", BrojFakture=" & MAXFAKT2 & " where ID=" & OtpremniceID(i)
                                cmdJoinBrojFakture.CommandText = SQLprovjera
                                cmdJoinBrojFakture.ExecuteNonQuery()

                                cmdJoinBrojFakture.Transaction.Commit()
                            Catch ex As Exception
                                Call poruka_radim(True)
                                ' Rolls back this row's line insert and delivery-note update
                                ' together and stops; earlier rows remain committed.
                                If cmdJoinBrojFakture.Transaction IsNot Nothing Then cmdJoinBrojFakture.Transaction.Rollback()
                                XtraMessageBox.Show(MLString.ml_string(4838, "GREŠKA KOD SNIMANJA STAVKE DOKUMENTA !"), MLString.ml_string(4839, "UNOS STAVKE"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End Try

                            ' Refreshes the line list after each committed row.
                            PrikaziStavke()

                        Next
                    End If

                Next

            End If

            ' Runs also when there was nothing to import: it refreshes the invoice, prepares an
            ' empty line and puts focus on the EAN box for the next entry.
            PostaviRacun()
            NovaStavka()
            txtEAN.Select()
        Catch ex As Exception
            ' Errors not caught by the inner handlers, such as a failing query, are shown with
            ' their own message text.
            Call poruka_radim(True)
            XtraMessageBox.Show(ex.Message, MLString.ml_string(4839, "UNOS STAVKE"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

        ' Every exit path calls poruka_radim(True) to pair with the initial poruka_radim(False);
        ' the inner catch blocks do it themselves because they leave with Exit Sub.
        Call poruka_radim(True)

    End Sub

    Private Sub txtEAN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.LostFocus

    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus

    End Sub

    ''' <summary>
    ''' Enter is turned into Tab, so the user moves to the next control by pressing Enter.
    ''' </summary>
    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' Document numbers are refreshed when the site changes. When chkOtpremnica is unchecked, both
    ''' numbers are refreshed only if lblFakturaIzOtpremnice is "0"; otherwise nothing is
    ''' renumbered. When it is checked, only the delivery-note number is refreshed.
    ''' </summary>
    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus

        If chkOtpremnica.Checked = False Then
            If lblFakturaIzOtpremnice.Text = "0" Then
                PrikaziBrojDokRacun()

                PrikaziBrojDokOtpremnica()
            End If
        Else
            PrikaziBrojDokOtpremnica()
        End If

        ' After renumbering, the site is checked for outgoing documents on this database; if it is
        ' not allowed, only a message is shown and focus is not held back.
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") = False Then
            Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()

            Exit Sub
        End If

    End Sub

    Private Sub dtpDatum_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDatum.GotFocus

    End Sub
    Private Sub dtpDatum_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatum.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtNazivArtikla_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNazivArtikla.GotFocus
        ' Selects the whole text on entry so that typing replaces the old value.
        txtNazivArtikla.Select(0, Len(txtNazivArtikla.Text))

    End Sub
    Private Sub txtNazivArtikla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNazivArtikla.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub txtNazivArtikla_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNazivArtikla.LostFocus

    End Sub

    Private Sub nudID_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudID.GotFocus

    End Sub

    Private Sub nudIznos_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudIznosPDV.GotFocus

    End Sub

    Private Sub nudRabatIznos_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRabatIznos.GotFocus
        ' Selects the whole discount amount on entry so a new value overwrites it.
        nudRabatIznos.Select(0, Len(nudRabatIznos.Text))
    End Sub

    Private Sub txtOpis_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOpis.GotFocus

    End Sub

    Private Sub txtOpis_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOpis.LostFocus

    End Sub


    Private Sub dgvRacuni_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvRacuni.Click

        ' Guards against clicks on an empty grid, which has no line to show.
        If dgvRacuni.RowCount = 0 Then
            Exit Sub
        End If
        ' The EAN box is disabled while an existing line is shown, so the user edits that line
        ' instead of adding a new one by barcode.
        txtEAN.Enabled = False
        PrikaziStavku()

    End Sub

    Private Sub nudBroj_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudBroj.ValueChanged
        ' While nudSpremanje is True, the change comes from saving, and the full reload of
        ' invoice, lines and partner is skipped. Otherwise any number change loads the matching
        ' invoice and starts a blank line.
        If nudSpremanje = True Then
        Else
            PostaviRacun()
            PrikaziStavke()
            PostaviPartnera()
            NovaStavka()
        End If
    End Sub

End Class
