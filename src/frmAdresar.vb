' Maintains the Adresar table of business partners. A grid lists partners by name, and picking a
' row loads every column into the editors through Prikazi. Save writes the editors back as an
' INSERT or an UPDATE inside one SqlTransaction on the shared myConnection. nudID carries the
' state between these steps: 0 means a new partner, any other value is the row being edited, and
' after an insert it takes the new ID. In the same transaction a save mirrors the key fields into
' AdresarEvidencijski for the default MT. After commit it can copy the master data to other
' databases. Save, new entry and delete all stop unless OvaBaza.IsGlavna is True.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Public Class frmAdresar

#Region "Forme - ulaz, izlaz, zatvoranje"
    ''' <summary>
    ''' Sets the form colour from postavi_boje and installs MsgBoxLocalizer. Localizer.Active is a
    ''' shared DevExpress property, so the assignment also affects later DevExpress editor texts
    ''' outside this form.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

    Private Sub btnOdustani_Click(sender As System.Object, e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Validates the editors and then writes the partner in one transaction. The transaction covers
    ''' the Orderman flag, the Adresar row and the AdresarEvidencijski rows. After commit it reloads
    ''' the grid, reselects the saved row and optionally copies the data to other databases. Any
    ''' exception inside the main Try rolls the transaction back and shows ex.Message.
    ''' </summary>
    Private Sub btnSpremi_Click(sender As System.Object, e As System.EventArgs) Handles btnSpremi.Click

        ' Master data can only be written on the main database. The same guard opens
        ' btnNoviUnos_Click and btnBriši_Click.
        If OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Exit Sub
        End If
        ' The permission checked depends on the mode: right 17 when nudID is 0 (a new partner),
        ' right 18 when an existing row is being changed.
        If nudID.Value = 0 Then
            If Not DozvolaOK(17, gUserID, True) Then
                Exit Sub
            End If
        Else
            If Not DozvolaOK(18, gUserID, True) Then
                Exit Sub
            End If
        End If

        Dim bytVrstaObveznika As Integer
        ' poruka_radim is called with False when work starts or resumes, and with True before
        ' every message or early exit below. Keep these calls paired when adding new exits.
        poruka_radim(False, "", "")
        ' Only an empty OIB is rejected. A value of spaces passes this check, and it is trimmed
        ' only where Trim is applied further down.
        If Len(txtPB.Text) = 0 Then
            poruka_radim(True, "", "")
            Poruka(ml_string(3288, "UPIŠITE OIB !"))
            txtPB.SelectAll()
            txtPB.Focus()
            Exit Sub
        End If

        If Len(txtNaziv.Text) = 0 Then
            poruka_radim(True, "", "")
            Poruka(ml_string(3289, "UPIŠITE NAZIV TVRTKE !"))
            txtNaziv.Select(0, Len(txtNaziv.Text))
            txtNaziv.Focus()
            Exit Sub
        End If

        ' A single command object is reused for every statement of the save. Each step swaps its
        ' CommandText, and the transaction is attached once further down.
        Dim strSQL As String = ""
        Dim dt As New DataTable
        Dim dt2 As New DataTable
        Dim objCmd As New SqlCommand(strSQL, myConnection)
        ' Looks for another partner with the same OIB. The ID<> condition leaves out the row being
        ' edited, and for a new partner it becomes ID<>0. Only the first match is shown in the
        ' question.
        dt = SelectResult("Select NazivTvrtke,Adresa,PTT + ' ' + Grad as Grad,Drzava from Adresar where PB='" & Replace(txtPB.Text, "'", "''") & "' and ID<>" & nudID.Value, Nothing, True)
        If dt.Rows.Count > 0 Then
            poruka_radim(True, "", "")
            ' A duplicate OIB is a warning, not a block. Answering Yes carries on with the save,
            ' answering No leaves without touching the database.
            If XtraMessageBox.Show(ml_string(3290, "OIB ") & txtPB.Text & ml_string(3291, " VEĆ POSTOJI.") & vbNewLine & vbNewLine & ml_string(95, "Partner:") & vbNewLine & dt.Rows(0).Item("NazivTvrtke") & vbNewLine & dt.Rows(0).Item("Adresa") & vbNewLine & dt.Rows(0).Item("Grad") & vbNewLine & dt.Rows(0).Item("Drzava") & vbNewLine & vbNewLine & ml_string(3292, "ŽELITE LI SPREMITI PODATKE PARTNERA ?"), ml_string(3293, "PROVJERA OIB-A"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Exit Sub
            poruka_radim(False, "", "")
        End If

        ' When the ObavezanIDPartneraVanjski setting is "1", an external partner ID of 0 is
        ' refused before any transaction is opened. The setting defaults to "0" when it is absent.
        If GetSetting("Bratenex", "OM", "ObavezanIDPartneraVanjski", "0") = "1" Then
            If nudVanjskiID.Value = 0 Then
                poruka_radim(True, "", "")
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3294, "UPIŠITE IDPartneraVanjski"), ml_string(560, "Adresar"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                nudVanjskiID.Focus()
                Exit Sub
            End If
        End If

        ' From here on every statement runs on objCmd inside trans. ADO.NET refuses to run a
        ' command without a transaction on a connection with a pending local transaction. For that
        ' reason each exit path below must either commit or roll back.
        Dim trans As SqlTransaction
        Dim decNoviID As Decimal = 0
        trans = myConnection.BeginTransaction
        objCmd.Transaction = trans
        Try
            ' For a customer, and only when the Orderman setting is "1", PotrebanInit is set to 1
            ' on every Orderman row. Because this is inside the transaction, a failed save undoes
            ' it too.
            If chkKupac.Checked = True Then
                If GetSetting("Bratenex", "OM", "Orderman", "0") = "1" Then
                    strSQL = "UPDATE Orderman SET PotrebanInit=1"
                    objCmd.CommandText = strSQL
                    objCmd.ExecuteNonQuery()
                End If
            End If

            ' Maps the VAT radio buttons to the stored code: not liable 0, R1 1, R2 2, foreign
            ' partner 9. If none is checked the variable keeps its default of 0. Prikazi performs
            ' the reverse mapping.
            If rbNijePDV.Checked = True Then
                bytVrstaObveznika = 0
            ElseIf rbR1.Checked = True Then
                bytVrstaObveznika = 1
            ElseIf rbR2.Checked = True Then
                bytVrstaObveznika = 2
            ElseIf rbInozemniPartner.Checked = True Then
                bytVrstaObveznika = 9
            End If
            ' nudID = 0 selects the insert branch. Prazni and btnNoviUnos_Click put the form in
            ' that state.
            If nudID.Value = 0 Then 'NOVI PARTNER
                ' PROVJERITI SAMO DOK JE VISE BAZA U FIRMI
                If GetSetting("Bratenex", "OM", "ObavezanIDPartneraVanjski", "0") = "1" Then
                    ' Before inserting, checks that the external ID is not already used by any
                    ' partner. A new row has no ID yet to exclude.
                    dt = SelectResultThread("Select * from Adresar where IDPartneraVanjski =" & nudVanjskiID.Value)
                    If dt.Rows.Count > 0 Then
                        ' The transaction is already open at this point. It must be rolled back
                        ' before the early exit, or the connection would stay in a pending
                        ' transaction.
                        trans.Rollback()
                        poruka_radim(True, "", "")
                        DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3295, "IDPartneraVanjski već postoji u bazi podataka kod partnera ") & dt.Rows(0).Item("NazivTvrtke"), ml_string(560, "Adresar"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                        nudVanjskiID.Focus()
                        Exit Sub
                    End If
                End If

                ' Every text value has its single quotes doubled to stay inside the SQL string
                ' literal. PTT is written to both PTT and PTT2, and Promjena is set to 1. For
                ' example, a Rabat of 12.5 under a comma-decimal culture becomes the string
                ' "12,5", and Replace turns it into "12.5" for SQL. The trailing SELECT with
                ' SCOPE_IDENTITY() returns the identity created by this INSERT in the same batch.
                strSQL = "INSERT INTO Adresar (MB, PB, NazivTvrtke, Adresa, PTT, Grad, Drzava, KontaktOsoba, Tel1, Tel2, Tel3, Fax, Email, URL, Ziro1, Ziro2, Rabat, Odgoda, Kupac, Dobavljac, VrstaObveznika, UserOrg, DatumOrg, IDPartneraVanjski, Aktivan, RazlogNeaktivnosti,IDPartneraVanjski2, BrojUgovora,Promjena,PTT2,id_drzave,Eori) " & _
                         "VALUES ('" & Replace(txtMB.Text, "'", "''") & "','" & _
                                       Replace(Trim(txtPB.Text), "'", "''") & "','" & _
                                       Replace(txtNaziv.Text, "'", "''") & "','" & _
                                       Replace(txtAdresa.Text, "'", "''") & "','" & _
                                       Replace(txtPTT.Text, "'", "''") & "','" & _
                                       Replace(txtGrad.Text, "'", "''") & "','" & _
                                       Replace(txtDržava.Text, "'", "''") & "','" & _
                                       Replace(txtKontakt.Text, "'", "''") & "','" & _
                                       Replace(txtTel1.Text, "'", "''") & "','" & _
                                       Replace(txtTel2.Text, "'", "''") & "','" & _
                                       Replace(txtTel3.Text, "'", "''") & "','" & _
                                       Replace(txtFax.Text, "'", "''") & "','" & _
                                       Replace(txtEmail.Text, "'", "''") & "','" & _
                                       Replace(txtURL.Text, "'", "''") & "','" & _
                                       Replace(txtZiro1.Text, "'", "''") & "','" & _
                                       Replace(txtZiro2.Text, "'", "''") & "'," & _
                                       Replace(nudRabat.Value, ",", ".") & "," & _
                                       nudOdgoda.Value & "," & _
                                       IIf(chkKupac.Checked, 1, 0) & "," & _
                                       IIf(chkDobavljac.Checked, 1, 0) & "," & _
                                       bytVrstaObveznika & ",'" & _
                                       Replace(My.User.Name, "'", "''") & "','" & _
                                       Format(DateTime.Now, "yyyy-MM-dd HH:mm:ss") & "'," & _
                                       nudVanjskiID.Value & "," & _
                                       IIf(rbAktivanDA.Checked, 1, 0) & ",'" & _
                                         Replace(txtRazlogNeaktivnosti.Text, "'", "''") & "','" & _
                                                    Replace(txtVanjskiID2.Text, "'", "''") & "','" & _
                                                    Replace(txtBrojUgovora.Text, "'", "''") & "',1,'" & _
                                                    Replace(txtPTT.Text, "'", "''") & "'," & _
                                                    nudIDDrzave.Value & ",'" & _
                                                    Replace(txtEori.Text, "'", "''") & "'); " & _
                      "SELECT ID FROM Adresar WHERE (ID = SCOPE_IDENTITY())"

                objCmd.CommandText = strSQL
                ' ExecuteScalar reads the new ID. A non-zero decNoviID later tells the code after
                ' the commit that an insert happened.
                decNoviID = CDec(objCmd.ExecuteScalar)
                ' Dir returns an empty string when the named file does not exist. The
                ' AdresarEvidencijski sync therefore runs only when that file is absent from the
                ' mSmartOfficeTalvenor_Def folder.
                If Dir(mSmartOfficeTalvenor_Def & "\SO_srv.talvenor", vbNormal) = "" Then
                    ' Finds evidence rows of the default MT (DefMT setting, "0" when absent) with
                    ' the same trimmed OIB. Every match is updated in the loop. With no match, one
                    ' row is inserted under a new ID.
                    dt2 = SelectResultThread("Select ID from AdresarEvidencijski where MT=" & GetSetting("Bratenex", "OM", "DefMT", "0") & " and PB='" & Replace(Trim(txtPB.Text), "'", "''") & "'")
                    If dt2.Rows.Count > 0 Then
                        ' Each matching row gets the same values, so several evidence rows with
                        ' one OIB are kept identical. VanjskiID is written as a quoted string
                        ' here, unlike the numeric column in Adresar.
                        For j As Integer = 0 To dt2.Rows.Count - 1
                            strSQL = "UPDATE AdresarEvidencijski SET " & _
                                                   " MB='" & Replace(txtMB.Text, "'", "''") & "', " & _
                                                   " PB='" & Replace(Trim(txtPB.Text), "'", "''") & "', " & _
                                                   " Naziv='" & Replace(txtNaziv.Text, "'", "''") & "', " & _
                                                   " Adresa='" & Replace(txtAdresa.Text, "'", "''") & "'," & _
                                                   " PTT='" & Replace(txtPTT.Text, "'", "''") & "'," & _
                                                   " Grad='" & Replace(txtGrad.Text, "'", "''") & "', " & _
                                                   " VanjskiID='" & nudVanjskiID.Value & "'" & ", " & _
                                                   " PTT2='" & Replace(txtPTT.Text, "'", "''") & "'," & _
                                                   " Drzava='" & Replace(txtDržava.Text, "'", "''") & "'," & _
                                                   " id_drzave=" & nudIDDrzave.Value & "," & _
                                                   " Aktivno=" & IIf(rbAktivanDA.Checked, 1, 0) & _
                                                  " WHERE ID=" & dt2.Rows(j).Item("ID")
                            objCmd.CommandText = strSQL
                            objCmd.ExecuteNonQuery()
                        Next
                    Else
                        ' NoviIDEvidencijskog runs its own query on objCmd, so it overwrites
                        ' CommandText. The next statement therefore has to be assigned afterwards,
                        ' as it is here.
                        Dim lngNoviID As Long = NoviIDEvidencijskog(objCmd)
                        ' IDENTITY_INSERT is switched on so the explicit ID from
                        ' NoviIDEvidencijskog can go into the identity column, and switched off in
                        ' the same batch. The MT value is built as 0 + the DefMT text. VB converts
                        ' that text to a number, so "7" gives 7. A non-numeric setting throws,
                        ' which reaches the outer Catch and rolls everything back.
                        strSQL = "SET IDENTITY_INSERT AdresarEvidencijski ON; " &
                                    "INSERT INTO AdresarEvidencijski (ID,MB,PB,Naziv,Adresa,PTT,Grad,MT,VanjskiID,PTT2,Drzava,id_drzave,Aktivno) " & _
                            "VALUES(" & lngNoviID & ",'" & _
                                    Replace(txtMB.Text, "'", "''") & "','" & _
                                    Replace(txtPB.Text, "'", "''") & "','" & _
                                    Replace(txtNaziv.Text, "'", "''") & "','" & _
                                    Replace(txtAdresa.Text, "'", "''") & "','" & _
                                    Replace(txtPTT.Text, "'", "''") & "','" & _
                                    Replace(txtGrad.Text, "'", "''") & "'," & _
                                    "" & 0 + GetSetting("Bratenex", "OM", "DefMT", "0") & "" & ",'" & _
                                    nudVanjskiID.Value & "','" & _
                                    Replace(txtPTT.Text, "'", "''") & "','" & _
                                    Replace(txtDržava.Text, "'", "''") & "'," & _
                                    nudIDDrzave.Value & "," & _
                                    IIf(rbAktivanDA.Checked, 1, 0) & ")" & _
                                    "; SET IDENTITY_INSERT AdresarEvidencijski OFF"
                        objCmd.CommandText = strSQL
                        objCmd.ExecuteNonQuery()
                    End If
                End If
            Else
                ' PROVJERITI SAMO DOK JE VISE BAZA U FIRMI
                If GetSetting("Bratenex", "OM", "ObavezanIDPartneraVanjski", "0") = "1" Then
                    ' The edit branch repeats the external-ID check but leaves out its own row.
                    ' Keeping an unchanged external ID therefore never counts as a duplicate.
                    dt = SelectResultThread("Select * from Adresar where IDPartneraVanjski =" & nudVanjskiID.Value & " and ID <> " & nudID.Value)
                    If dt.Rows.Count > 0 Then
                        trans.Rollback()
                        poruka_radim(True, "", "")
                        DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3295, "IDPartneraVanjski već postoji u bazi podataka kod partnera ") & dt.Rows(0).Item("NazivTvrtke"), ml_string(560, "Adresar"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                        nudVanjskiID.Focus()
                        Exit Sub
                    End If
                End If


                ' The update stamps UserLast and DatumLast and leaves UserOrg and DatumOrg as they
                ' were at insert. PB goes in as typed here, while the evidence lookup and the
                ' insert branch use the trimmed value.
                strSQL = _
                    "Update Adresar SET MB = '" & Replace(txtMB.Text, "'", "''") & "', PB = '" & Replace(txtPB.Text, "'", "''") & "', " & _
                    "NazivTvrtke = '" & Replace(txtNaziv.Text, "'", "''") & "', " & _
                    "Adresa = '" & Replace(txtAdresa.Text, "'", "''") & "', PTT = '" & Replace(txtPTT.Text, "'", "''") & "', " & _
                    "Grad = '" & Replace(txtGrad.Text, "'", "''") & "', " & _
                    "Drzava = '" & Replace(txtDržava.Text, "'", "''") & "', KontaktOsoba = '" & Replace(txtKontakt.Text, "'", "''") & "', " & _
                    "Tel1 = '" & Replace(txtTel1.Text, "'", "''") & "', " & _
                    "Tel2 = '" & Replace(txtTel2.Text, "'", "''") & "', Tel3 = '" & Replace(txtTel3.Text, "'", "''") & "', " & _
                    "Fax = '" & Replace(txtFax.Text, "'", "''") & "', Email = '" & Replace(txtEmail.Text, "'", "''") & "', " & _
                    "URL = '" & Replace(txtURL.Text, "'", "''") & "', " & _
                    "Ziro1 = '" & Replace(txtZiro1.Text, "'", "''") & "', " & _
                    "Ziro2 = '" & Replace(txtZiro2.Text, "'", "''") & "', " & _
                    "Rabat = " & Replace(nudRabat.Value, ",", ".") & ", " & _
                    "Odgoda = " & nudOdgoda.Value & ", " & _
                    "Kupac = " & IIf(chkKupac.Checked, 1, 0) & ", " & _
                    "Dobavljac = " & IIf(chkDobavljac.Checked, 1, 0) & ", " & _
                    "VrstaObveznika = " & bytVrstaObveznika & ", " & _
                    "UserLast = '" & Replace(My.User.Name, "'", "''") & "', " & _
                    "DatumLast = '" & Format(DateTime.Now, "yyyy-MM-dd HH:mm:ss") & "', " & _
                    "IDPartneraVanjski = " & nudVanjskiID.Value & ", " & _
                    "Aktivan =" & IIf(rbAktivanDA.Checked, 1, 0) & ", " & _
                    "RazlogNeaktivnosti ='" & Replace(txtRazlogNeaktivnosti.Text, "'", "''") & "', " & _
                    "IDPartneraVanjski2 ='" & Replace(txtVanjskiID2.Text, "'", "''") & "', " & _
                    "BrojUgovora ='" & Replace(txtBrojUgovora.Text, "'", "''") & "', " & _
                    "PTT2='" & Replace(txtPTT.Text, "'", "''") & "', " & _
                    "id_drzave=" & nudIDDrzave.Value & ", " & _
                    "Promjena = 1 " & ", " & _
                    "Eori='" & Replace(txtEori.Text, "'", "''") & "' " & _
                    "WHERE ID = " & nudID.Value

                objCmd.CommandText = strSQL
                objCmd.ExecuteNonQuery()
                ' Same evidence sync as in the insert branch, with the same file condition. The
                ' lookup runs with the new OIB, so changing a partner's OIB leaves rows under the
                ' old OIB as they are.
                If Dir(mSmartOfficeTalvenor_Def & "\SO_srv.talvenor", vbNormal) = "" Then
                    dt2 = SelectResultThread("Select ID from AdresarEvidencijski where MT=" & GetSetting("Bratenex", "OM", "DefMT", "0") & " and PB='" & Replace(Trim(txtPB.Text), "'", "''") & "'")
                    If dt2.Rows.Count > 0 Then
                        For j As Integer = 0 To dt2.Rows.Count - 1
                            strSQL = "UPDATE AdresarEvidencijski SET " & _
                                           " MB='" & Replace(txtMB.Text, "'", "''") & "', " & _
                                           " PB='" & Replace(Trim(txtPB.Text), "'", "''") & "', " & _
                                           " Naziv='" & Replace(txtNaziv.Text, "'", "''") & "', " & _
                                           " Adresa='" & Replace(txtAdresa.Text, "'", "''") & "'," & _
                                           " PTT='" & Replace(txtPTT.Text, "'", "''") & "'," & _
                                           " Grad='" & Replace(txtGrad.Text, "'", "''") & "', " & _
                                           " VanjskiID='" & nudVanjskiID.Value & "'" & ", " & _
                                           " PTT2='" & Replace(txtPTT.Text, "'", "''") & "'," & _
                                           " Drzava='" & Replace(txtDržava.Text, "'", "''") & "'," & _
                                           " id_drzave=" & nudIDDrzave.Value & "," & _
                                           " Aktivno=" & IIf(rbAktivanDA.Checked, 1, 0) & _
                                          " WHERE ID=" & dt2.Rows(j).Item("ID")
                            objCmd.CommandText = strSQL
                            objCmd.ExecuteNonQuery()
                        Next
                    Else
                        ' As in the insert branch, the new evidence ID must be fetched before
                        ' CommandText is set, because the helper overwrites it.
                        Dim lngNoviID As Long = NoviIDEvidencijskog(objCmd)
                        strSQL = "SET IDENTITY_INSERT AdresarEvidencijski ON; " & _
                                 "INSERT INTO AdresarEvidencijski (ID,MB,PB,Naziv,Adresa,PTT,Grad,MT,VanjskiID,PTT2,Drzava,id_drzave,Aktivno) " & _
                            "VALUES(" & lngNoviID & ",'" & _
                                    Replace(txtMB.Text, "'", "''") & "','" & _
                                    Replace(txtPB.Text, "'", "''") & "','" & _
                                    Replace(txtNaziv.Text, "'", "''") & "','" & _
                                    Replace(txtAdresa.Text, "'", "''") & "','" & _
                                    Replace(txtPTT.Text, "'", "''") & "','" & _
                                    Replace(txtGrad.Text, "'", "''") & "'," & _
                                    "" & 0 + GetSetting("Bratenex", "OM", "DefMT", "0") & "" & ",'" & _
                                    nudVanjskiID.Value & "','" & _
                                    Replace(txtPTT.Text, "'", "''") & "','" & _
                                    Replace(txtDržava.Text, "'", "''") & "'," & _
                                    nudIDDrzave.Value & "," & _
                                    IIf(rbAktivanDA.Checked, 1, 0) & ")" & _
                                    "; SET IDENTITY_INSERT AdresarEvidencijski OFF"
                        objCmd.CommandText = strSQL
                        objCmd.ExecuteNonQuery()
                    End If
                End If
            End If

            ' Everything from the Orderman flag to the evidence rows becomes permanent together
            ' here. The steps after this line change only the form and the remote copies.
            trans.Commit()
            ' After an insert, nudID takes the new ID. A second press of Save then takes the
            ' update branch instead of inserting the partner again.
            If decNoviID <> 0 Then nudID.Value = decNoviID

            dt = Nothing

            lblID.Text = nudID.Value

            ' Reloading replaces the grid contents. The saved row has to be found again by its ID
            ' to select it.
            UcitajAdresar()

            Try
                ' Locating the saved row is best effort. Any error is swallowed, because the data
                ' has already been committed.
                If Me.dgAdresar.RowCount > 0 And IsNumeric(Me.lblID.Text) Then
                    For i As Integer = 0 To dgAdresar.RowCount - 1
                        ' ClearSelection and the new selection each raise SelectionChanged. With
                        ' nothing selected, that handler's SelectedRows(0) throws and the error is
                        ' swallowed there. The second call loads the saved partner again through
                        ' Prikazi.
                        If dgAdresar.Rows(i).Cells("ID").Value = lblID.Text Then
                            dgAdresar.ClearSelection()
                            dgAdresar.Rows(i).Selected = True
                            ' Keeps three rows above the saved partner visible. For example, a
                            ' match at row 10 scrolls so that row 7 is on top, while rows 0 to 2
                            ' scroll to the top.
                            If i >= 3 Then
                                dgAdresar.FirstDisplayedScrollingRowIndex = i - 3
                            Else
                                dgAdresar.FirstDisplayedScrollingRowIndex = 0
                            End If
                            Exit For
                        End If
                    Next
                End If
            Catch ex As Exception

            End Try

            poruka_radim(True, "", "")
            Poruka(ml_string(3296, "PODACI SPREMLJENI"))

            ' Runs only when the KopirajMaticnePodatke setting is "1". The copy happens after
            ' commit, so a failed copy is reported but does not undo the local save.
            If GetSetting("Bratenex", "OM", "KopirajMaticnePodatke", "0") = "1" Then
                poruka_radim(False, ml_string(3297, "AŽURIRAM UDALJENU LOKACIJU !"), "")
                If Not KopirajMaticnePodatkeUDrugeBaze(MaticniBrojevi.Adresar, CLng(nudID.Value)) Then
                    Poruka(ml_string(3298, "GREŠKA PRI SPREMANJU PODATAKA !"))
                Else
                    Poruka(ml_string(3299, "PODACI USPJEŠNO KOPIRANI NA UDALJENE LOKACIJE !"))
                End If
                poruka_radim(True, "", "")
            End If

            ' Focus moves to the New entry button so Enter can start the next partner.
            btnNoviUnos.Focus()

        Catch ex As Exception
            ' Reached on any error inside the main Try. The rollback undoes whatever part of the
            ' transaction had run, and the message shows the exception text for checking the data.
            trans.Rollback()
            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3300, "GREŠKA - PROVJERITE PODATKE !!!") & vbNewLine & ex.Message, ml_string(3301, "Spremanje adresara"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' The next ID of the default MT's evidence records (99, the MT in five digits, 000, then a
    ''' number one above the highest taken), read under a lock in the command's transaction.
    ''' </summary>
    Private Function NoviIDEvidencijskog(ByVal objCmd As SqlCommand) As Long
        ' Example: DefMT "7" gives sPrefiks "9900007", so the query searches 990000700000000000 to
        ' 990000700099999999. PadLeft only pads, so an MT of more than five digits lengthens the
        ' prefix instead of being cut.
        Dim sPrefiks As String = CStr(99) & GetSetting("Bratenex", "OM", "DefMT", "0").ToString.PadLeft(5, "0")
        ' MAX(ID) % 100000000 keeps the last eight digits of the highest ID in the range, e.g.
        ' 990000700000000041 gives 41. With no row in the range, ISNULL turns the NULL into 0. The
        ' caller's CommandText is overwritten here.
        objCmd.CommandText = "Select ISNULL(MAX(ID) % 100000000, 0) from AdresarEvidencijski WITH (UPDLOCK, HOLDLOCK) where ID BETWEEN " & sPrefiks & "00000000000 AND " & sPrefiks & "00099999999"
        ' Continuing the example, 41 + 1 = 42 is padded to "00000042", giving 990000700000000042.
        ' The first ID of an empty range ends in 00000001. The lock taken by the query lasts until
        ' the caller's transaction ends, which keeps a parallel save from reading the same
        ' maximum.
        Return CLng(sPrefiks & "000" & (CLng(objCmd.ExecuteScalar) + 1).ToString.PadLeft(8, "0"))
    End Function

    Private Sub frmAdresar_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F5 jumps to the name search box with its text selected. F8 reloads the full partner
        ' list.
        If e.KeyCode = Keys.F5 Then
            txtPretraga.Select(0, Len(txtPretraga.Text))
            txtPretraga.Focus()
        ElseIf e.KeyCode = Keys.F8 Then
            UcitajAdresar()
        End If
    End Sub

    ''' <summary>
    ''' The label text comes from ml_string, with "PIB:" as the fallback. The grid is filled before
    ''' any editing rights are decided.
    ''' </summary>
    Private Sub frmAdresar_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        lblOIB.Text = ml_string(15, "PIB:")
        UcitajAdresar()


        ' The Aplikacija setting defaults to "1" when it is absent. Unless it is set to something
        ' else, the form opens read-only, with Delete, Save and New entry disabled.
        If GetSetting("Bratenex", "OM", "Aplikacija", "1") = "1" Then
            btnBriši.Enabled = False
            btnSpremi.Enabled = False
            btnNoviUnos.Enabled = False
        End If


    End Sub

#End Region

#Region "Forme - dohvat i prikaz podataka"

#Region "Pretraga - Liste - Grid"
    ''' <summary>
    ''' Prefix search on the partner name: the typed text is followed by % in the LIKE. An empty box
    ''' matches every name, and a typed % or _ acts as a LIKE wildcard. The column setup is repeated
    ''' because rebinding the DataSource rebuilds the grid's columns.
    ''' </summary>
    Private Sub txtPretraga_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPretraga.TextChanged
        dgAdresar.DataSource = SelectResult("Select ID,NazivTvrtke from Adresar where NazivTvrtke like '" & Replace(txtPretraga.Text, "'", "''") & "%' order by NazivTvrtke", Nothing, True)
        dgAdresar.Columns(0).Visible = False
        dgAdresar.Columns(1).Width = 260
    End Sub

    ''' <summary>
    ''' Loads one Adresar row into the editors. Prikazi is called from the grid's Click and
    ''' SelectionChanged handlers.
    ''' </summary>
    Public Sub Prikazi(ByVal ID As Long)

        ' Clearing first means an ID that returns no row leaves a blank form with nudID 0, which a
        ' following save would treat as a new partner.
        Prazni()

        Try
            Dim dt As DataTable
            ' Any failure while filling the editors, such as a NULL in a column read without a
            ' guard, lands in the Catch. The fields filled so far keep their new values.
            dt = SelectResult("Select * from Adresar where ID=" & ID, Nothing, True)
            If dt.Rows.Count = 0 Then
                dt = Nothing
                Exit Sub
            End If

            ' nudID must be set so a later save takes the update branch for this row.
            nudID.Value = dt.Rows(0).Item("ID")
            ' MB and PB are assigned directly. A NULL in either column throws into the Catch,
            ' unlike the columns below that are prefixed with "".
            txtMB.Text = dt.Rows(0).Item("MB")
            txtPB.Text = dt.Rows(0).Item("PB")
            ' Concatenating "" with DBNull yields an empty string in VB, so these columns show
            ' NULL as blank text.
            txtNaziv.Text = "" & dt.Rows(0).Item("NazivTvrtke")
            txtAdresa.Text = "" & dt.Rows(0).Item("Adresa")
            ' PTT is the only text column guarded with IIf and IsDBNull instead of the "" prefix.
            ' Both give an empty box for NULL.
            txtPTT.Text = IIf(IsDBNull(dt.Rows(0).Item("PTT")), "", dt.Rows(0).Item("PTT"))
            txtGrad.Text = "" & dt.Rows(0).Item("Grad")
            txtDržava.Text = "" & dt.Rows(0).Item("Drzava")
            txtKontakt.Text = "" & dt.Rows(0).Item("KontaktOsoba")
            txtTel1.Text = "" & dt.Rows(0).Item("Tel1")
            txtTel2.Text = "" & dt.Rows(0).Item("Tel2")
            txtTel3.Text = "" & dt.Rows(0).Item("Tel3")
            txtFax.Text = "" & dt.Rows(0).Item("Fax")
            txtEmail.Text = "" & dt.Rows(0).Item("Email")
            txtURL.Text = "" & dt.Rows(0).Item("URL")
            txtZiro1.Text = "" & dt.Rows(0).Item("Ziro1")
            txtZiro2.Text = "" & dt.Rows(0).Item("Ziro2")
            ' NULL Rabat or Odgoda shows as 0. A non-NULL value outside the editor's Minimum and
            ' Maximum would throw into the Catch.
            nudRabat.Value = IIf(IsDBNull(dt.Rows(0).Item("Rabat")), 0, dt.Rows(0).Item("Rabat"))
            nudOdgoda.Value = IIf(IsDBNull(dt.Rows(0).Item("Odgoda")), 0, dt.Rows(0).Item("Odgoda"))
            chkKupac.Checked = dt.Rows(0).Item("Kupac")
            chkDobavljac.Checked = dt.Rows(0).Item("Dobavljac")
            ' Reverse of the mapping in btnSpremi_Click: NULL and 1 select R1, 2 selects R2, 9
            ' selects the foreign partner, and every other value, 0 included, selects not liable.
            If IsDBNull(dt.Rows(0).Item("VrstaObveznika")) Then
                rbR1.Checked = True
            ElseIf dt.Rows(0).Item("VrstaObveznika") = 1 Then
                rbR1.Checked = True
            ElseIf dt.Rows(0).Item("VrstaObveznika") = 2 Then
                rbR2.Checked = True
            ElseIf dt.Rows(0).Item("VrstaObveznika") = 9 Then
                rbInozemniPartner.Checked = True
            Else
                rbNijePDV.Checked = True
            End If
            ' Prefixing "0" turns NULL into "0", and otherwise prepends a zero that the numeric
            ' conversion drops. For example, 1234 becomes "01234" and then the value 1234.
            nudVanjskiID.Value = 0 & dt.Rows(0).Item("IDPartneraVanjski")
            ' Both radio buttons are set explicitly. Checking rbAktivanDA fires its handler, which
            ' clears and disables the inactivity reason.
            If dt.Rows(0).Item("Aktivan") = True Then
                rbAktivanDA.Checked = True
                rbAktivanNE.Checked = False
            Else
                rbAktivanDA.Checked = False
                rbAktivanNE.Checked = True
            End If
            ' The reason is loaded after the activity radio buttons on purpose. Loading it before
            ' them would let rbAktivanDA_CheckedChanged clear it again.
            txtRazlogNeaktivnosti.Text = dt.Rows(0).Item("RazlogNeaktivnosti")
            txtVanjskiID2.Text = dt.Rows(0).Item("IDPartneraVanjski2")
            txtBrojUgovora.Text = dt.Rows(0).Item("BrojUgovora")
            ' id_drzave is assigned without a NULL guard, so a NULL value ends in the Catch
            ' message.
            nudIDDrzave.Value = dt.Rows(0).Item("id_drzave")
            txtEori.Text = "" & dt.Rows(0).Item("Eori")


        Catch ex As Exception
            Poruka(ml_string(3303, "GREŠKA PRI PRIKAZU !"))
        End Try

    End Sub

    ''' <summary>
    ''' Puts the editors into the new-partner state: nudID 0, empty texts, zero numbers. The
    ''' activity radio buttons and the inactivity reason keep whatever the previous record left.
    ''' </summary>
    Public Sub Prazni()
        nudID.Value = 0
        txtMB.Text = Nothing
        txtPB.Text = Nothing
        txtNaziv.Text = Nothing
        txtAdresa.Text = Nothing
        txtPTT.Clear()
        txtGrad.Text = Nothing
        txtDržava.Text = Nothing
        txtKontakt.Text = Nothing
        txtTel1.Text = Nothing
        txtTel2.Text = Nothing
        txtTel3.Text = Nothing
        txtFax.Text = Nothing
        txtEmail.Text = Nothing
        txtURL.Text = Nothing
        txtZiro1.Text = Nothing
        txtZiro2.Text = Nothing
        nudRabat.Value = 0
        nudOdgoda.Value = 0
        chkKupac.Checked = False
        ' New partners start as suppliers, not customers, with R1 as the VAT type.
        chkDobavljac.Checked = True
        rbR1.Checked = True
        nudVanjskiID.Value = 0
        txtVanjskiID2.Text = Nothing
        txtBrojUgovora.Text = Nothing
        nudIDDrzave.Value = 0
        txtEori.Clear()
    End Sub


    Private Sub dgAdresar_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgAdresar.CellContentClick

    End Sub

    ''' <summary>
    ''' With no selected row, SelectedRows(0) throws and the empty Catch ignores the click.
    ''' </summary>
    Private Sub dgAdresar_Click(sender As Object, e As System.EventArgs) Handles dgAdresar.Click

        Try
            Prikazi(CLng(dgAdresar.SelectedRows(0).Cells.Item("ID").Value))
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Public, so other code can also start a new entry. lblID is cleared so it no longer names the
    ''' previous partner, and focus goes to the first field.
    ''' </summary>
    Public Sub btnNoviUnos_Click(sender As System.Object, e As System.EventArgs) Handles btnNoviUnos.Click

        If OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Exit Sub
        End If

        lblID.Text = ""

        Prazni()
        txtMB.Select(0, Len(txtMB.Text))
        txtMB.Focus()

    End Sub


#Region "Adresar - Naziv"
    ''' <summary>
    ''' Selecting the whole text on entry lets typing replace the old value. The other GotFocus
    ''' handlers below repeat this pattern.
    ''' </summary>
    Private Sub txtNaziv_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtNaziv.GotFocus
        txtNaziv.Select(0, Len(txtNaziv.Text))
        txtNaziv.Focus()
    End Sub

    Private Sub txtNaziv_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtNaziv.KeyDown
        ' Key code 13 is Enter. Sending a Tab moves focus to the next control in tab order, so
        ' Enter steps through the fields. The KeyDown handlers below do the same.
        If e.KeyCode = 13 Then
            SendKeys.Send("" & vbTab & "")
        End If
    End Sub

    ''' <summary>
    ''' An empty company name pulls the focus back with a message, so the field cannot be left blank
    ''' by tabbing away. btnSpremi_Click checks the same rule again.
    ''' </summary>
    Private Sub txtNaziv_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtNaziv.LostFocus
        If Len(txtNaziv.Text) = 0 Then
            Poruka(ml_string(3289, "UPIŠITE NAZIV TVRTKE !"))
            txtNaziv.Select(0, Len(txtNaziv.Text))
            txtNaziv.Focus()
            Exit Sub
        End If

    End Sub

    Private Sub txtNaziv_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtNaziv.TextChanged

    End Sub
#End Region

#Region "Adresar - Adresa"
    Private Sub txtAdresa_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtAdresa.GotFocus
        txtAdresa.Select(0, Len(txtAdresa.Text))
        txtAdresa.Focus()
    End Sub

    Private Sub txtAdresa_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtAdresa.KeyDown
        If e.KeyCode = 13 Then
            SendKeys.Send("" & vbTab & "")
        End If
    End Sub

    Private Sub txtAdresa_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtAdresa.LostFocus

    End Sub
#End Region

#Region "Adresar - Grad"
    Private Sub txtGrad_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtGrad.GotFocus
        txtGrad.Select(0, Len(txtGrad.Text))
        txtGrad.Focus()
    End Sub

    Private Sub txtGrad_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtGrad.KeyDown
        If e.KeyCode = 13 Then
            SendKeys.Send("" & vbTab & "")
        End If
    End Sub

    Private Sub txtGrad_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtGrad.LostFocus

    End Sub

    Private Sub txtGrad_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtGrad.TextChanged

    End Sub
#End Region

#Region "Adresar - Država"
    Private Sub txtDržava_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtDržava.GotFocus
        txtDržava.Select(0, Len(txtDržava.Text))
        txtDržava.Focus()
    End Sub

    Private Sub txtDržava_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtDržava.KeyDown
        If e.KeyCode = 13 Then
            SendKeys.Send("" & vbTab & "")
        End If
    End Sub

    Private Sub txtDržava_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtDržava.LostFocus

    End Sub

    Private Sub txtDržava_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtDržava.TextChanged

    End Sub
#End Region

#Region "Adresar - Kontaktna osoba"
    Private Sub txtKontakt_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtKontakt.GotFocus
        txtKontakt.Select(0, Len(txtKontakt.Text))
        txtKontakt.Focus()
    End Sub

    Private Sub txtKontakt_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtKontakt.KeyDown
        If e.KeyCode = 13 Then
            SendKeys.Send("" & vbTab & "")
        End If
    End Sub

    Private Sub txtKontakt_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtKontakt.LostFocus

    End Sub

    Private Sub txtKontakt_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtKontakt.TextChanged

    End Sub
#End Region

#Region "Adresar - Telefon 1"
    Private Sub txtTel1_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtTel1.GotFocus
        txtTel1.Select(0, Len(txtTel1.Text))
        txtTel1.Focus()
    End Sub

    Private Sub txtTel1_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtTel1.KeyDown
        If e.KeyCode = 13 Then
            SendKeys.Send("" & vbTab & "")
        End If
    End Sub

    Private Sub txtTel1_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtTel1.LostFocus

    End Sub

    Private Sub txtTel1_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtTel1.TextChanged

    End Sub
#End Region

#Region "Adresar - Telefon 2"
    Private Sub txtTel2_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtTel2.GotFocus
        txtTel2.Select(0, Len(txtTel2.Text))
        txtTel2.Focus()
    End Sub

    Private Sub txtTel2_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtTel2.KeyDown
        If e.KeyCode = 13 Then
            SendKeys.Send("" & vbTab & "")
        End If
    End Sub

    Private Sub txtTel2_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtTel2.LostFocus

    End Sub

    Private Sub txtTel2_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtTel2.TextChanged

    End Sub
#End Region

#Region "Adresar - Telefon 3"
    Private Sub txtTel3_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtTel3.GotFocus
        txtTel3.Select(0, Len(txtTel3.Text))
        txtTel3.Focus()
    End Sub

    Private Sub txtTel3_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtTel3.KeyDown
        If e.KeyCode = 13 Then
            SendKeys.Send("" & vbTab & "")
        End If
    End Sub

    Private Sub txtTel3_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtTel3.LostFocus

    End Sub

    Private Sub txtTel3_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtTel3.TextChanged

    End Sub
#End Region

#Region "Adresar - Fax"
    Private Sub txtFax_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtFax.GotFocus
        txtFax.Select(0, Len(txtFax.Text))
        txtFax.Focus()
    End Sub

    Private Sub txtFax_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtFax.KeyDown
        If e.KeyCode = 13 Then
            SendKeys.Send("" & vbTab & "")
        End If
    End Sub

    Private Sub txtFax_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtFax.LostFocus

    End Sub

    Private Sub txtFax_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtFax.TextChanged

    End Sub
#End Region

#Region "Adresar - Email"
    Private Sub txtEmail_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtEmail.GotFocus
        txtEmail.Select(0, Len(txtEmail.Text))
        txtEmail.Focus()
    End Sub

    Private Sub txtEmail_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtEmail.KeyDown
        If e.KeyCode = 13 Then
            SendKeys.Send("" & vbTab & "")
        End If
    End Sub

    Private Sub txtEmail_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtEmail.LostFocus

    End Sub

    Private Sub txtEmail_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtEmail.TextChanged

    End Sub
#End Region

#Region "Adresar - Web adresa"
    Private Sub txtURL_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtURL.GotFocus
        txtURL.Select(0, Len(txtURL.Text))
        txtURL.Focus()
    End Sub

    Private Sub txtURL_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtURL.KeyDown
        If e.KeyCode = 13 Then
            SendKeys.Send("" & vbTab & "")
        End If
    End Sub

    Private Sub txtURL_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtURL.LostFocus

    End Sub

    Private Sub txtURL_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtURL.TextChanged

    End Sub
#End Region

#Region "Adresar - Žiro-račun 1"
    Private Sub txtZiro1_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtZiro1.GotFocus
        txtZiro1.Select(0, Len(txtZiro1.Text))
        txtZiro1.Focus()
    End Sub

    Private Sub txtZiro1_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtZiro1.KeyDown
        If e.KeyCode = 13 Then
            SendKeys.Send("" & vbTab & "")
        End If
    End Sub

    Private Sub txtZiro1_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtZiro1.LostFocus

    End Sub

    Private Sub txtZiro1_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtZiro1.TextChanged

    End Sub
#End Region

#Region "Adresar - Žiro-račun 2"
    Private Sub txtZiro2_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtZiro2.GotFocus
        txtZiro2.Select(0, Len(txtZiro2.Text))
        txtZiro2.Focus()
    End Sub

    Private Sub txtZiro2_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtZiro2.KeyDown
        If e.KeyCode = 13 Then
            SendKeys.Send("" & vbTab & "")
        End If
    End Sub

    Private Sub txtZiro2_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtZiro2.LostFocus

    End Sub

    Private Sub txtZiro2_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtZiro2.TextChanged

    End Sub
#End Region

#Region "Adresar - Rabat"
    ''' <summary>
    ''' The numeric editors only select their text and do not call Focus, unlike the text boxes.
    ''' </summary>
    Private Sub nudRabat_GotFocus(sender As System.Object, e As System.EventArgs) Handles nudRabat.GotFocus
        nudRabat.Select(0, Len(nudRabat.Text))
    End Sub

    Private Sub nudRabat_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles nudRabat.KeyDown
        If e.KeyCode = 13 Then
            SendKeys.Send("" & vbTab & "")
        End If
    End Sub

    Private Sub nudRabat_LostFocus(sender As System.Object, e As System.EventArgs) Handles nudRabat.LostFocus

    End Sub

    Private Sub nudRabat_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudRabat.ValueChanged

    End Sub
#End Region

#Region "Adresar - Odgoda plaćanja"
    Private Sub nudOdgoda_GotFocus(sender As System.Object, e As System.EventArgs) Handles nudOdgoda.GotFocus
        nudOdgoda.Select(0, Len(nudOdgoda.Text))
    End Sub

    Private Sub nudOdgoda_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles nudOdgoda.KeyDown
        If e.KeyCode = 13 Then
            SendKeys.Send("" & vbTab & "")
        End If
    End Sub

    Private Sub nudOdgoda_LostFocus(sender As System.Object, e As System.EventArgs) Handles nudOdgoda.LostFocus

    End Sub

    Private Sub nudOdgoda_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudOdgoda.ValueChanged

    End Sub
#End Region

#Region "Adresar - Vrsta obveznika PDV-a"
    Private Sub rbR1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbR1.CheckedChanged

    End Sub

    Private Sub rbR1_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles rbR1.KeyDown
        If e.KeyCode = 13 Then
            SendKeys.Send("" & vbTab & "")
        End If
    End Sub

    Private Sub rbR2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbR2.CheckedChanged

    End Sub

    Private Sub rbR2_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles rbR2.KeyDown
        If e.KeyCode = 13 Then
            SendKeys.Send("" & vbTab & "")
        End If
    End Sub

    Private Sub rbNijePDV_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbNijePDV.CheckedChanged

    End Sub

    Private Sub rbNijePDV_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles rbNijePDV.KeyDown
        If e.KeyCode = 13 Then
            SendKeys.Send("" & vbTab & "")
        End If
    End Sub
#End Region

#Region "Adresar - Da li je partner kupac?"
    Private Sub chkKupac_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkKupac.CheckedChanged

    End Sub

    Private Sub chkKupac_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles chkKupac.KeyDown
        If e.KeyCode = 13 Then
            SendKeys.Send("" & vbTab & "")
        End If
    End Sub
#End Region

#Region "Adresar - Da li je partner dobavljač?"
    Private Sub chkDobavljac_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkDobavljac.CheckedChanged

    End Sub

    Private Sub chkDobavljac_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles chkDobavljac.KeyDown
        If e.KeyCode = 13 Then
            SendKeys.Send("" & vbTab & "")
        End If
    End Sub
#End Region

#Region "Adresar - Vanjski ID"
    Private Sub nudVanjskiID_GotFocus(sender As System.Object, e As System.EventArgs) Handles nudVanjskiID.GotFocus
        nudVanjskiID.Select(0, Len(nudVanjskiID.Text))
    End Sub

    Private Sub nudVanjskiID_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles nudVanjskiID.KeyDown
        If e.KeyCode = 13 Then
            SendKeys.Send("" & vbTab & "")
        End If
    End Sub

    Private Sub nudVanjskiID_LostFocus(sender As System.Object, e As System.EventArgs) Handles nudVanjskiID.LostFocus

    End Sub

    Private Sub nudVanjskiID_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudVanjskiID.ValueChanged

    End Sub
#End Region
#End Region
#End Region

#Region "Forme - brisanje i obrada podataka"
    ''' <summary>
    ''' Deletes the partner whose ID is in nudID. The guards run in the same order as for saving:
    ''' main database, then right 18, then a confirmation.
    ''' </summary>
    Private Sub btnBriši_Click(sender As System.Object, e As System.EventArgs) Handles btnBriši.Click

        If OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Exit Sub
        End If
        ' Delete takes the right to change a partner (18), as save does for a saved one.
        If Not DozvolaOK(18, gUserID, True) Then
            Exit Sub
        End If

        If XtraMessageBox.Show(ml_string(3304, "Jeste li sigurni da želite obrisati partnera/kupca ?"), ml_string(560, "Adresar"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Exit Sub

        ' lblID is cleared before the delete, so it no longer names the removed row.
        lblID.Text = ""

        Dim strSQL As String = ""
        Dim objCmd As New SqlCommand(strSQL, myConnection)
        Try

            ' The DELETE runs on its own, outside any transaction. It does not touch
            ' AdresarEvidencijski or the other databases that a save may copy to.
            strSQL = " DELETE from Adresar where ID = " & nudID.Value
            objCmd.CommandText = strSQL
            objCmd.ExecuteNonQuery()

            UcitajAdresar()
            Poruka(ml_string(3305, "PODACI PARTNERA/KUPCA OBRISANI !"))

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3306, "GREŠKA PRI BRISANJU PARTNERA/KUPCA !"), ml_string(560, "Adresar"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub
#End Region

#Region "Adresar - status aktivnosti partnera"
    ''' <summary>
    ''' Only the button that became checked acts, since each handler tests its own Checked.
    ''' Switching to active also discards any typed reason.
    ''' </summary>
    Private Sub rbAktivanDA_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbAktivanDA.CheckedChanged
        If rbAktivanDA.Checked Then
            picAktivan.Visible = True
            picNeaktivan.Visible = False
            txtRazlogNeaktivnosti.Clear()
            txtRazlogNeaktivnosti.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Switching to inactive enables the reason box but keeps its text, so a reason typed earlier
    ''' survives going back and forth.
    ''' </summary>
    Private Sub rbAktivanNE_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbAktivanNE.CheckedChanged
        If rbAktivanNE.Checked Then
            picAktivan.Visible = False
            picNeaktivan.Visible = True
            txtRazlogNeaktivnosti.Enabled = True
        End If

    End Sub


#End Region

    ''' <summary>
    ''' Keeps the editors in step with the grid for keyboard navigation as well as clicks. When
    ''' nothing is selected, the exception is ignored.
    ''' </summary>
    Private Sub dgAdresar_SelectionChanged(sender As System.Object, e As System.EventArgs) Handles dgAdresar.SelectionChanged
        Try
            Prikazi(CLng(dgAdresar.SelectedRows(0).Cells.Item("ID").Value))
        Catch ex As Exception
        End Try
    End Sub

#Region "Adresar - Vanjski ID 2"
    Private Sub txtVanjskiID2_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtVanjskiID2.GotFocus
        txtVanjskiID2.Select(0, Len(txtVanjskiID2.Text))
        txtVanjskiID2.Focus()
    End Sub

    Private Sub txtVanjskiID2_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtVanjskiID2.KeyDown
        If e.KeyCode = 13 Then
            SendKeys.Send("" & vbTab & "")
        End If
    End Sub

    Private Sub txtVanjskiID2_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtVanjskiID2.LostFocus

    End Sub

    Private Sub txtVanjskiID2_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtVanjskiID2.TextChanged

    End Sub
#End Region

#Region "Adresar - status aktivnosti partnera - razlog neaktivnosti"
    Private Sub rbAktivanDA_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles rbAktivanDA.KeyDown
        If e.KeyCode = 13 Then
            SendKeys.Send("" & vbTab & "")
        End If
    End Sub

    Private Sub rbAktivanNE_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles rbAktivanNE.KeyDown
        If e.KeyCode = 13 Then
            SendKeys.Send("" & vbTab & "")
        End If
    End Sub

    Private Sub txtRazlogNeaktivnosti_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtRazlogNeaktivnosti.GotFocus
        txtRazlogNeaktivnosti.Select(0, Len(txtRazlogNeaktivnosti.Text))
        txtRazlogNeaktivnosti.Focus()
    End Sub

    Private Sub txtRazlogNeaktivnosti_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtRazlogNeaktivnosti.KeyDown
        If e.KeyCode = 13 Then
            SendKeys.Send("" & vbTab & "")
        End If
    End Sub

    Private Sub txtRazlogNeaktivnosti_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtRazlogNeaktivnosti.LostFocus

    End Sub

    Private Sub txtRazlogNeaktivnosti_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtRazlogNeaktivnosti.TextChanged

    End Sub
#End Region

    Private Sub Label1_Click(sender As System.Object, e As System.EventArgs) Handles Label1.Click

    End Sub
    ''' <summary>
    ''' UcitajAdresar already shows its own error message, so this outer Try only guards the call.
    ''' </summary>
    Private Sub btnSviArtikli_Click(sender As System.Object, e As System.EventArgs) Handles btnSviArtikli.Click
        Try
            UcitajAdresar()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Fills the grid with every partner's ID and name, ordered by name, with the ID column hidden.
    ''' It is shared by Load, F8, the all-partners button, the emptied OIB search, and the code
    ''' after saving and deleting.
    ''' </summary>
    Private Sub UcitajAdresar()
        Try
            dgAdresar.DataSource = SelectResult("Select ID,NazivTvrtke from Adresar order by NazivTvrtke", Nothing, True)
            dgAdresar.Columns(0).Visible = False
            dgAdresar.Columns(1).Width = 260
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3307, "Greška pri učitavanju adresara."), ml_string(560, "Adresar"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#Region "Adresar - Matični broj"
    Private Sub txtMB_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtMB.GotFocus
        txtMB.Select(0, Len(txtMB.Text))
        txtMB.Focus()
    End Sub

    Private Sub txtMB_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtMB.KeyDown
        If e.KeyCode = 13 Then
            SendKeys.Send("" & vbTab & "")
        End If
    End Sub

    Private Sub txtMB_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtMB.LostFocus

    End Sub

    Private Sub txtMB_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtMB.TextChanged

    End Sub
#End Region

#Region "Adresar - PIB"
    Private Sub txtPB_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtPB.GotFocus
        txtPB.Select(0, Len(txtPB.Text))
        txtPB.Focus()
    End Sub

    Private Sub txtPB_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPB.KeyDown
        If e.KeyCode = 13 Then
            SendKeys.Send("" & vbTab & "")
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the company name: leaving the OIB empty shows a message and returns the focus.
    ''' </summary>
    Private Sub txtPB_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtPB.LostFocus
        If Len(txtPB.Text) = 0 Then
            Poruka(ml_string(3288, "UPIŠITE OIB !"))
            txtPB.SelectAll()
            txtPB.Focus()
            Exit Sub
        End If

    End Sub

    Private Sub txtPB_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPB.TextChanged

    End Sub
#End Region

#Region "Adresar - Broj ugovora"
    Private Sub txtBrojUgovora_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtBrojUgovora.GotFocus
        txtBrojUgovora.Select(0, Len(txtBrojUgovora.Text))
        txtBrojUgovora.Focus()
    End Sub

    Private Sub txtBrojUgovora_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtBrojUgovora.KeyDown
        If e.KeyCode = 13 Then
            SendKeys.Send("" & vbTab & "")
        End If
    End Sub

    Private Sub txtBrojUgovora_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtBrojUgovora.LostFocus

    End Sub

    Private Sub txtBrojUgovora_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtBrojUgovora.TextChanged

    End Sub
#End Region

    Private Sub Label20_Click(sender As System.Object, e As System.EventArgs) Handles Label20.Click

    End Sub


    Private Sub Label7_Click(sender As System.Object, e As System.EventArgs) Handles Label7.Click

    End Sub

    Private Sub Label6_Click(sender As System.Object, e As System.EventArgs) Handles Label6.Click

    End Sub

    Private Sub Label5_Click(sender As System.Object, e As System.EventArgs) Handles Label5.Click

    End Sub

    Private Sub Label4_Click(sender As System.Object, e As System.EventArgs) Handles Label4.Click

    End Sub

    Private Sub lblOIB_Click(sender As System.Object, e As System.EventArgs) Handles lblOIB.Click

    End Sub

    Private Sub Label2_Click(sender As System.Object, e As System.EventArgs) Handles Label2.Click

    End Sub

#Region "Adresar - Poštanski broj"
    Private Sub txtPTT_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtPTT.GotFocus
        txtPTT.Select(0, Len(txtPTT.Text))
        txtPTT.Focus()
    End Sub

    Private Sub txtPTT_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPTT.KeyDown
        If e.KeyCode = 13 Then
            SendKeys.Send("" & vbTab & "")
        End If
    End Sub

    Private Sub txtPTT_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtPTT.LostFocus

    End Sub

    Private Sub txtPTT_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPTT.TextChanged

    End Sub
#End Region

    ''' <summary>
    ''' Unlike the name search, an emptied OIB box goes through UcitajAdresar. Any other text is a
    ''' prefix match on PB.
    ''' </summary>
    Private Sub txtPretragaOIB_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPretragaOIB.TextChanged
        If txtPretragaOIB.Text = "" Then
            UcitajAdresar()
            Exit Sub
        End If

        ' This path does not repeat the hiding and widening of columns done by the other list
        ' loaders.
        dgAdresar.DataSource = SelectResult("Select ID,NazivTvrtke from Adresar where PB like '" & Replace(txtPretragaOIB.Text, "'", "''") & "%' order by NazivTvrtke", Nothing, True)

    End Sub

    ''' <summary>
    ''' EORI is stored only in Adresar. The AdresarEvidencijski statements in btnSpremi_Click do not
    ''' carry it.
    ''' </summary>
    Private Sub txtEori_GotFocus(sender As Object, e As EventArgs) Handles txtEori.GotFocus
        txtEori.Select(0, Len(txtEori.Text))
        txtEori.Focus()
    End Sub

    Private Sub txtEori_KeyDown(sender As Object, e As KeyEventArgs) Handles txtEori.KeyDown
        If e.KeyCode = 13 Then
            SendKeys.Send("" & vbTab & "")
        End If
    End Sub
    Private Sub txtEori_LostFocus(sender As Object, e As EventArgs) Handles txtEori.LostFocus

    End Sub

    Private Sub txtEori_TextChanged(sender As Object, e As EventArgs) Handles txtEori.TextChanged

    End Sub
End Class
