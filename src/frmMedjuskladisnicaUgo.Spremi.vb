' Saves one item of an inter-warehouse transfer document from this form, creating the document
' header in the same SQL transaction when the form has no header ID yet. The click handler first
' checks the database, the article, the permission, the warehouse choice and the open fiscal day,
' and stops at the first check that fails. chkUlaz sets the direction: it picks which warehouse
' combo drives the checks, the header key and the Z value. After commit it calls PrikaziMedjuskl
' and then NovaStavka for the next item; on failure it rolls back and clears a header ID assigned
' in this call.
Imports System.Data.SqlClient
Partial Public Class frmMedjuskladisnicaUgo
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        ' Checked checkbox means cboDopremno's value with "ULAZ" is sent to SmijeDOK_NaBazi,
        ' otherwise cboOtpremno's value with "IZLAZ"; a False result ends the save before anything
        ' is written.
        If SmijeDOK_NaBazi(CLng(IIf(Me.chkUlaz.Checked, Me.cboDopremno.SelectedValue, Me.cboOtpremno.SelectedValue)), IIf(Me.chkUlaz.Checked, "ULAZ", "IZLAZ")) = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        ' An article ID of zero means no article has been chosen yet, so focus goes back to the
        ' EAN box for a new scan or entry.
        If Me.nudIDArtikla.Value = 0 Then Poruka(ml_string(3342, "ODABERITE ARTIKL")) : Me.txtEAN.Focus() : Exit Sub
        ' The permission code checked depends on direction and on whether nudIDMed is still zero
        ' (header not yet saved); each direction also requires the opposite combo to be filled and
        ' ZBO_Z to return a value for its own warehouse.
        If Me.chkUlaz.Checked = True Then
            If Me.nudIDMed.Value = 0 Then
                If DozvolaOK(79, gUserID, True) = False Then Exit Sub
            Else
                If DozvolaOK(80, gUserID, True) = False Then Exit Sub
            End If
            If Me.cboOtpremno.Text = "" Then DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4538, "Odaberite otpremno skladište."), ml_string(1462, "Međuskladišni ulaz"), MessageBoxButtons.OK, MessageBoxIcon.Information) : cboOtpremno.Focus() : Exit Sub
            If ZBO_Z(Me.cboDopremno.SelectedValue) = Nothing Then Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !")) : Exit Sub
        Else
            If Me.nudIDMed.Value = 0 Then
                If DozvolaOK(89, gUserID, True) = False Then Exit Sub
            Else
                If DozvolaOK(90, gUserID, True) = False Then Exit Sub
            End If
            If Me.cboDopremno.Text = "" Then DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4540, "Odaberite dopremno skladište."), ml_string(1996, "Međuskladišni izlaz"), MessageBoxButtons.OK, MessageBoxIcon.Information) : cboDopremno.Focus() : Exit Sub
            If ZBO_Z(Me.cboOtpremno.SelectedValue) = Nothing Then Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !")) : Exit Sub
        End If
        ' The two combos may never hold the same value, in either direction.
        If Me.cboDopremno.SelectedValue = Me.cboOtpremno.SelectedValue Then DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4541, "Otpremno i dopremno mjesto troška ne mogu biti isti."), ml_string(4539, "Međuskladišnica"), MessageBoxButtons.OK, MessageBoxIcon.Information) : Exit Sub

        Dim sSQLKomanda As String = ""
        ' One command object carries every statement in this save; parameters added for the header
        ' stay attached when the item statement runs, which only references @EAN.
        Dim cmdMJ = New SqlCommand(sSQLKomanda, myConnection)
        Dim dt As New DataTable
        Dim lRezultat As Long = 0
        Dim iZ As Integer = 0
        ' Set only after the header insert succeeds, so the catch block knows whether nudIDMed was
        ' filled during this call.
        Dim bNovaGlava As Boolean = False

        Try
            ' The next document number is read before the transaction starts, so a later rollback
            ' does not undo the change to nudBroj; nudSpremanje is True only while nudBroj is
            ' being assigned.
            If Me.nudIDMed.Value = 0 Then
                nudSpremanje = True
                nudBroj.Value = ZadnjaMedjuskladisnica(False) + 1
                nudSpremanje = False

                iZ = 0
            End If

            Dim myTrans As SqlTransaction
            ' BeginTransaction needs myConnection to be open already; cmdMJ must be enlisted
            ' before its first ExecuteNonQuery.
            myTrans = myConnection.BeginTransaction()
            cmdMJ.Transaction = myTrans

            If Me.nudIDMed.Value = 0 Then
                ' The header key is built as text: warehouse ID padded to 5 digits, last two
                ' digits of the year, 1 for entry or 0 for exit, iZ, then the number padded to 9.
                ' Example: warehouse 12, year 2024, entry, iZ 0, number 57 gives
                ' "000122410000000057", which becomes the Long 122410000000057.
                lRezultat = CType(IIf(Me.chkUlaz.Checked, Me.cboDopremno.SelectedValue.ToString.PadLeft(5, "0"), Me.cboOtpremno.SelectedValue.ToString.PadLeft(5, "0")) & Mid(Me.nudGodina.Value.ToString, 3, 2).PadLeft(2, "0") & IIf(Me.chkUlaz.Checked, 1, 0) & iZ & Me.nudBroj.Value.ToString.PadLeft(9, "0"), Long)

                ' IDENTITY_INSERT is switched on and off around the insert in the same batch so
                ' the composed key can be written into ID. Closed, cancelled and export flags
                ' start at 0, and Z comes from ZBO_Z for the same warehouse used in the key.
                sSQLKomanda = "SET IDENTITY_INSERT MedjusklG ON; " & _
                              "INSERT INTO MedjusklG " & _
                              "(ID, " & _
                              "Otpremno, " & _
                              "Dopremno, " & _
                              "Godina, RBMedjuskl, Datum, Ulaz, Napomena, Zakljuceno, Storno, VrstaSkladista, UserOrg, DatumOrg, Z, ExportZaklj, ExportStorno)  VALUES (" & _
                              lRezultat & "," & Me.cboOtpremno.SelectedValue & "," & _
                              Me.cboDopremno.SelectedValue & "," & _
                              Me.nudGodina.Value & "," & _
                              Me.nudBroj.Value & ",'" & _
                              Format(Me.dtpDatum.Value, "yyyy-MM-dd") & "'," & _
                              IIf(Me.chkUlaz.Checked, 1, 0) & "," & _
                              "@Napomena,0,0,'U',@UserOrg,'" & _
                              Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & _
                              ZBO_Z(IIf(Me.chkUlaz.Checked, Me.cboDopremno.SelectedValue, Me.cboOtpremno.SelectedValue)) & ",0,0); " & _
                              "SET IDENTITY_INSERT MedjusklG OFF"

                cmdMJ.CommandText = sSQLKomanda
                cmdMJ.Parameters.AddWithValue("@Napomena", Me.txtNapomena.Text)
                cmdMJ.Parameters.AddWithValue("@UserOrg", My.User.Name)
                cmdMJ.ExecuteNonQuery()

                ' Storing the key on the form makes every later save from this form add items
                ' under this header instead of creating a new one.
                Me.nudIDMed.Value = lRezultat
                bNovaGlava = True
            End If

            ' An existing row with this header ID and item number nudRB selects the update path;
            ' no row selects the insert path.
            dt = SelectResultThread("Select * from MedjusklS where IDGlave=" & Me.nudIDMed.Value & " and BrStavke=" & Me.nudRB.Value)

            If dt.Rows.Count = 0 Then
                ' The two inserts differ only in NC. Normally NC is nudVPCInterna when that is
                ' non-zero, else nudCijenaJMJ; when mOIBKorisnika equals the fixed value it is
                ' always nudCijenaJMJ. Replacing "," with "." turns a decimal printed with a
                ' comma, such as 12,5, into the SQL literal 12.5.
                If mOIBKorisnika <> "12345678903" Then
                    sSQLKomanda = "INSERT INTO MedjusklS " & _
                              "(IDGlave, BrStavke, IDArtikla, Kolicina, NC, UnesenaKolicina, UnesenaCijena, UdioJMJ, PDVID, PDVStopa, PDVIznos, EAN, IDArtiklaUlaz, VPCInterna, Marza, MarzaIznos ) " & _
                              "VALUES (" & Me.nudIDMed.Value & "," & _
                              Me.nudRB.Value & "," & _
                              Me.nudIDArtikla.Value & "," & _
                              Replace(Me.nudKolicinaJMJ.Value, ",", ".") & "," & _
                              Replace(IIf(Me.nudVPCInterna.Value = 0, Me.nudCijenaJMJ.Value, Me.nudVPCInterna.Value), ",", ".") & "," & _
                              Replace(Me.nudKolicina.Value, ",", ".") & "," & _
                              Replace(Me.nudCijena.Value, ",", ".") & "," & _
                              Replace(Me.nudUdioJMJ.Value, ",", ".") & "," & _
                              Me.nudPDVID.Value & "," & _
                              Replace(Me.nudPDVP.Value, ",", ".") & "," & _
                              Replace(Me.nudPDV.Value, ",", ".") & "," & _
                              "@EAN," & _
                              Me.nudIDArtikla.Value & "," & _
                              Replace(Me.nudVPCInterna.Value, ",", ".") & "," & _
                              Replace(Me.nudMarzaP.Value, ",", ".") & "," & _
                              Replace(Me.nudMarzaKn.Value, ",", ".") & ")"
                Else
                    sSQLKomanda = "INSERT INTO MedjusklS " & _
                              "(IDGlave, BrStavke, IDArtikla, Kolicina, NC, UnesenaKolicina, UnesenaCijena, UdioJMJ, PDVID, PDVStopa, PDVIznos, EAN, IDArtiklaUlaz, VPCInterna, Marza, MarzaIznos ) " & _
                              "VALUES (" & Me.nudIDMed.Value & "," & _
                              Me.nudRB.Value & "," & _
                              Me.nudIDArtikla.Value & "," & _
                              Replace(Me.nudKolicinaJMJ.Value, ",", ".") & "," & _
                              Replace(Me.nudCijenaJMJ.Value, ",", ".") & "," & _
                              Replace(Me.nudKolicina.Value, ",", ".") & "," & _
                              Replace(Me.nudCijena.Value, ",", ".") & "," & _
                              Replace(Me.nudUdioJMJ.Value, ",", ".") & "," & _
                              Me.nudPDVID.Value & "," & _
                              Replace(Me.nudPDVP.Value, ",", ".") & "," & _
                              Replace(Me.nudPDV.Value, ",", ".") & "," & _
                              "@EAN," & _
                              Me.nudIDArtikla.Value & "," & _
                              Replace(Me.nudVPCInterna.Value, ",", ".") & "," & _
                              Replace(Me.nudMarzaP.Value, ",", ".") & "," & _
                              Replace(Me.nudMarzaKn.Value, ",", ".") & ")"
                End If

                cmdMJ.CommandText = sSQLKomanda
                cmdMJ.Parameters.AddWithValue("@EAN", Me.txtEAN.Text)
                cmdMJ.ExecuteNonQuery()
            Else
                ' The condition is inverted compared with the insert branch, but the NC rule is
                ' the same: the fixed mOIBKorisnika value stores nudCijenaJMJ, and any other value
                ' prefers a non-zero nudVPCInterna. IDArtikla and IDArtiklaUlaz are not part of
                ' the update.
                If mOIBKorisnika = "12345678903" Then
                    sSQLKomanda = "UPDATE MedjusklS " & _
                              "SET Kolicina = " & Replace(Me.nudKolicinaJMJ.Value, ",", ".") & _
                              ",NC = " & Replace(Me.nudCijenaJMJ.Value, ",", ".") & _
                              ",UnesenaKolicina = " & Replace(Me.nudKolicina.Value, ",", ".") & _
                              ",UnesenaCijena = " & Replace(Me.nudCijena.Value, ",", ".") & _
                              ",UDIOJMJ = " & Replace(Me.nudUdioJMJ.Value, ",", ".") & _
                              ",PDVID = " & Me.nudPDVID.Value & _
                              ",PDVStopa = " & Replace(Me.nudPDVP.Value, ",", ".") & _
                              ",PDVIznos = " & Replace(Me.nudPDV.Value, ",", ".") & _
                              ",EAN =@EAN" & _
                              ",VPCInterna = " & Replace(Me.nudVPCInterna.Value, ",", ".") & _
                              ",Marza = " & Replace(Me.nudMarzaP.Value, ",", ".") & _
                              ",MarzaIznos = " & Replace(Me.nudMarzaKn.Value, ",", ".") & _
                              " WHERE IDGlave = " & Me.nudIDMed.Value & " AND BrStavke = " & Me.nudRB.Value
                Else
                    sSQLKomanda = "UPDATE MedjusklS " & _
                              "SET Kolicina = " & Replace(Me.nudKolicinaJMJ.Value, ",", ".") & _
                              ",NC = " & Replace(IIf(Me.nudVPCInterna.Value = 0, Me.nudCijenaJMJ.Value, Me.nudVPCInterna.Value), ",", ".") & _
                              ",UnesenaKolicina = " & Replace(Me.nudKolicina.Value, ",", ".") & _
                              ",UnesenaCijena = " & Replace(Me.nudCijena.Value, ",", ".") & _
                              ",UDIOJMJ = " & Replace(Me.nudUdioJMJ.Value, ",", ".") & _
                              ",PDVID = " & Me.nudPDVID.Value & _
                              ",PDVStopa = " & Replace(Me.nudPDVP.Value, ",", ".") & _
                              ",PDVIznos = " & Replace(Me.nudPDV.Value, ",", ".") & _
                              ",EAN =@EAN" & _
                              ",VPCInterna = " & Replace(Me.nudVPCInterna.Value, ",", ".") & _
                              ",Marza = " & Replace(Me.nudMarzaP.Value, ",", ".") & _
                              ",MarzaIznos = " & Replace(Me.nudMarzaKn.Value, ",", ".") & _
                              " WHERE IDGlave = " & Me.nudIDMed.Value & " AND BrStavke = " & Me.nudRB.Value
                End If

                cmdMJ.CommandText = sSQLKomanda
                cmdMJ.Parameters.AddWithValue("@EAN", Me.txtEAN.Text)
                cmdMJ.ExecuteNonQuery()
            End If

            ' The header and the item are committed together, so a failure in the item statement
            ' also discards a header inserted in this call.
            cmdMJ.Transaction.Commit()

            ' PrikaziMedjuskl runs only after a successful commit; NovaStavka then clears the item
            ' inputs.
            PrikaziMedjuskl()
            NovaStavka()

            Me.txtEAN.Select()
        Catch ex As Exception
            ' The Transaction is still Nothing if the failure happened before BeginTransaction,
            ' for example while reading the next number, so only then is rollback skipped.
            If cmdMJ.Transaction IsNot Nothing Then cmdMJ.Transaction.Rollback()
            ' Clearing the ID after a failed new-header save makes the next attempt build and
            ' insert the header again instead of adding items to a header that was rolled back.
            If bNovaGlava Then Me.nudIDMed.Value = 0
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbNewLine & ex.Message, ml_string(4547, "SPREMANJE MEĐUSKLADIŠNICE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Resets only the item inputs: amounts go to 0, unit share and VAT ID go to 1, and the EAN box
    ''' is enabled again. nudIDMed, nudRB and the header fields are left unchanged, so the next save
    ''' stays on the same document.
    ''' </summary>
    Public Sub NovaStavka()
        Me.txtEAN.Text = Nothing
        Me.lblNazivArtikla.Text = Nothing
        Me.nudIDArtikla.Value = 0
        Me.nudKolicina.Value = 0
        Me.nudKolicinaJMJ.Value = 0
        Me.nudCijena.Value = 0
        Me.nudCijenaJMJ.Value = 0
        Me.nudUdioJMJ.Value = 1
        Me.nudPDV.Value = 0
        Me.nudPDVID.Value = 1
        Me.nudPDVP.Value = 0
        Me.nudIznos.Value = 0
        Me.nudVPCInterna.Value = 0
        Me.nudMarzaP.Value = 0
        Me.nudMarzaKn.Value = 0
        Me.txtEAN.Enabled = True
    End Sub

End Class
