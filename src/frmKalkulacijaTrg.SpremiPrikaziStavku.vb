' Saves and displays one line item of the trade calculation form. The save handler stops unless
' the selected MT's database allows "KALK_TRG", the user has the right permission, and a supplier
' is chosen. It then checks the retail price (MPC) against other suppliers and hands the write to
' SpremiStavku or SpremiStavku2. Both the save and PrikaziStavku pick their path the same way: the
' per-MT MT_PRIMKAKALKULACIJA flag when the database has remote connections, otherwise the local
' "PrimkaKalkulacija" registry setting. PrikaziStavku copies the selected grid row into the
' editors and ends by calling PrethodnaKalk.
Partial Public Class frmKalkulacijaTrg
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Validation and the MPC check run on every click, but a save method is called only while
    ''' btnZakljuci is enabled, so with that button disabled nothing is written.
    ''' </summary>
    Private Sub btnSpremi_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSpremi.Click

        ' Only continues when the database allows document type "KALK_TRG" for the MT selected in
        ' cboMT; otherwise a message is shown and the handler returns.
        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "KALK_TRG") Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!")) : Application.DoEvents()
            Exit Sub
        End If
        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "KALK_TRG") Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!")) : Application.DoEvents()
            Exit Sub
        End If

        ' A zero document ID marks a calculation not yet stored, so permission code 54 is checked
        ' for a new document and 55 for an existing one; a refused permission ends the handler.
        Dim bNovi As Boolean = nudIDKalk.Value = 0

        If bNovi Then
            If Not DozvolaOK(54, gUserID, True) Then
                Exit Sub
            End If
        Else
            If Not DozvolaOK(55, gUserID, True) Then
                Exit Sub
            End If
        End If

        ' No save can proceed without a supplier; the activity check below runs only for an Int64
        ' value that is not zero, and only while btnZakljuci is enabled.
        If cboDobavljac.SelectedValue = Nothing Then
            Poruka(ml_string(3951, "ODABERITE DOBAVLJAČA"))
            Exit Sub
        Else
            If TypeOf cboDobavljac.SelectedValue Is Int64 Then
                If btnZakljuci.Enabled = True _
                    And cboDobavljac.SelectedValue <> 0 Then
                    ' 24.01.2014 PROVJERA AKTIVNOST DOBAVLJAČA ZA NOVI DOKUMENT
                    If Not ProvjeriPartnera(CType(cboDobavljac.SelectedValue, Int64), True) Then
                        ' An inactive supplier is rejected: the selection is reset to 0 and the
                        ' combo gets focus, so the user has to pick again before the next save.
                        DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4279, "Odabrani dobavljač nije aktivan!"), ml_string(4280, "Provjera dobavljača"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                        cboDobavljac.SelectedValue = 0
                        cboDobavljac.Focus()
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' Provjeri_MPC only shows messages and never stops the save that follows.
        Provjeri_MPC()
        ' With remote connections, the MT's MT_PRIMKAKALKULACIJA flag decides the writer;
        ' otherwise a registry value of "1" for PrimkaKalkulacija selects SpremiStavku2. Any other
        ' value, including the default "0", selects SpremiStavku.
        If OvaBaza.ImaUdaljeneKonekcije Then
            ' ZAPISIVANJE U DATOTEKU => ODLAZI NA CENTRALNI SERVER
            If DictPostavkeRadaMT(cboMT.SelectedValue).MT_PRIMKAKALKULACIJA Then
                If btnZakljuci.Enabled = True Then
                    SpremiStavku2()
                End If
            Else
                ' PREGLEDAVANJE SQL BAZA => U ODNOSU NA AKTIVNI MT
                If btnZakljuci.Enabled = True Then
                    SpremiStavku()
                End If
            End If
        Else
            ' PREGLEDAVANJE SQL BAZA => U ODNOSU NA AKTIVNI MT
            If GetSetting("Bratenex", "OM", "PrimkaKalkulacija", "0") = "1" Then
                If btnZakljuci.Enabled = True Then
                    SpremiStavku2()
                End If
            Else
                If btnZakljuci.Enabled = True Then
                    SpremiStavku()
                End If
            End If
        End If

        ' Cleared after every click, including clicks where nothing was saved.
        lblNazivArtikla.Text = Nothing
    End Sub

    ''' <summary>
    ''' Warns when another supplier's latest closed calculation sells this article at a different
    ''' MPC. For each other supplier that has ever had the article in a calculation, it takes that
    ''' supplier's most recently closed, non-cancelled calculation on the selected MT, valid on or
    ''' before the cutoff date. It compares that calculation's MPC with nudMPC. Example: suppliers 5
    ''' and 9 have the article and 5 is selected, so only 9 is checked; an MPC of 12.50 there
    ''' against 12.99 entered shows one message.
    ''' </summary>
    Private Sub Provjeri_MPC()

        Dim DT_DOB_KALK As New DataTable
        Dim DT_DOB_KALK_ZAKLJUCENO As New DataTable
        Dim DT_DOB_KALK_ZAKLJUCENO_S As New DataTable
        Dim DT_DOB As New DataTable

        ' The cutoff date comes from the DefMT registry setting, not from cboMT, and is sent to
        ' SQL as yyyy-MM-dd.
        Dim datum As DateTime = ZBO_Datum(GetSetting("Bratenex", "OM", "DefMT", "0"))
        Dim DobNaziv As String = ""
        ' GROUP BY returns each other supplier once; the currently selected supplier is excluded.
        DT_DOB_KALK = SelectResult(" SELECT KalkulacijeG.Dobavljac " & _
                                   " FROM KalkulacijeG INNER JOIN " & _
                                   " KalkulacijeS ON KalkulacijeG.ID = KalkulacijeS.ID " & _
                                   " WHERE KalkulacijeS.IDArtikla = " & nudIDArtikla.Value & _
                                   " AND KalkulacijeG.Dobavljac <> " & cboDobavljac.SelectedValue &
                                   " GROUP BY KalkulacijeG.Dobavljac ", Nothing, True)
        If DT_DOB_KALK.Rows.Count > 0 Then
            For i As Integer = 0 To DT_DOB_KALK.Rows.Count - 1
                ' The supplier name is for the message only; a missing adresar row falls back to a
                ' label with the raw ID.
                DT_DOB = SelectResult(" select NazivTvrtke from adresar where id = " & DT_DOB_KALK.Rows(i)("Dobavljac"), Nothing, True)
                If DT_DOB.Rows.Count > 0 Then
                    DobNaziv = DT_DOB.Rows(0)("NazivTvrtke")
                Else
                    DobNaziv = ml_string(4281, "DOBAVLJAČ NEPOZNAT, ID: ") & DT_DOB_KALK.Rows(i)("Dobavljac")
                End If
                ' Sorting by DatumZaklj descending makes Rows(0) the most recently closed
                ' calculation that matches.
                DT_DOB_KALK_ZAKLJUCENO = SelectResult(" SELECT  KalkulacijeG.ID " & _
                                                      " FROM KalkulacijeG INNER JOIN " & _
                                                      " KalkulacijeS ON KalkulacijeG.ID = KalkulacijeS.ID " & _
                                                      " WHERE KalkulacijeS.IDArtikla = " & nudIDArtikla.Value & _
                                                      " And KalkulacijeG.Dobavljac = " & DT_DOB_KALK.Rows(i)("Dobavljac") & _
                                                      " And KalkulacijeG.MT = " & cboMT.SelectedValue & _
                                                      " and KalkulacijeG.Zakljuceno=1 and KalkulacijeG.Storno=0" & _
                                                      " and KalkulacijeG.VrijediOd <='" & Format(datum, "yyyy-MM-dd") & "' ORDER BY KalkulacijeG.DatumZaklj DESC", Nothing, True)
                If DT_DOB_KALK_ZAKLJUCENO.Rows.Count > 0 Then
                    If Not IsDBNull(DT_DOB_KALK_ZAKLJUCENO.Rows(0)("ID")) Then
                        ' Fetches the number and MPC of that calculation's line for this article;
                        ' only the first row returned is compared.
                        DT_DOB_KALK_ZAKLJUCENO_S = SelectResult(" SELECT KalkulacijeG.Broj, KalkulacijeS.MPC " & _
                                                                " FROM KalkulacijeG INNER JOIN " & _
                                                                " KalkulacijeS ON KalkulacijeG.ID = KalkulacijeS.ID " & _
                                                                " WHERE KalkulacijeG.ID = " & DT_DOB_KALK_ZAKLJUCENO.Rows(0)("ID") & _
                                                                " And KalkulacijeS.IDArtikla = " & nudIDArtikla.Value, Nothing, True)
                        ' A separate message box appears for each supplier whose MPC differs, so
                        ' several suppliers can produce several messages in a row.
                        If nudMPC.Value <> DT_DOB_KALK_ZAKLJUCENO_S.Rows(0)("MPC") Then
                            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4282, "Za odabrani artikl postoji različita MPC.") & vbNewLine & _
                                                                       vbNewLine & _
                                                                       ml_string(4283, "Artikl: ") & lblNazivArtikla.Text & vbNewLine & _
                                                                       "EAN: " & txtEAN.Text & vbNewLine & _
                                                                       ml_string(4284, "Dobavljač: ") & DobNaziv & vbNewLine & _
                                                                       ml_string(4285, "Kalkulacija: ") & DT_DOB_KALK_ZAKLJUCENO_S.Rows(0)("Broj") & vbNewLine & _
                                                                       ml_string(4286, "Cijena: ") & DT_DOB_KALK_ZAKLJUCENO_S.Rows(0)("MPC"), "Kalkulacija", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Loads the first selected grid row into the editors. Any exception, such as no selected row
    ''' or an empty cell, is reported as a message, and any fields already filled stay filled.
    ''' </summary>
    Private Sub PrikaziStavku()
        Try
            Dim Novi As Boolean = False
            Dim dt As DataTable
            ' EAN choice: the first row with GlavniEAN set wins; otherwise the first row is used.
            ' Rows [A false, B true] give B, and [A false, C false] give A. With no EAN rows at
            ' all, txtEAN keeps its previous text.
            dt = SelectResult("Select * from EAN where IDArtikla=" & dgvKalkulacija.SelectedRows.Item(0).Cells("IDArtikla").Value, Nothing, True)
            If dt.Rows.Count > 0 Then
                For i As Integer = 0 To dt.Rows.Count - 1
                    If dt.Rows(i)("GlavniEAN") = True Then
                        txtEAN.Text = dt.Rows(i)("EAN")
                        Novi = True
                        Exit For
                    Else
                        Novi = False
                    End If
                Next
                If Not Novi Then txtEAN.Text = dt.Rows(0)("EAN")

            End If


            ' The line number and article ID set here are also the keys of the PrimkeS lookup
            ' below, so they must be filled before it.
            nudRB.Value = dgvKalkulacija.SelectedRows.Item(0).Cells("RB").Value

            nudIDArtikla.Value = dgvKalkulacija.SelectedRows.Item(0).Cells("IDArtikla").Value
            lblNazivArtikla.Text = dgvKalkulacija.SelectedRows.Item(0).Cells("Naziv").Value
            nudFakturna.Value = dgvKalkulacija.SelectedRows.Item(0).Cells("FakturnaCijena").Value
            nudRbtPosto.Value = dgvKalkulacija.SelectedRows.Item(0).Cells("RbtOsnovni_P").Value
            nudRabatOsnovni.Value = dgvKalkulacija.SelectedRows.Item(0).Cells("RbtOsnovni_KN").Value
            nudRbtPostoDod1.Value = dgvKalkulacija.SelectedRows.Item(0).Cells("RbtDodatni1_P").Value
            nudRabatDodatni1.Value = dgvKalkulacija.SelectedRows.Item(0).Cells("RbtDodatni1_KN").Value
            nudRbtPostoDod2.Value = dgvKalkulacija.SelectedRows.Item(0).Cells("RbtDodatni2_P").Value
            nudRabatDodatni2.Value = dgvKalkulacija.SelectedRows.Item(0).Cells("RbtDodatni2_KN").Value
            nudRbtPostoDod3.Value = dgvKalkulacija.SelectedRows.Item(0).Cells("RbtDodatni3_P").Value
            nudRabatDodatni3.Value = dgvKalkulacija.SelectedRows.Item(0).Cells("RbtDodatni3_KN").Value
            nudRbtPostoDod4.Value = dgvKalkulacija.SelectedRows.Item(0).Cells("RbtDodatni4_P").Value
            nudRabatDodatni4.Value = dgvKalkulacija.SelectedRows.Item(0).Cells("RbtDodatni4_KN").Value
            nudRbtPostoDod5.Value = dgvKalkulacija.SelectedRows.Item(0).Cells("RbtDodatni5_P").Value
            nudRabatDodatni5.Value = dgvKalkulacija.SelectedRows.Item(0).Cells("RbtDodatni5_KN").Value
            nudRbtUkP.Value = dgvKalkulacija.SelectedRows.Item(0).Cells("UkupniRabat_P").Value
            nudRbtUk.Value = dgvKalkulacija.SelectedRows.Item(0).Cells("UkupniRabat_KN").Value
            nudNC.Value = dgvKalkulacija.SelectedRows.Item(0).Cells("NC").Value
            nudMarzaPosto.Value = dgvKalkulacija.SelectedRows.Item(0).Cells("Marza_P").Value
            nudMarza.Value = dgvKalkulacija.SelectedRows.Item(0).Cells("Marza_KN").Value
            nudPDVPosto.Value = dgvKalkulacija.SelectedRows.Item(0).Cells("PDV_P").Value
            nudPorez.Value = dgvKalkulacija.SelectedRows.Item(0).Cells("PDV_KN").Value
            nudAmbalaza.Value = dgvKalkulacija.SelectedRows.Item(0).Cells("Ambalaza").Value
            nudMPC.Value = dgvKalkulacija.SelectedRows.Item(0).Cells("MPC").Value
            chkRbtZbroj.Checked = dgvKalkulacija.SelectedRows.Item(0).Cells("RbtZbroj").Value

            ' Quantity is copied last among the grid values.
            nudKolicina.Value = dgvKalkulacija.SelectedRows.Item(0).Cells("Kolicina").Value

            ' Same branching as in btnSpremi_Click, so the editors load the fields that the
            ' matching writer stores.
            If OvaBaza.ImaUdaljeneKonekcije Then
                If DictPostavkeRadaMT(cboMT.SelectedValue).MT_PRIMKAKALKULACIJA Then
                    ' Matches the receipt line by document ID, article and line number; with no
                    ' match, entered quantity defaults to 0 and unit share to 1.
                    dt = SelectResult("Select UnesenaKolicina,UdioJMJ from PrimkeS where IDGlave=" & nudIDKalk.Value & " and IDArtikla=" & nudIDArtikla.Value & _
                                                              " and BrStavke=" & nudRB.Value, Nothing, True)
                    If dt.Rows.Count > 0 Then
                        nudUnesenaKolicina.Value = dt.Rows(0)("UnesenaKolicina")
                        nudUdioJMJ.Value = dt.Rows(0)("UdioJMJ")
                    Else
                        nudUnesenaKolicina.Value = 0
                        nudUdioJMJ.Value = 1
                    End If
                End If
            Else
                If GetSetting("Bratenex", "OM", "PrimkaKalkulacija", "0") = "1" Then
                    dt = SelectResult("Select UnesenaKolicina,UdioJMJ from PrimkeS where IDGlave=" & nudIDKalk.Value & " and IDArtikla=" & nudIDArtikla.Value & _
                                                              " and BrStavke=" & nudRB.Value, Nothing, True)
                    If dt.Rows.Count > 0 Then
                        nudUnesenaKolicina.Value = dt.Rows(0)("UnesenaKolicina")
                        nudUdioJMJ.Value = dt.Rows(0)("UdioJMJ")
                    Else
                        nudUnesenaKolicina.Value = 0
                        nudUdioJMJ.Value = 1
                    End If
                End If
            End If

            ' PrethodnaKalk runs only after every field above has been filled from the row.
            PrethodnaKalk()

        Catch ex As Exception
            Poruka(ml_string(4287, "GREŠKA PRI PRIKAZU !  (") & ex.Message & ")")
        End Try
    End Sub

    ''' <summary>
    ''' Wired to the grid's CellContentClick event but empty; clicking a cell does nothing here.
    ''' </summary>
    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvKalkulacija.CellContentClick

    End Sub

    ''' <summary>
    ''' Empty as well, so entering a row does not call PrikaziStavku from this handler.
    ''' </summary>
    Private Sub DataGridView1_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvKalkulacija.RowEnter

    End Sub

End Class
