' Saves one line of a return document (PovratG header, PovratS lines) from the form's fields when
' the save button is clicked. It first checks that the document type is allowed on this database,
' that the required fields are filled, that the user has permission and, unless a registry switch
' is set, that a fiscal day is open. A new document gets its header and first line inserted in one
' transaction, while an existing one inserts or updates a single line. After commit the form
' reloads the document and its lines, and NovaStavka clears the entry fields for the next line.
Imports System.Data.SqlClient
Partial Public Class frmPovratnicaTrg
	Inherits DevExpress.XtraEditors.XtraForm

    Private Sub btnSpremi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
        Else


            ' Validation stops at the first failing field and always sends focus back to the EAN
            ' box, where items are entered.
            If nudIDArtikla.Value = 0 Then
                Poruka(ml_string(3342, "ODABERITE ARTIKL"))
                txtEAN.Focus()
            ElseIf nudMPC.Value = 0 Then
                Poruka(ml_string(3343, "MPC NE MOŽE BITI NULA"))
                txtEAN.Focus()
            ElseIf nudKolicina.Value = 0 Then
                Poruka(ml_string(4546, "KOLIČINA NE MOŽE BITI NULA"))
                txtEAN.Focus()
            Else
                ' A zero header ID means the document has not been saved yet, so creating one
                ' checks a different DozvolaOK code than editing an existing one.
                If nudIDPov.Value = 0 Then
                    If Not DozvolaOK(94, gUserID, True) Then
                        Exit Sub
                    End If
                Else
                    If Not DozvolaOK(95, gUserID, True) Then
                        Exit Sub
                    End If
                End If


                ' The fiscal-day check runs only when the registry value is "0", which is also its
                ' default when the value is absent.
                If GetSetting("Bratenex", "OM", "Lorraren", "0") = "0" Then

                    If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                        Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                        Exit Sub
                    End If
                End If

                Dim CmdText As String = ""
                Dim _Command As New SqlCommand(CmdText, myConnection)
                Dim rsTemp As New DataTable
                Dim staroIDPov As Decimal = nudIDPov.Value
                Try

                    If nudIDPov.Value = 0 Then
                        ' The nudSpremanje flag is raised only for the PrikaziBrojDok call and
                        ' lowered right after it.
                        nudSpremanje = True
                        PrikaziBrojDok()
                        nudSpremanje = False

                        Dim tAlfa As Integer
                        ' Consignment and ordinary returns get different numbering digits here,
                        ' and their VrstaSkladista is "K" or "T" in the insert below.
                        If chkKonsignacija.Checked Then
                            tAlfa = 2
                        Else
                            tAlfa = 1
                        End If

                        ' The ID is built from five digits of the cost-centre value, two digits of
                        ' the year, the type digit and ten digits of the number. For example, cost
                        ' centre 12, a year ending in 24, type 1 and number 37 give
                        ' "000122410000000037", which is 122410000000037.
                        Dim _ID As Long = CLng(cboMT.SelectedValue.ToString.PadLeft(5, "0") & Mid(nudGodina.Value, 3, 2).PadLeft(2, "0") & tAlfa & nudBroj.Value.ToString.PadLeft(10, "0"))

                        ' The header and its first line share one transaction, so a failed line
                        ' insert also rolls back the header. IDENTITY_INSERT is switched on so the
                        ' computed ID can be written into the identity column.
                        CmdText = "SET IDENTITY_INSERT PovratG ON; INSERT INTO PovratG (ID, MT, Godina, BrojPovrata, Datum, PartnerID, Napomena, Zakljuceno, Storno, VrstaSkladista, UserOrg, DatumOrg, Z, ExportZaklj, ExportStorno)  VALUES (" & _ID & "," & cboMT.SelectedValue & "," & nudGodina.Value & "," & nudBroj.Value & ",'" & Format(dtpDatum.Value, "yyyy-MM-dd ") & Format(Date.Now, "HH:mm:ss") & "'," & cboDobavljac.SelectedValue & ",@Napomena,0,0,'" & IIf(chkKonsignacija.Checked, "K", "T") & "','" & My.User.Name & "','" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & ZBO_Z(cboMT.SelectedValue) & ",0,0); SET IDENTITY_INSERT PovratG OFF"

                        Dim myTrans As SqlTransaction = myConnection.BeginTransaction
                        _Command.Transaction = myTrans
                        _Command.CommandText = CmdText
                        _Command.Parameters.AddWithValue("@Napomena", txtNapomena.Text)
                        _Command.ExecuteNonQuery()

                        nudIDPov.Value = _ID

                        'Insert u stavke
                        CmdText = "INSERT INTO PovratS (IDGlave, BrStavke, IDArtikla, Kolicina, NC, Marza, MarzaIznos, PDVID, PDVStopa, PDVIznos, Ambalaza, MPC, EAN, KolicinaNesukladno) VALUES (" & nudIDPov.Value & "," & nudRB.Value & "," & nudIDArtikla.Value & "," & Replace(nudKolicina.Value, ",", ".") & "," & Replace(nudNC.Value, ",", ".") & "," & Replace(nudMarzaP.Value, ",", ".") & "," & Replace(nudMarza.Value, ",", ".") & "," & nudPDVID.Value & "," & Replace(nudPDVP.Value, ",", ".") & "," & Replace(nudPDV.Value, ",", ".") & "," & Replace(nudAmbalaza.Value, ",", ".") & "," & Replace(nudMPC.Value, ",", ".") & ",@EAN," & Replace(nudNesukladno.Value, ",", ".") & ")"

                        _Command.CommandText = CmdText
                        _Command.Parameters.AddWithValue("@EAN", txtEAN.Text)
                        _Command.ExecuteNonQuery()

                        ' The grid row count is stored before the grids are reloaded.
                        nudGridIndex.Value = dgvPovrat.Rows.Count

                    Else

                        ' The line is looked up by header ID and line number to decide between
                        ' inserting and updating it.
                        rsTemp = SelectResult("Select * from PovratS where IDGlave=" & nudIDPov.Value & " and BrStavke=" & nudRB.Value, Nothing, True)
                        If rsTemp.Rows.Count = 0 Then
                            'Insert u stavke
                            CmdText = "INSERT INTO PovratS (IDGlave, BrStavke, IDArtikla, Kolicina, NC, Marza, MarzaIznos, PDVID, PDVStopa, PDVIznos, Ambalaza, MPC, EAN, KolicinaNesukladno) VALUES (" & nudIDPov.Value & "," & nudRB.Value & "," & nudIDArtikla.Value & "," & Replace(nudKolicina.Value, ",", ".") & "," & Replace(nudNC.Value, ",", ".") & "," & Replace(nudMarzaP.Value, ",", ".") & "," & Replace(nudMarza.Value, ",", ".") & "," & nudPDVID.Value & "," & Replace(nudPDVP.Value, ",", ".") & "," & Replace(nudPDV.Value, ",", ".") & "," & Replace(nudAmbalaza.Value, ",", ".") & "," & Replace(nudMPC.Value, ",", ".") & ",@EAN," & Replace(nudNesukladno.Value, ",", ".") & ")"

                            nudGridIndex.Value = dgvPovrat.Rows.Count
                        Else
                            'Update u stavke
                            CmdText = "UPDATE PovratS SET Kolicina = " & Replace(nudKolicina.Value, ",", ".") & ",KolicinaNesukladno = " & Replace(nudNesukladno.Value, ",", ".") & ",NC = " & Replace(nudNC.Value, ",", ".") & ",Marza = " & Replace(nudMarzaP.Value, ",", ".") & ",MarzaIznos = " & Replace(nudMarza.Value, ",", ".") & ",PDVID = " & nudPDVID.Value & ",PDVStopa = " & Replace(nudPDVP.Value, ",", ".") & ",PDVIznos = " & Replace(nudPDV.Value, ",", ".") & ",Ambalaza = " & Replace(nudAmbalaza.Value, ",", ".") & ",MPC = " & Replace(nudMPC.Value, ",", ".") & ",EAN = @EAN WHERE IDGlave = " & nudIDPov.Value & " AND BrStavke = " & nudRB.Value
                        End If

                        Dim myTrans As SqlTransaction = myConnection.BeginTransaction
                        _Command.Transaction = myTrans
                        _Command.CommandText = CmdText
                        _Command.Parameters.AddWithValue("@EAN", txtEAN.Text)
                        _Command.ExecuteNonQuery()
                    End If

                    ' Both branches have set the command's transaction by this point, so this
                    ' single commit covers either path.
                    _Command.Transaction.Commit()
                    PrikaziPovrat()
                    PrikaziStavke()
                    NovaStavka()
                    txtEAN.Select()
                Catch ex As Exception
                    ' There is a transaction only if BeginTransaction has run. A failure before
                    ' that, for example in SelectResult or PrikaziBrojDok, skips the rollback and
                    ' leaves the ID unchanged.
                    If _Command.Transaction IsNot Nothing Then
                        _Command.Transaction.Rollback()
                        nudIDPov.Value = staroIDPov
                    End If
                    DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbCrLf & ex.Message, ml_string(4929, "SPREMANJE POVRATNICE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the item fields after a save. PDVID goes back to 1 rather than 0, and the EAN box is
    ''' enabled again for the next entry.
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
        nudNesukladno.Value = 0
        txtEAN.Enabled = True

    End Sub


End Class
