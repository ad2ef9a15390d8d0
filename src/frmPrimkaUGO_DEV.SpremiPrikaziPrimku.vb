' Saves one receipt line from the form to the database, then reloads the receipt header so the
' form's buttons match its state. On the first save of a new receipt, the header row in PrimkeG
' and the first item row in PrimkeS are written in one transaction. The header ID is built from
' location, year and document number. Later saves insert or update a single PrimkeS row keyed by
' header ID and line number. After the commit, PrikaziPrimku reads the header back by location,
' year and number, and PrikaziStavke refreshes the items.
Imports System
Imports System.IO.StringWriter
Imports System.Data
Imports System.Runtime.InteropServices.Marshal
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.VisualBasic
Imports System.Math
Imports Excel = Microsoft.Office.Interop.Excel
Imports DevExpress.XtraEditors

Partial Public Class frmPrimkaUGO_DEV
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Validates the form, checks rights, then writes in one transaction. The checks run in order
    ''' and stop at the first failure: the database is allowed for the document, an article is
    ''' chosen, the permission is granted, ZBO_Z returns a value, and the currency price, quantity
    ''' and unit share are nonzero.
    ''' </summary>
    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        If nudIDArtikla.Value = 0 Then
            Poruka(ml_string(3342, "ODABERITE ARTIKL"))
            txtEAN.Focus()
            Exit Sub
        End If

        ' ako smo unijeli potpuno novu primku F9, ovdje spremamo,
        ' inače radimo samo update
        If nudIDPrimke.Value = 0 Then
            ' A zero nudIDPrimke means no header exists yet, so permission 69 is checked;
            ' otherwise permission 70 applies to adding or changing a line on an existing receipt.
            If Not DozvolaOK(69, gUserID, True) Then Exit Sub
        Else
            If Not DozvolaOK(70, gUserID, True) Then Exit Sub
        End If

        ' The value from ZBO_Z is also written into the header's Z column, so saving stops when it
        ' comes back empty.
        If ZBO_Z(cboMT.SelectedValue) = vbNullString Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If
        If nudCijena_Valuta.Value = 0 Then
            Poruka(ml_string(5424, "UPIŠITE CIJENU U VALUTI"))
            nudCijena_Valuta.Focus()
            Exit Sub
        End If


        If nudKolicina.Value = 0 Then
            Poruka(ml_string(4658, "UPIŠITE KOLIČINU"))
            nudKolicina.Focus()
            Exit Sub
        End If


        If nudUdioJMJ.Value = 0 Then
            Poruka(ml_string(4150, "UPIŠITE UDIO U JMJ"))
            nudUdioJMJ.Focus()
            Exit Sub
        End If

        Dim sSQL As String = ""
        Dim cmd As SqlCommand
        Dim tran As SqlClient.SqlTransaction
        Dim iMGSZavisno As Long

        ' One command object is reused for every statement; the commit and the rollback below both
        ' work through its Transaction property.
        cmd = New SqlClient.SqlCommand(sSQL, myConnection)

        Dim dttDoc As DataTable = New DataTable()
        Dim dttSuma As DataTable = New DataTable()

        Try
            If nudIDPrimke.Value = 0 Then

                ' PrikaziBrojDok is called with nudSpremanje set to True, and the flag is reset
                ' straight after, before nudBroj is read for the ID.
                nudSpremanje = True
                PrikaziBrojDok()
                nudSpremanje = False

                ' Concatenates MT padded to 5 digits, the third and fourth digits of the year, a
                ' literal 0, and the number padded to 10 digits. For example, MT 12, a year whose
                ' digits 3 and 4 are 24, and number 57 give "000122400000000057", which CLng turns
                ' into 122400000000057.
                iMGSZavisno = CLng(cboMT.SelectedValue.ToString.PadLeft(5, "0") _
                    & Mid$(nudGodina.Value, 3, 2).PadLeft(2, "0") _
                    & "0" _
                    & nudBroj.Value.ToString.PadLeft(10, "0"))

                ' IDENTITY_INSERT is switched on so the computed ID can be written into the ID
                ' column, and off again in the same batch. Replace turns a comma decimal separator
                ' into the dot SQL expects, while the text fields go in as parameters.
                ' VrstaSkladista 'U' is the value PrikaziPrimku filters on, and Zakljuceno and
                ' Storno start at 0.
                sSQL = "SET IDENTITY_INSERT PrimkeG ON; INSERT INTO PrimkeG (ID, MT, Godina, BrojPrimke, Datum, PartnerID, Otpremnica, Zakljuceno, Storno, VrstaSkladista, UserOrg, DatumOrg, Z, ExportZaklj, ExportStorno, NettoIznos, BruttoIznos, Tecaj, Valuta) " & _
                    " VALUES (" _
                    & iMGSZavisno _
                    & "," & cboMT.SelectedValue _
                    & "," & nudGodina.Value _
                    & "," & nudBroj.Value _
                    & ",'" & Format$(dtpDatum.Value, "yyyy-MM-dd") _
                    & "'," & cboDobavljac.SelectedValue _
                    & ",@Otpremnica,0,0,'U',@UserOrg,'" & Format$(DateTime.Now, "yyyy-MM-dd HH:mm:ss") _
                    & "'," & ZBO_Z(cboMT.SelectedValue) _
                    & ",0,0" _
                    & "," & Replace(nudNettoIznosDokumenta.Value, ",", ".") _
                    & "," & Replace(nudBruttoIznosDokumenta.Value, ",", ".") _
                    & ", " & Replace(nudTecaj.Value, ",", ".") _
                    & ", @Valuta); SET IDENTITY_INSERT PrimkeG OFF"
                ' The transaction starts only after validation and numbering, so the header and
                ' first line are committed or rolled back together.
                tran = myConnection.BeginTransaction()
                cmd.Transaction = tran
                cmd.CommandText = sSQL
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@Otpremnica", txtDokument.Text)
                cmd.Parameters.AddWithValue("@UserOrg", If(My.User.Name, ""))
                cmd.Parameters.AddWithValue("@Valuta", txtValuta.Text)
                cmd.ExecuteNonQuery()


                ' The new ID goes into nudIDPrimke before the line insert, because the line's
                ' IDGlave is read from it; the next save then takes the existing-header branch.
                nudIDPrimke.Value = iMGSZavisno

                ' SPREMANJE STAVKE
                sSQL = "INSERT INTO PrimkeS (IDGlave, BrStavke, IDArtikla, Kolicina, NC, FakturnaCijena, Rabat, RabatIznos, " _
                    & "UnesenaKolicina, UnesenaCijena, UdioJMJ, EAN, PDVID, PDVStopa, PDVIznos, nc_valuta) " _
                    & "VALUES (" & nudIDPrimke.Value _
                    & "," & nudRB.Value _
                    & "," & nudIDArtikla.Value _
                    & "," & Replace(nudKolicinaJMJ.Value, ",", ".") _
                    & "," & Replace(nudCijenaJMJ.Value * (1 - nudRabat.Value / 100), ",", ".") _
                    & "," & Replace(nudCijenaJMJ.Value, ",", ".") _
                    & "," & Replace(nudRabat.Value, ",", ".") _
                    & "," & Replace((nudKolicinaJMJ.Value * nudCijenaJMJ.Value * nudRabat.Value) / 100, ",", ".") _
                    & "," & Replace(nudKolicina.Value, ",", ".") _
                    & "," & Replace(nudCijena.Value, ",", ".") _
                    & "," & Replace(nudUdioJMJ.Value, ",", ".") _
                    & ",@EAN," & nudPDVID.Value _
                    & "," & Replace(nudPDVP.Value, ",", ".") _
                    & "," & Replace(nudPDV.Value, ",", ".") _
                    & "," & Replace(nudCijena_Valuta.Value, ",", ".") _
                    & ")"

                ' NC is the unit price after discount, and RabatIznos is the discount on the whole
                ' line. With CijenaJMJ 10, Rabat 20 and KolicinaJMJ 5, NC is 10 × 0.8 = 8 and
                ' RabatIznos is 5 × 10 × 20 / 100 = 10. The entered quantity and price go to
                ' UnesenaKolicina and UnesenaCijena.
                cmd.CommandText = sSQL
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@EAN", txtEAN.Text)
                cmd.ExecuteNonQuery()

                ' nudGridIndex takes the grid row count as it stands before PrikaziStavke reloads
                ' the items.
                nudGridIndex.Value = dgvPrimkaUGO.Rows.Count

            Else 'ako ima vec id glave, pa provjeravamo da li postoji ova stavka, te ako ne postoji raditi insert, a ako postoji raditi update
                ' This lookup runs outside any transaction; the transaction is begun only inside
                ' whichever branch below is taken.
                dttDoc = SelectResult("Select * from PrimkeS where IDGlave=" & nudIDPrimke.Value & " and BrStavke=" & nudRB.Value, Nothing, True)

                If dttDoc.Rows.Count = 0 Then
                    ' SPREMANJE STAVKE
                    sSQL = "INSERT INTO PrimkeS (IDGlave, BrStavke, IDArtikla, Kolicina, NC, FakturnaCijena, Rabat, RabatIznos, " _
                        & "UnesenaKolicina, UnesenaCijena, UdioJMJ, EAN, PDVID, PDVStopa, PDVIznos, nc_valuta) " _
                        & "VALUES (" & nudIDPrimke.Value _
                        & "," & nudRB.Value _
                        & "," & nudIDArtikla.Value _
                        & "," & Replace(nudKolicinaJMJ.Value, ",", ".") _
                        & "," & Replace(nudCijenaJMJ.Value * (1 - nudRabat.Value / 100), ",", ".") _
                        & "," & Replace(nudCijenaJMJ.Value, ",", ".") _
                        & "," & Replace(nudRabat.Value, ",", ".") _
                        & "," & Replace((nudKolicinaJMJ.Value * nudCijenaJMJ.Value * nudRabat.Value) / 100, ",", ".") _
                        & "," & Replace(nudKolicina.Value, ",", ".") _
                        & "," & Replace(nudCijena.Value, ",", ".") _
                        & "," & Replace(nudUdioJMJ.Value, ",", ".") _
                        & ",@EAN," & nudPDVID.Value _
                        & "," & Replace(nudPDVP.Value, ",", ".") _
                        & "," & Replace(nudPDV.Value, ",", ".") _
                        & "," & Replace(nudCijena_Valuta.Value, ",", ".") _
                        & ")"

                    tran = myConnection.BeginTransaction()
                    cmd.Transaction = tran

                    cmd.CommandText = sSQL
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@EAN", txtEAN.Text)
                    cmd.ExecuteNonQuery()
                    nudGridIndex.Value = dgvPrimkaUGO.Rows.Count
                Else
                    ' The update recomputes NC, RabatIznos and the other values the same way as
                    ' the insert, but leaves IDArtikla as stored.
                    sSQL = "UPDATE PrimkeS SET Kolicina = " & Replace(nudKolicinaJMJ.Value, ",", ".") _
                            & ",NC = " & Replace(nudCijenaJMJ.Value * (1 - nudRabat.Value / 100), ",", ".") _
                            & ",FakturnaCijena = " & Replace(nudCijenaJMJ.Value, ",", ".") _
                            & ",Rabat = " & Replace(nudRabat.Value, ",", ".") _
                            & ",RabatIznos = " & Replace((nudKolicinaJMJ.Value * nudCijenaJMJ.Value * nudRabat.Value) / 100, ",", ".") _
                            & ",UnesenaKolicina = " & Replace(nudKolicina.Value, ",", ".") _
                            & ",UnesenaCijena = " & Replace(nudCijena.Value, ",", ".") _
                            & ",UDIOJMJ = " & Replace(nudUdioJMJ.Value, ",", ".") _
                            & ",EAN =@EAN" _
                            & ",PDVID = " & nudPDVID.Value _
                            & ",PDVStopa = " & Replace(nudPDVP.Value, ",", ".") _
                            & ",PDVIznos = " & Replace(nudPDV.Value, ",", ".") _
                            & ", nc_valuta = " & Replace(nudCijena_Valuta.Value, ",", ".") _
                            & " WHERE IDGlave = " & nudIDPrimke.Value & " AND BrStavke = " & nudRB.Value
                    tran = myConnection.BeginTransaction()
                    cmd.Transaction = tran
                    cmd.CommandText = sSQL
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@EAN", txtEAN.Text)
                    cmd.ExecuteNonQuery()
                End If
            End If

            ' Every branch above sets cmd.Transaction before executing, so this single commit
            ' covers whichever statements ran.
            cmd.Transaction.Commit()


            ' Reloading the header resets the button states from the saved data. The item grid is
            ' then refreshed, and focus returns to EAN entry for the next line.
            PrikaziPrimku()
            PrikaziStavke()
            txtEAN.Enabled = True
            txtEAN.Select()
        Catch ex As Exception
            ' The transaction is Nothing if the failure came before BeginTransaction, such as in
            ' PrikaziBrojDok or the PrimkeS lookup. After a commit its Connection is Nothing, so a
            ' committed save is not rolled back. iMGSZavisno is nonzero only in the new-header
            ' branch, so clearing nudIDPrimke there makes the next save insert the header again.
            If cmd.Transaction IsNot Nothing AndAlso cmd.Transaction.Connection IsNot Nothing Then
                cmd.Transaction.Rollback()
                If iMGSZavisno <> 0 Then nudIDPrimke.Value = 0
            End If
            ' The exception text is appended to the localized error message.
            XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbCrLf & ex.Message, ml_string(4082, "SPREMANJE PRIMKE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub


    ''' <summary>
    ''' Sums the Iznos cell of each row of the items grid into nudZbrojStavki; an empty grid gives
    ''' 0.
    ''' </summary>
    Private Sub ZbrojiStavke()
        If dgvPrimkaUGO.RowCount = 0 Then
            nudZbrojStavki.Value = 0

        Else
            Dim nudIznos As System.Decimal = 0
            Dim i As Integer

            For i = 0 To dgvPrimkaUGO.RowCount - 1
                nudIznos += dgvPrimkaUGO.Rows(i).Cells("Iznos").Value
            Next

            nudZbrojStavki.Value = nudIznos
        End If

    End Sub


    ''' <summary>
    ''' Looks up the type 'U' receipt header by the location, year and number on the form. If a row
    ''' matches, it fills the header fields and sets the buttons from the receipt's state; otherwise
    ''' it clears the form for a new receipt.
    ''' </summary>
    Private Sub PrikaziPrimku()
        Dim dttPrimka As DataTable

        Try
            dttPrimka = New DataTable()
            dttPrimka = SelectResult("Select * from PrimkeG where VrstaSkladista='U' and MT=" & cboMT.SelectedValue _
                & " and Godina=" & nudGodina.Value _
                & " and BrojPrimke=" & nudBroj.Value, Nothing, True)

            If dttPrimka.Rows.Count > 0 Then
                cboDobavljac.SelectedValue = dttPrimka.Rows(0)("PartnerID")
                dtpDatum.Value = dttPrimka.Rows(0)("Datum")
                nudGodina.Value = dttPrimka.Rows(0)("Godina")
                nudIDPrimke.Value = dttPrimka.Rows(0)("ID")
                txtDokument.Text = dttPrimka.Rows(0)("Otpremnica")
                nudBruttoIznosDokumenta.Value = dttPrimka.Rows(0)("BruttoIznos")
                nudNettoIznosDokumenta.Value = dttPrimka.Rows(0)("NettoIznos")
                nudTecaj.Value = dttPrimka.Rows(0)("Tecaj")
                txtValuta.Text = dttPrimka.Rows(0)("Valuta")

                ' PostojiLock is called with the header's date and location. Its result is applied
                ' after the status branches, so a lock overrides them.
                LockPeriod = PostojiLock(dttPrimka.Rows(0)("Datum"), cboMT.SelectedValue)

                ' A closed receipt cannot be edited or closed again, but a new entry may be
                ' started. Its delete button becomes STORNO and stays enabled until the receipt is
                ' cancelled.
                If dttPrimka.Rows(0)("Zakljuceno") = True Then
                    btnUpdateGlave.Enabled = False
                    btnSpremi.Enabled = False
                    btnZakljuci.Enabled = False
                    btnBriši.Text = ml_string(3335, "STORNO")
                    If dttPrimka.Rows(0)("Storno") = True Then
                        btnBriši.Enabled = False
                        lblStatusDok.Text = ml_string(3336, "DOKUMENT STORNIRAN !")
                        btnNoviUnos.Enabled = True
                    Else
                        lblStatusDok.Text = ml_string(3337, "DOKUMENT ZAKLJUČEN !")
                        btnBriši.Enabled = True
                        btnNoviUnos.Enabled = True
                    End If
                Else
                    ' An open receipt allows editing, closing and deleting, but not starting a new
                    ' entry.
                    btnUpdateGlave.Enabled = True
                    btnSpremi.Enabled = True
                    lblStatusDok.Text = ml_string(92, "DOKUMENT NIJE ZAKLJUČEN !")
                    btnZakljuci.Enabled = True
                    btnBriši.Text = ml_string(296, "Briši")
                    btnBriši.Enabled = True
                    btnNoviUnos.Enabled = False
                End If

                ' A locked period disables every editing button, whatever the status, and appends
                ' the lock text to the status label.
                If LockPeriod Then
                    btnUpdateGlave.Enabled = False
                    btnSpremi.Enabled = False
                    lblStatusDok.Text = lblStatusDok.Text & ml_string(3338, " PERIOD JE ZAKLJUČAN !")
                    btnZakljuci.Enabled = False
                    btnBriši.Text = ml_string(296, "Briši")
                    btnBriši.Enabled = False
                    btnNoviUnos.Enabled = False
                End If

                lblStatusDok.Visible = True
            Else
                ' No matching header: ID 0 makes the next btnSpremi_Click create a new header, and
                ' the date defaults to the current time.
                nudBruttoIznosDokumenta.Value = 0
                nudNettoIznosDokumenta.Value = 0
                lblStatusDok.Visible = False
                nudIDPrimke.Value = 0
                txtDokument.Text = ""
                btnSpremi.Enabled = True
                lblStatusDok.Text = ""
                btnZakljuci.Enabled = True
                btnBriši.Text = ml_string(296, "Briši")
                btnBriši.Enabled = True
                btnUpdateGlave.Enabled = True
                dtpDatum.Value = DateTime.Now
            End If

            dttPrimka = Nothing
        Catch ex As Exception
            ' Any error is shown as a message and not rethrown, so the caller continues with
            ' whatever fields were already set.
            Poruka(ex.Message)
        End Try
    End Sub

End Class
