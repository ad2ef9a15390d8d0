' Saves one line item of an inter-store transfer document from the form's input controls into the
' MedjuSklG header table and the MedjuSklS item table. The document is an entry or an exit
' depending on chkUlaz. The click handler first runs a chain of guard checks and stops at the
' first one that fails. When nudIDMed is 0, it numbers the document, builds its ID, and inserts
' the header and the first item. Otherwise it inserts or updates one item on the existing
' document. All writes share one SqlCommand and one transaction on myConnection, and after the
' commit the form reloads the document and its items and prepares a blank line.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Partial Public Class frmMedjuskladisnicaTrg
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Entry point for saving the current line; every early Exit Sub or Return leaves the database
    ''' untouched, because no transaction is opened until all checks have passed.
    ''' </summary>
    Private Sub btnSpremi_Click(sender As System.Object, e As System.EventArgs) Handles btnSpremi.Click

        ' The store checked follows the direction: an entry checks the receiving store
        ' (cboDopremno) with "ULAZ", and an exit checks the sending store (cboOtpremno) with
        ' "IZLAZ".
        If Not modVI_Postavke.SmijeDOK_NaBazi(IIf(chkUlaz.Checked, cboDopremno.SelectedValue, cboOtpremno.SelectedValue), IIf(chkUlaz.Checked, "ULAZ", "IZLAZ")) Then

            Call modSmartOffice.Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            ' Lets the message and UI repaint finish before the handler returns.
            Application.DoEvents()
            Exit Sub

        End If

        ' Only zero is rejected here and in the two checks below, so negative article IDs, MPC
        ' values or quantities pass through to the SQL.
        If nudIDArtikla.Value = 0 Then
            Poruka(ml_string(3342, "ODABERITE ARTIKL"))
            txtEAN.Focus()
            Exit Sub
        End If

        If nudMPC.Value = 0 Then
            Poruka(ml_string(3343, "MPC NE MOŽE BITI NULA"))
            txtEAN.Focus()
            Exit Sub
        End If

        If nudKolicina.Value = 0 Then
            Poruka(ml_string(4546, "KOLIČINA NE MOŽE BITI NULA"))
            txtEAN.Focus()
            Exit Sub
        End If

        ' bStavkaJeOK, tRT and nTip start at defaults; nIDMed stays 0 unless a new header is
        ' created, which the Catch block relies on.
        Dim bStavkaJeOK As Boolean = False
        'Ostale inicijalizacije
        Dim SQLCmd As SqlCommand
        Dim tRS As DataTable = Nothing
        Dim tRT As DataTable
        Dim SQLTrans As SqlTransaction
        Dim nIDMed As Int64

        nIDMed = 0
        Dim nTip As Integer = 0

        ' Permission codes differ by direction and by whether the document is new (nudIDMed = 0)
        ' or already saved, so editing an existing document can be allowed or denied separately
        ' from creating one.
        If chkUlaz.Checked = True Then
            If nudIDMed.Value = 0 Then
                If Not DozvolaOK(74, gUserID, True) Then
                    Exit Sub
                End If
            Else
                If Not DozvolaOK(75, gUserID, True) Then
                    Exit Sub
                End If
            End If

            ' An entry needs the sending store chosen; its own store must return a non-Nothing
            ' ZBO_Z value, the same value later written into the header's Z column.
            If cboOtpremno.Text = "" Then
                XtraMessageBox.Show(ml_string(4538, "Odaberite otpremno skladište."), ml_string(1462, "Međuskladišni ulaz"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                cboOtpremno.Focus()
                Exit Sub
            End If

            If ZBO_Z(cboDopremno.SelectedValue) = Nothing Then
                Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If

        Else

            ' izlaz
            If nudIDMed.Value = 0 Then
                If Not DozvolaOK(84, gUserID, True) Then Return
            Else
                If Not DozvolaOK(85, gUserID, True) Then Return
            End If

            ' Mirror of the entry branch: an exit needs the receiving store chosen and checks
            ' ZBO_Z on its own sending store.
            If cboDopremno.Text = "" Then
                XtraMessageBox.Show(ml_string(4540, "Odaberite dopremno skladište."), ml_string(1996, "Međuskladišni izlaz"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                cboDopremno.Focus()
                Exit Sub
            End If


            If ZBO_Z(cboOtpremno.SelectedValue) = Nothing Then
                Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If

        End If

        ' Compares the selected values rather than the displayed texts, so the two stores must
        ' differ by key.
        If cboDopremno.SelectedValue = cboOtpremno.SelectedValue Then
            XtraMessageBox.Show(ml_string(4541, "Otpremno i dopremno mjesto troška ne mogu biti isti."), ml_string(4539, "Međuskladišnica"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If

        ' One command object is reused for every statement below, so @Napomena, @EAN and @UserOrg
        ' are bound once here and apply to whichever CommandText is set later.
        Dim SQL As String = ""
        'Definiranje transakcije
        SQLCmd = New SqlCommand(SQL, myConnection)
        tRT = New DataTable

        SQLCmd.Parameters.AddWithValue("@Napomena", txtNapomena.Text)
        SQLCmd.Parameters.AddWithValue("@EAN", txtEAN.Text)
        SQLCmd.Parameters.AddWithValue("@UserOrg", My.User.Name)

        Try

            ' A zero nudIDMed means the document has no header yet, so this branch creates the
            ' header and its first item in one transaction.
            If nudIDMed.Value = 0 Then

                'Zastita
                nudSpremanje = True
                'Odredjivanje Brojke
                If chkUlaz.Checked = True Then
                    ' The header and the ID below both read nudBroj.Value, so on the exit branch
                    ' nudBroj must hold the document number once PrikaziBrojDok returns.
                    nudBroj.Value = PrikaziBrojDokUlaz()
                Else
                    PrikaziBrojDok()
                End If
                nudSpremanje = False

                'Definiranje tipa dokumenta
                If chkKonsignacija.Checked = True Then
                    ' The same checkbox also drives VrstaSkladista ('K' or 'T') in the header, so
                    ' the ID digit and that column always agree.
                    nTip = 2 'Konsignacija
                Else
                    nTip = 1 'Stanje
                End If

                'Pokretanje transakcije       

                SQLTrans = myConnection.BeginTransaction
                ' The command must be enlisted in the transaction begun on myConnection, or
                ' SqlClient refuses to execute it while the transaction is open.
                SQLCmd.Transaction = SQLTrans

                'Generiranje IDMed dokumenta
                nIDMed = IIf(chkUlaz.Checked, cboDopremno.SelectedValue.ToString.PadLeft(5, "0"), cboOtpremno.SelectedValue.ToString.PadLeft(5, "0")) & Mid(nudGodina.Value, 3, 2).PadLeft(2, "0") & IIf(chkUlaz.Checked, 1, 0) & nTip & nudBroj.Value.ToString.PadLeft(9, "0")

                ' IDENTITY_INSERT is switched on because the header ID is supplied explicitly
                ' instead of generated. Dates are formatted as yyyy-MM-dd text so the server reads
                ' them independently of the client culture.
                SQL = "SET IDENTITY_INSERT MedjuSklG ON; " & _
                "INSERT INTO MedjuSklG (ID, Otpremno, Dopremno, Godina, RBMedjuSkl, Datum, Ulaz, " & "Napomena, Zakljuceno, Storno, VrstaSkladista, UserOrg, DatumOrg, Z, ExportZaklj, ExportStorno) " & _
                " VALUES (" & nIDMed & "," & cboOtpremno.SelectedValue & "," & cboDopremno.SelectedValue & "," & nudGodina.Value & "," & _
                  nudBroj.Value & ",'" & Format(dtpDatum.Value, "yyyy-MM-dd") & "'," & IIf(chkUlaz.Checked, 1, 0) & _
                  ",@Napomena,0,0,'" & IIf(chkKonsignacija.Checked = True, "K", "T") & "',@UserOrg,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & IIf(chkUlaz.Checked = True, ZBO_Z(cboDopremno.SelectedValue), ZBO_Z(cboOtpremno.SelectedValue)) & ",0,0 ); SET IDENTITY_INSERT MedjuSklG OFF "

                'Ubacivanje podataka u GLAVU dokumenta
                SQLCmd.CommandText = SQL
                SQLCmd.ExecuteNonQuery()
                ' Writing the new ID back makes later clicks take the existing-document branch;
                ' the Catch block resets it if the transaction rolls back.
                nudIDMed.Value = nIDMed

                ' Decimal values are converted with "," replaced by "." so that cultures using a
                ' comma separator still yield valid SQL numbers. IDArtiklaUlaz repeats IDArtikla
                ' and VPCInterna repeats NC.
                SQL = "INSERT INTO MedjuSklS (IDGlave, BrStavke, IDArtikla, Kolicina, NC, Marza, MarzaIznos, PDVID, PDVStopa, PDVIznos, Ambalaza, MPC, EAN, IDArtiklaUlaz, VPCInterna ) " & _
                    "VALUES (" & nudIDMed.Value & "," & nudRB.Value & "," & nudIDArtikla.Value _
                    & "," & Replace(nudKolicina.Value, ",", ".") & "," & Replace(nudNC.Value, ",", ".") & "," & Replace(nudMarzaP.Value, ",", ".") & "," _
                    & Replace(nudMarza.Value, ",", ".") & "," & nudPDVID.Value & "," & Replace(nudPDVP.Value, ",", ".") & "," & Replace(nudPDV.Value, ",", ".") _
                    & "," & Replace(nudAmbalaza.Value, ",", ".") & "," & Replace(nudMPC.Value, ",", ".") & ",@EAN," & nudIDArtikla.Value & "," & Replace(nudNC.Value, ",", ".") & "); SET IDENTITY_INSERT MedjuSklG OFF"

                'Ubacivanje podataka u stavke dokumenta
                SQLCmd.CommandText = SQL
                SQLCmd.ExecuteNonQuery()
                ' Points the grid index at the position a row appended after the current rows
                ' would take, so the reload can select the new item.
                nudGridIndex.Value = dgvMedjuskl.Rows.Count
            Else
                'Pokretanje transakcije 
                SQLTrans = myConnection.BeginTransaction
                SQLCmd.Transaction = SQLTrans

                ' Merge mode applies when the stored setting is "1" and lblGrid is "0". In merge
                ' mode, a repeated article is matched by IDArtikla instead of line number, so
                ' scanning the same barcode twice adds to one line.
                If GetSetting("Bratenex", "OM", "ZbrojiKolicinuNaDokumentima", "0") = "1" And lblGrid.Text = "0" Then
                    ' ako ima u settingsima da se zbrajaju kolicine na skriveni grid ide brojac

                    ' provjera za scanner ako ubacuje više puta isti artikl. klik na i unos stavka
                    tRS = SelectResultThread("Select * from MedjuSklS where IDGlave=" & nudIDMed.Value & " and IDArtikla=" & nudIDArtikla.Value)
                    ' No line exists yet for this article, so it is inserted under the current
                    ' nudRB line number.
                    If tRS.Rows.Count = 0 Then
                        SQL = "INSERT INTO MedjuSklS (IDGlave, BrStavke, IDArtikla, Kolicina, NC, Marza, MarzaIznos, PDVID, PDVStopa, PDVIznos, Ambalaza, MPC, EAN, IDArtiklaUlaz, VPCInterna ) " & _
                        "VALUES (" & nudIDMed.Value & "," & nudRB.Value & "," & nudIDArtikla.Value _
                        & "," & Replace(nudKolicina.Value, ",", ".") & "," & Replace(nudNC.Value, ",", ".") & "," & Replace(nudMarzaP.Value, ",", ".") & "," _
                        & Replace(nudMarza.Value, ",", ".") & "," & nudPDVID.Value & "," & Replace(nudPDVP.Value, ",", ".") & "," & Replace(nudPDV.Value, ",", ".") _
                        & "," & Replace(nudAmbalaza.Value, ",", ".") & "," & Replace(nudMPC.Value, ",", ".") & ",@EAN," & nudIDArtikla.Value & "," & Replace(nudNC.Value, ",", ".") & ")"
                        nudGridIndex.Value = dgvMedjuskl.Rows.Count
                    Else
                        ' update ako postoji vec artikal na dokumentu
                        SQL = "UPDATE MedjuSklS SET Kolicina = " & Replace(nudKolicina.Value + tRS.Rows(0).Item("Kolicina"), ",", ".") & "," & _
                        "NC = " & Replace(nudNC.Value, ",", ".") & "," & _
                        "Marza = " & Replace(nudMarzaP.Value, ",", ".") & "," & _
                        "MarzaIznos = " & Replace(nudMarza.Value, ",", ".") & "," & _
                        "PDVID = " & nudPDVID.Value & "," & _
                        "PDVStopa = " & Replace(nudPDVP.Value, ",", ".") & "," & _
                        "PDVIznos = " & Replace(nudPDV.Value, ",", ".") & "," & _
                        "Ambalaza = " & Replace(nudAmbalaza.Value, ",", ".") & "," & _
                        "MPC = " & Replace(nudMPC.Value, ",", ".") & "," & _
                        "EAN =@EAN, " & _
                        "VPCInterna = " & Replace(nudNC.Value, ",", ".") & " " & _
                        "WHERE IDGlave = " & nudIDMed.Value & " AND IDArtikla = " & nudIDArtikla.Value & " and BrStavke=" & tRS.Rows(0).Item("BrStavke")

                        ' Finds the grid row of the merged article so it can be reselected; if
                        ' several rows match, the last one wins.
                        For i As Integer = 0 To dgvMedjuskl.Rows.Count - 1
                            If dgvMedjuskl.Rows(i).Cells("IDArtikla").Value = tRS.Rows(0).Item("IDArtikla") Then nudGridIndex.Value = i
                        Next

                    End If

                    SQLCmd.CommandText = SQL
                    SQLCmd.ExecuteNonQuery()

                Else
                    ' Without merge mode the line is located by its number, so re-saving a line
                    ' replaces its values.
                    tRS = SelectResultThread("Select * from MedjuSklS where IDGlave=" & nudIDMed.Value & " and BrStavke=" & nudRB.Value)
                    If tRS.Rows.Count = 0 Then
                        SQL = "INSERT INTO MedjuSklS (IDGlave, BrStavke, IDArtikla, Kolicina, NC, Marza, MarzaIznos, PDVID, PDVStopa, PDVIznos, Ambalaza, MPC, EAN, IDArtiklaUlaz, VPCInterna ) " & _
"VALUES (" & nudIDMed.Value & "," & nudRB.Value & "," & nudIDArtikla.Value _
& "," & Replace(nudKolicina.Value, ",", ".") & "," & Replace(nudNC.Value, ",", ".") & "," & Replace(nudMarzaP.Value, ",", ".") & "," _
& Replace(nudMarza.Value, ",", ".") & "," & nudPDVID.Value & "," & Replace(nudPDVP.Value, ",", ".") & "," & Replace(nudPDV.Value, ",", ".") _
& "," & Replace(nudAmbalaza.Value, ",", ".") & "," & Replace(nudMPC.Value, ",", ".") & ",@EAN," & nudIDArtikla.Value & "," & Replace(nudNC.Value, ",", ".") & ")"
                        nudGridIndex.Value = dgvMedjuskl.Rows.Count
                    Else
                        ' Here the quantity is replaced, not added: a line holding 3 saved with 2
                        ' becomes 2.
                        SQL = "UPDATE MedjuSklS SET Kolicina = " & Replace(nudKolicina.Value, ",", ".") & "," & _
                        "NC = " & Replace(nudNC.Value, ",", ".") & "," & _
                        "Marza = " & Replace(nudMarzaP.Value, ",", ".") & "," & _
                        "MarzaIznos = " & Replace(nudMarza.Value, ",", ".") & "," & _
                        "PDVID = " & nudPDVID.Value & "," & _
                        "PDVStopa = " & Replace(nudPDVP.Value, ",", ".") & "," & _
                        "PDVIznos = " & Replace(nudPDV.Value, ",", ".") & "," & _
                        "Ambalaza = " & Replace(nudAmbalaza.Value, ",", ".") & "," & _
                        "MPC = " & Replace(nudMPC.Value, ",", ".") & "," & _
                        "EAN =@EAN, " & _
                        "VPCInterna = " & Replace(nudNC.Value, ",", ".") & " " & _
                        "WHERE IDGlave = " & nudIDMed.Value & " AND BrStavke = " & nudRB.Value

                    End If
                    SQLCmd.CommandText = SQL
                    SQLCmd.ExecuteNonQuery()
                End If

            End If

            ' The reloads run only after the commit succeeds, so the grid shows committed data.
            SQLCmd.Transaction.Commit()
            PrikaziMedjuSkl()
            PrikaziStavke()
            NovaStavka()

            'Postavljanje na 0
            lblGrid.Text = "0"

            ' Returns focus to the barcode field, ready for the next scan.
            txtEAN.Select()

        Catch ex As Exception
            ' PrikaziBrojDokUlaz may throw while nudSpremanje is set; it is cleared so that a
            ' changed number loads its document again, here and on the other screens.
            nudSpremanje = False
            ' A rollback is attempted only when a transaction was started and is still live. A
            ' SqlTransaction loses its Connection after a commit or rollback, so an error raised
            ' by the reloads after a successful commit leaves the saved data in place.
            If SQLCmd.Transaction IsNot Nothing AndAlso SQLCmd.Transaction.Connection IsNot Nothing Then
                SQLCmd.Transaction.Rollback()
                ' nIDMed is non-zero only when this click created the header, so clearing nudIDMed
                ' makes the next attempt create the header again instead of adding items to a
                ' rolled-back document.
                If nIDMed <> 0 Then nudIDMed.Value = 0
            End If

            ' The exception text is appended to the message so the database error is visible to
            ' the user.
            XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbNewLine & ex.Message, ml_string(4547, "SPREMANJE MEĐUSKLADIŠNICE"), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub
End Class
