' Handles keyboard, focus and click events on the offer (Ponuda) form, and mostly loads a single
' offer item. Pressing Enter in txtEAN resolves an article: from the typed barcode via the EAN
' table, or from the FindPLU lookup when the box is empty. It then fills the name, description,
' tax, unit, optional stock, and purchase/sale/margin fields, with a different pricing source for
' each article Vrsta. SendKeys Tab moves focus on to the next field. Grid events show, delete and
' renumber the stored item rows, then refresh the document through PostaviRacun, PrikaziStavke and
' NovaStavka.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports Microsoft.Office.Interop
Imports ChilkatDotNet2

Partial Public Class frmPonuda
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs only on Enter. The selected article ends up in nudIDArtikla, and every later query keys
    ''' on that value. Several paths leave early: an unknown barcode, a missing article, or an empty
    ''' stock result. In those cases the price fields keep whatever they held before, unless the
    ''' path zeroes them itself.
    ''' </summary>
    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        ' This command is reused further down for the insert into PoreziPDV. It runs on the form's
        ' shared myConnection.
        Dim mCmd As New SqlClient.SqlCommand("", myConnection)
        Dim oLista As DataTable = Nothing
        ' Becomes True only when the loaded article has Vrsta 1. It then suppresses the main-EAN
        ' repositioning and all price loading in favour of the zeroing branch at the end.
        Dim mPLU As Boolean = False
        If e.KeyCode = Keys.Enter Then
            If txtEAN.Text = "" Then
                ' An empty barcode opens the article search, and its result becomes the article
                ' ID. If the search returns an ID with no Artikli row, the check below exits.
                nudIDArtikla.Value = frmFindPLU.FindPLU(0, 2, 9, 0, 3, 1, 96, 0, False, 4, Nothing)
            Else
                Try
                    ' The typed code is looked up in EAN whatever the type of the article
                    ' already held in nudIDArtikla; mPLU is still False here.
                    Dim mP As DataTable = Nothing
                    If Not mPLU Then
                        ' Quotes are doubled so that a barcode containing an apostrophe still
                        ' forms a valid string literal.
                        mP = SelectResult("Select * from EAN where EAN='" & Replace(txtEAN.Text, "'", "''") & "'", , True)
                        If mP.Rows.Count = 0 Then
                            mP = Nothing
                            Poruka(MLString.ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                            ' Return leaves the whole handler, so nudIDArtikla and every other
                            ' field keep the previous item's values.
                            Return
                        End If
                    End If

                    nudIDArtikla.Value = mP.Rows(0).Item("IDArtikla")
                Catch ex As Exception
                    ' After an error the message is shown but execution continues below, using
                    ' whatever ID nudIDArtikla already held.
                    Poruka(MLString.ml_string(3334, "GREŠKA - ") & ex.Message)
                End Try

            End If
            Dim elem As DataTable = SelectResult("Select * From Artikli where ID=" & nudIDArtikla.Value, , True)
            If elem.Rows.Count > 0 Then
                If elem.Rows(0).Item("Vrsta") = 1 Then
                    mPLU = True
                End If
            End If
            ' Running the name and description code below needs an article row. Without one, focus
            ' goes back to the barcode box.
            If elem.Rows.Count = 0 Then txtEAN.Focus() : Exit Sub
            ' The code is appended only when Sifra is non-empty. For example, Naziv "MLIJEKO" with
            ' Sifra "105" gives "MLIJEKO ( 105 )".
            txtNazivArtikla.Text = elem.Rows(0).Item("Naziv") & IIf(Len(elem.Rows(0).Item("Sifra")) > 0, " ( " & elem.Rows(0).Item("Sifra") & " )", "")

            'UCITAVANJE IZ EANA POZICIONIRANJEM NA GLAVNI EAN
            Dim nadjen As Boolean = False
            ' Replaces the typed barcode with the article's main barcode. Any of its alternative
            ' barcodes therefore ends up displayed as the GlavniEAN one. The loop stops at the
            ' first row flagged GlavniEAN.
            If Not mPLU Then
                Dim oElem As DataTable = SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value, , True)
                If oElem.Rows.Count > 0 Then
                    'pozicioniranje u glavni EAN
                    For i As Integer = 0 To oElem.Rows.Count - 1
                        If oElem.Rows(i).Item("GlavniEAN") = True Then
                            txtEAN.Text = oElem.Rows(i).Item("EAN")
                            nadjen = True
                            Exit For
                        Else
                            nadjen = False
                        End If
                    Next
                    ' No row is flagged as main, so the first EAN row returned is shown instead.
                    If nadjen = False Then txtEAN.Text = oElem.Rows(0).Item("EAN")
                End If
            End If
            ' Holds the article's JMJ key so the unit name can be looked up after the tax steps.
            Dim ID As Integer
            'OPIS
            elem = SelectResult("Select * from Artikli where ID=" & nudIDArtikla.Value, , True)
            If elem.Rows.Count > 0 Then
                txtOpis.Text = elem.Rows(0).Item("Opis")
                'PDV
                If rb_pdv1.Checked Then
                    nudStopa.Value = PDVStopa(elem.Rows(0).Item("Porez"))
                    nudPDVID.Value = elem.Rows(0).Item("Porez")
                Else
                    nudStopa.Value = PDVStopa(elem.Rows(0).Item("Porez2"))
                    nudPDVID.Value = elem.Rows(0).Item("Porez2")
                End If
                'JMJ
                ID = elem.Rows(0).Item("JMJ")

            Else
                XtraMessageBox.Show(MLString.ml_string(4759, "ARTIKL NE POSTOJI"), MLString.ml_string(4833, "PONUDA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            'Provjera da li tablica PoreziPDV ima zapis ID=99 isto kao u objektu
            Dim oEAN As DataTable = SelectResult("Select * from PoreziPDV where ID=99", , True)
            ' Makes sure tax ID 99 exists as a zero-rate "exempt" row before chkBezPoreza can
            ' assign it below. The insert runs only once per database, when the row is missing.
            If oEAN.Rows.Count = 0 Then
                Dim RecPDV0 As String
                RecPDV0 = "INSERT INTO PoreziPDV (ID,Stopa,PrerStopa,Naziv,UserOrg,DatumOrg,Kategorija) Values (99,0,0,'OSLOBOĐENO POREZA',@UserOrg,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "','Z')"
                mCmd.CommandText = RecPDV0
                ' If gUserName is Nothing, an empty string is stored instead.
                mCmd.Parameters.AddWithValue("@UserOrg", If(gUserName, ""))
                mCmd.ExecuteNonQuery()
            End If
            If chkBezPoreza.Checked Then
                ' The tax-exempt checkbox overrides the article's own tax. The Vrsta 0/4 branch
                ' later reads nudPDVID, so that branch also computes with rate 0.
                nudStopa.Value = 0 : nudPDVID.Value = 99
            End If

            elem = SelectResult("Select NazivJMJ from JMJ where IDJMJ=" & ID, , True)
            If elem.Rows.Count > 0 Then
                txtJMJ.Text = elem.Rows(0).Item("NazivJMJ")
            Else
                ' The unit box is cleared when JMJ has no matching row, so the previous article's
                ' unit is not left showing.
                txtJMJ.Text = ""
            End If

            ' Current stock is shown only when the TrenutnaZalihaDok setting is "1". The 23:59:59
            ' time includes every movement on the document date.
            If GetSetting("Bratenex", "OM", "TrenutnaZalihaDok", "0") = "1" Then
                Dim ZalihaTekuci As Decimal = 0
                ZalihaTekuci = ZalihaArtikla(cboMT.SelectedValue, Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59"), nudIDArtikla.Value)
                lblZaliha.Text = ZalihaTekuci
            End If

            If Not mPLU Then
                'MARZA I NC
                Dim MPC As Decimal = 0 : Dim NC As Decimal = 0 : Dim MarzaKn As Decimal = 0
                Dim dtStanje As DataTable = SelectResult("Select * from Artikli where ID=" & nudIDArtikla.Value, , True)

                ' Each Vrsta takes its prices from a different source. 9 and 96 use the stock
                ' state, 3 uses the production calculation, 0 and 4 use the price list and
                ' NCPLU_Sas, and 2 uses the stock state again. Any other Vrsta leaves the price
                ' fields untouched, and focus is not moved.
                If dtStanje.Rows(0).Item("Vrsta") = 9 Or dtStanje.Rows(0).Item("Vrsta") = 96 Then

                    Dim dtStanjeNew As DataTable = mStanjeINCNaDanNEW(cboMT.SelectedValue, nudIDArtikla.Value, Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59"), mStanjeArtikala)

                    If Not IsNothing(dtStanjeNew) Then
                        ' An empty stock result zeroes every price field and still tabs on, so the
                        ' user can enter prices by hand.
                        If dtStanjeNew.Rows.Count = 0 Then
                            nudNC.Value = 0
                            nudMarzaP.Value = 0
                            nudMarzaKn.Value = 0
                            nudVPC.Value = 0
                            nudAmbalaza.Value = 0
                            nudMPC.Value = 0
                            SendKeys.Send(vbTab)
                            Exit Sub
                        End If
                        If IsDBNull(dtStanjeNew.Rows(0).Item("NC")) Or IsDBNull(dtStanjeNew.Rows(0).Item("MPC")) Then
                            nudNC.Value = 0
                            nudMarzaP.Value = 0
                            nudMarzaKn.Value = 0
                            nudVPC.Value = 0
                            nudAmbalaza.Value = 0
                            nudMPC.Value = 0
                            SendKeys.Send(vbTab)
                            Exit Sub
                        Else
                            NC = dtStanjeNew.Rows(0).Item("NC")
                            MPC = dtStanjeNew.Rows(0).Item("MPC")

                            nudMPC.Value = MPC
                            nudNC.Value = NC
                            ' The margin is the sale price minus cost, packaging and the tax
                            ' contained in the price net of packaging. Example: MPC 125, NC 80,
                            ' Ambalaza 0 and a tax amount of 25 give 125-80-0-25 = 20.
                            nudMarzaKn.Value = (MPC - NC) - dtStanjeNew.Rows(0).Item("Ambalaza") - IznosPoreza(dtStanjeNew.Rows(0).Item("PDV_P"), MPC - dtStanjeNew.Rows(0).Item("Ambalaza"))
                            ' Guards against division by zero. With NC 80 and a margin of 20, the
                            ' percentage is 20/80*100 = 25.
                            If NC = 0 Then
                                nudMarzaP.Value = 0
                            Else
                                nudMarzaP.Value = (nudMarzaKn.Value / NC) * 100
                            End If
                            ' The wholesale price is MPC less packaging and tax. With the example
                            ' above, that is 125-0-25 = 100.
                            nudVPC.Value = (MPC - dtStanjeNew.Rows(0).Item("Ambalaza")) - IznosPoreza(dtStanjeNew.Rows(0).Item("PDV_P"), MPC - dtStanjeNew.Rows(0).Item("Ambalaza"))
                            nudAmbalaza.Value = dtStanjeNew.Rows(0).Item("Ambalaza")
                        End If
                    Else
                        ' A Nothing result, unlike an empty table, keeps focus in the barcode box
                        ' with its text selected instead of tabbing on.
                        nudNC.Value = 0
                        nudMarzaP.Value = 0
                        nudMarzaKn.Value = 0
                        nudVPC.Value = 0
                        nudAmbalaza.Value = 0
                        nudMPC.Value = 0
                        txtEAN.Select(0, Len(txtEAN.Text))
                        txtEAN.Focus() : Exit Sub
                    End If
                    SendKeys.Send(vbTab)

                ElseIf dtStanje.Rows(0).Item("Vrsta") = 3 Then

                    ' Production articles take only cost and packaging from stock. Both fall back
                    ' to 0 when there is no stock row.
                    Dim dtStanjeNew As DataTable = mStanjeINCNaDanNEW(cboMT.SelectedValue, nudIDArtikla.Value, Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59"), mStanjeArtikala)
                    If IsNothing(dtStanjeNew) OrElse dtStanjeNew.Rows.Count = 0 Then
                        nudNC.Value = 0
                        nudAmbalaza.Value = 0
                    Else
                        nudNC.Value = dtStanjeNew.Rows(0).Item("NC")
                        nudAmbalaza.Value = dtStanjeNew.Rows(0).Item("Ambalaza")
                    End If

                    'NC po proizvodnoj kalkulaciji
                    Dim dtKalk As DataTable = SelectResult("Select * from KalkulacijeProizvS where IDArtikla=" & nudIDArtikla.Value & " and ID IN (Select ID from KalkulacijeProizvG where MT=" & cboMT.SelectedValue & " and Zakljuceno=1 and Storno=0 ) order by id DESC", , True)
                    If dtKalk.Rows.Count = 0 Then
                        Poruka(MLString.ml_string(4834, "ARTIKL NEMA PROIZVODNU KALKULACIJU !!!")) : Application.DoEvents()
                        nudMarzaP.Value = 0 : nudMarzaKn.Value = 0 : nudVPC.Value = 0
                        nudMPC.Value = 0
                    Else
                        ' This uses nudAmbalaza set just above, so the stock lookup must run
                        ' first. Example: VPC 100, PDVKn 25, Ambalaza 2 and Trosak 3 give MPC 130.
                        nudMPC.Value = dtKalk.Rows(0).Item("VPC") + dtKalk.Rows(0).Item("PDVKn") + nudAmbalaza.Value + dtKalk.Rows(0).Item("Trosak")
                        nudMarzaKn.Value = dtKalk.Rows(0).Item("VPC") - nudNC.Value
                        If nudNC.Value = 0 Then nudMarzaP.Value = 0 Else nudMarzaP.Value = (nudMarzaKn.Value / nudNC.Value) * 100
                        nudVPC.Value = dtKalk.Rows(0).Item("VPC")
                    End If
                    SendKeys.Send(vbTab)

                ElseIf dtStanje.Rows(0).Item("Vrsta") = 0 Or dtStanje.Rows(0).Item("Vrsta") = 4 Then
                    Dim dtNorm As DataTable = DajNorm(cboMT.SelectedValue, nudIDArtikla.Value)
                    ' A missing normative only warns. Pricing still continues.
                    If dtNorm.Rows.Count = 0 Then XtraMessageBox.Show(MLString.ml_string(4261, "ARTIKL NE SADRŽI NORMATIV"), MLString.ml_string(4835, "PROVJERA NORMATIVA"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    oLista = NCPLU_Sas(cboMT.SelectedValue, Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59"), nudIDArtikla.Value)
                    ' Takes MPC1 from the price list entry for this MT whose Kasa is an active
                    ' Brivovik of that MT. The price is 0 when there is none.
                    Dim dtMPC As DataTable = SelectResult("Select Cjenik.MPC1 from Cjenik where Cjenik.IDArtikla=" & nudIDArtikla.Value & " and Cjenik.MT = " & cboMT.SelectedValue & " and Cjenik.Kasa in (Select BrBrivovik from Brivovik where MT=" & cboMT.SelectedValue & " and Aktivno=1)", , True)
                    If dtMPC.Rows.Count > 0 Then
                        nudMPC.Value = dtMPC.Rows(0).Item("MPC1")
                    Else
                        nudMPC.Value = 0
                    End If
                    If Not IsNothing(oLista) Then
                        nudNC.Value = oLista.Rows(0).Item("nc_artikla")
                        ' The divisor strips VAT plus the PP rate from the retail price. Example:
                        ' VAT 25 and PP 0 give 1.25, so MPC 130 with Ambalaza 5 yields VPC
                        ' (130-5)/1.25 = 100.
                        Dim UDijeljenika As Decimal = 1 + (PDVStopa(nudPDVID.Value) + PPStopa(PPID(nudIDArtikla.Value), cboMT.SelectedValue)) / 100
                        ' Packaging here comes from the article record, not from stock as in the
                        ' other branches.
                        nudAmbalaza.Value = dtStanje.Rows(0).Item("Ambalaza")
                        nudVPC.Value = (nudMPC.Value - nudAmbalaza.Value) / UDijeljenika
                        nudMarzaKn.Value = nudVPC.Value - nudNC.Value
                        If nudNC.Value = 0 Then nudMarzaP.Value = 0 Else nudMarzaP.Value = (nudMarzaKn.Value / nudNC.Value) * 100
                    Else
                        nudNC.Value = 0
                        nudVPC.Value = 0
                        nudMarzaKn.Value = 0
                        nudMarzaP.Value = 0
                        nudAmbalaza.Value = 0
                    End If
                    SendKeys.Send(vbTab)

                ElseIf dtStanje.Rows(0).Item("Vrsta") = 2 Then

                    oLista = mStanjeINCNaDanNEW(cboMT.SelectedValue, nudIDArtikla.Value, Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59"), mStanjeArtikala)
                    If Not IsNothing(oLista) AndAlso oLista.Rows.Count > 0 Then

                        '' uključiti PDV, jer se u prodaju izlazi sa PDV-om

                        nudMPC.Value = oLista.Rows(0).Item("MPC")
                        nudNC.Value = oLista.Rows(0).Item("NC")
                        ' VPC is MPC minus packaging from the article record, minus the tax
                        ' contained in that net amount. The tax rate PDV_P comes from the stock
                        ' row.
                        nudVPC.Value = oLista.Rows(0).Item("MPC") - dtStanje.Rows(0).Item("Ambalaza") - IznosPoreza(oLista.Rows(0).Item("PDV_P"), (oLista.Rows(0).Item("MPC") - dtStanje.Rows(0).Item("Ambalaza")))
                        nudMarzaKn.Value = nudVPC.Value - nudNC.Value
                        If nudNC.Value = 0 Then nudMarzaP.Value = 0 Else nudMarzaP.Value = (nudMarzaKn.Value / nudNC.Value) * 100
                        nudAmbalaza.Value = dtStanje.Rows(0).Item("Ambalaza")
                    Else
                        nudNC.Value = 0
                        nudVPC.Value = 0
                        nudMarzaKn.Value = 0
                        nudMarzaP.Value = 0
                        nudAmbalaza.Value = 0
                        nudMPC.Value = 0
                    End If
                    SendKeys.Send(vbTab)
                End If

            Else
                ' PLU articles (Vrsta 1) get no automatic prices. Every price field is zeroed and
                ' the barcode text is selected before tabbing on.
                nudNC.Value = 0
                nudMarzaP.Value = 0
                nudMarzaKn.Value = 0
                nudVPC.Value = 0
                nudAmbalaza.Value = 0
                nudMPC.Value = 0
                txtEAN.Select(0, Len(txtEAN.Text))
                txtEAN.Focus()
                SendKeys.Send(vbTab)
            End If
        End If
    End Sub

    Private Sub txtEAN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.LostFocus

    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
    End Sub

    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        ' Enter acts as Tab so data entry moves field to field from the keyboard.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)

    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
        ' Checks whether an "IZLAZ" document is allowed on the selected MT's database. Failure
        ' only shows a message and does not undo the selection.
        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") Then
            Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!")) : Application.DoEvents()
            Exit Sub
        Else

        End If
    End Sub

    Private Sub dtpDatum_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDatum.GotFocus
    End Sub

    Private Sub dtpDatum_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatum.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)

    End Sub

    Private Sub txtNazivArtikla_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNazivArtikla.GotFocus
        ' Selecting all the text on entry lets typing replace the name rather than append to it.
        txtNazivArtikla.Select(0, Len(txtNazivArtikla.Text))
    End Sub

    Private Sub txtNazivArtikla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNazivArtikla.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub txtNazivArtikla_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNazivArtikla.LostFocus
    End Sub

    Private Sub nudID_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudID.GotFocus
    End Sub

    Private Sub nudIznos_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudIznosPDV.GotFocus

    End Sub

    Private Sub nudRabatIznos_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRabatIznos.GotFocus
        ' Selecting the whole value on entry lets a new discount amount overwrite the old one.
        nudRabatIznos.Select(0, Len(nudRabatIznos.Text))
    End Sub

    Private Sub txtOpis_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOpis.GotFocus
    End Sub

    Private Sub txtOpis_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOpis.LostFocus
    End Sub

    Private Sub dgvRacuni_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvRacuni.Click
        ' Clicks on an empty grid are ignored. Otherwise barcode entry is locked while the clicked
        ' item is shown for editing.
        If dgvRacuni.RowCount = 0 Then Exit Sub
        txtEAN.Enabled = False
        PrikaziStavku()
    End Sub

    Private Sub nudBroj_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudBroj.ValueChanged
        ' nudSpremanje suppresses reloading while it is set, so changing the number during saving
        ' does not trigger PostaviRacun and PrikaziStavke.
        If nudSpremanje Then Exit Sub
        PostaviRacun()
        PrikaziStavke()
    End Sub

    Private Sub dgvRacuni_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvRacuni.KeyDown
        ' Deletion is refused with the same message when the MT's database does not allow this
        ' document.
        If e.KeyCode = Keys.Delete AndAlso Not SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") Then
            Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!")) : Application.DoEvents()
            Exit Sub
        Else

        End If
        If e.KeyCode = Keys.Delete Then
            Dim bDel As Boolean = False
            ' Deletion needs btnZakljuci to be enabled, at least one grid row, and a selected row,
            ' checked in the loop below.
            If btnZakljuci.Enabled = False Or dgvRacuni.RowCount = 0 Then Exit Sub

            For i As Integer = 0 To dgvRacuni.RowCount - 1
                If dgvRacuni.Rows(i).Selected Then bDel = True : Exit For
            Next
            If bDel = False Then Exit Sub
            Dim DelRec As String = "" : Dim dCmd As New SqlClient.SqlCommand("", myConnection)
            If XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3361, "BRISANJE STAVKE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            Try
                ' Removes the item identified by nudID and nudRB. Later items are then shifted
                ' down so numbering stays contiguous: deleting item 3 of 5 makes items 4 and 5
                ' become 3 and 4.
                DelRec = "Delete from PonudaS where ID=" & nudID.Value & " and BrStavke=" & nudRB.Value
                dCmd.CommandText = DelRec : dCmd.ExecuteNonQuery()
                DelRec = "Update PonudaS set BrStavke=BrStavke-1 where ID=" & nudID.Value & " and BrStavke >" & nudRB.Value
                dCmd.CommandText = DelRec : dCmd.ExecuteNonQuery()

                'VALUTA
                DelRec = "Delete from PonudaValuta where ID=" & nudID.Value & " and BrStavke=" & nudRB.Value
                ' The currency rows are keyed by the same BrStavke, so they get the same delete
                ' and renumbering to stay aligned with PonudaS.
                dCmd.CommandText = DelRec : dCmd.ExecuteNonQuery()
                DelRec = "Update PonudaValuta set BrStavke=BrStavke-1 where ID=" & nudID.Value & " and BrStavke >" & nudRB.Value
                dCmd.CommandText = DelRec : dCmd.ExecuteNonQuery()

                ' The header and item list are reloaded from the database, then an empty item is
                ' prepared and focus returns to the barcode box. If any statement above throws,
                ' these steps are skipped and only the error is shown.
                PostaviRacun() : PrikaziStavke()
                NovaStavka()
                txtEAN.Select()
            Catch ex As Exception
                XtraMessageBox.Show(ex.Message, MLString.ml_string(3398, "GREŠKA PRI BRISANJU STAVKE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub dtpVrijediDo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpVrijediDo.GotFocus
    End Sub

End Class
