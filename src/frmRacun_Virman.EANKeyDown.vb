' Handles the Enter key in the EAN box of the invoice form. It finds the article in one of two
' ways: a picker when the box is empty, or the EAN table otherwise. It then loads the article's
' description, VAT and excise settings, unit of measure and, optionally, current stock. Next it
' fills the price fields (NC, VPC, MPC, packaging, amount and percent margin) through a branch
' chosen by the article's Vrsta value. A successful fill ends with SendKeys Tab so focus moves on,
' while missing price data zeroes the fields or leaves them and returns focus to the EAN box with
' its text selected. When mDevizniRac_Devize is set, amounts are divided by nudTecaj.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraBars
Imports System.Drawing.Printing
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports DevExpress.XtraPrinting

Partial Public Class frmRacun_Virman
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Runs on every key press, but only Enter does anything. Other keys reach the text box
    ''' unchanged, except that the delivery-note guard below shows its message on any key.
    ''' </summary>
    Private Sub txtEAN_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown

        ' An invoice built from delivery notes (lblFakturaIzOtpremnice is "1") accepts no typed
        ' items unless the delivery-note box is checked. In that case only the message is shown
        ' and nothing else runs.
        If chkOtpremnica.Checked = False And lblFakturaIzOtpremnice.Text = "1" Then
            XtraMessageBox.Show(MLString.ml_string(5519, "NIJE MOGUĆE DODATI STAVKU NA FAKTURU KOJA SE KREIRA IZ OTPREMNICA !"), "VP RAČUN", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else

            Dim myJMJ As Integer
            ' myAmbalaza takes the article's own packaging value. The Vrsta 0, 4 and 2 branches
            ' use it to derive VPC and packaging, whereas the other branches take packaging from
            ' the stock row.
            Dim myAmbalaza As Decimal = Nothing

            Dim tblArtikli As DataTable
            Dim tblEAN As DataTable
            Dim tblResultJMJ As DataTable

            Dim iVrstaArt As Integer = Nothing
            Dim trenutnaZaliha As Decimal
            Dim pltb As DataTable = Nothing
            Dim p2VPC As Decimal
            ' povezani starts False and becomes True only at the Vrsta check below. While it is
            ' False, EAN normalisation and the pricing branches run.
            Dim povezani As Boolean = Nothing
            Dim i As Integer


            Dim tblOslobodjenje As DataTable


            If e.KeyCode = Keys.Enter Then
                If txtEAN.Text = "" Then
                    ' With an empty box the article picker opens, and the ID it returns becomes
                    ' the current article.
                    nudIDArtikla.Value = CDec(frmFindPLU.FindPLU(0, 9, 96, 0, 1, 3, 2, 0, False, 4, Nothing))
                Else
                    Try
                        Dim tbl As DataTable = Nothing
                        NađiArtikl_Vaga()
                        If povezani = False Then
                            ' Single quotes are doubled so a quote in the scanned text stays
                            ' inside the SQL literal. For example, AB'C is sent as 'AB''C'.
                            tbl = SelectResult("Select * from EAN where EAN='" & txtEAN.Text.Replace("'", "''") & "'", Nothing, True)
                            ' An unknown code shows a message and returns without touching any
                            ' article or price field.
                            If tbl.Rows.Count = 0 Then
                                tbl = Nothing
                                Poruka(MLString.ml_string(5520, "ARTIKL NE POSTOJI !!!"))
                                Exit Sub
                            End If
                        End If
                        ' Only the first matching row is used, so if several EAN rows share the
                        ' code, the query's row order decides the article.
                        nudIDArtikla.Value = CDec(tbl.Rows(0).Item("IDArtikla"))
                    Catch ex As System.Exception
                        ' Any exception during lookup ends the handler after showing its message.
                        ' Fields keep their earlier values.
                        Poruka(MLString.ml_string(3334, "GREŠKA - ") & ex.Message)
                        Exit Sub
                    End Try
                End If
                ' The article is reloaded by ID whether it came from the picker or from the EAN
                ' table, so everything below has one source.
                tblArtikli = SelectResult("Select * From Artikli where ID=" & nudIDArtikla.Value, Nothing, True)
                If tblArtikli.Rows.Count > 0 Then
                    iVrstaArt = CInt(tblArtikli.Rows(0).Item("Vrsta"))
                    myAmbalaza = CType(tblArtikli.Rows(0).Item("Ambalaza"), Decimal)
                    txtOpis.Text = CStr(tblArtikli.Rows(0).Item("Opis"))

                    ' On chkTrg only the Porez rate is used and excise is cleared. Otherwise
                    ' rbPDV1 chooses between the Porez and Porez2 columns.
                    If chkTrg.Checked = True Then
                        nudStopa.Value = PDVStopa(tblArtikli.Rows(0).Item("Porez"))
                        nudPDVID.Value = tblArtikli.Rows(0).Item("Porez")
                        nudPPStopa.Value = 0
                        nudPPID.Value = 0
                    Else
                        nudStopa.Value = IIf(rbPDV1.Checked = True, PDVStopa(tblArtikli.Rows(0).Item("Porez")), PDVStopa(tblArtikli.Rows(0).Item("Porez2")))
                        nudPDVID.Value = IIf(rbPDV1.Checked = True, tblArtikli.Rows(0).Item("Porez"), tblArtikli.Rows(0).Item("Porez2"))


                        If chkPP.Checked = True Then
                            ' The excise rate depends on both the article's excise ID and the
                            ' selected cost centre (cboMT).
                            nudPPStopa.Value = modSmartOffice.PPStopa(modSmartOffice.PPID(nudIDArtikla.Value), cboMT.SelectedValue)
                            nudPPID.Value = modSmartOffice.PPID(nudIDArtikla.Value)
                        Else
                            nudPPStopa.Value = 0
                            nudPPID.Value = 0
                        End If
                    End If

                    ' myJMJ is kept for the unit-name lookup further down.
                    myJMJ = CInt(tblArtikli.Rows(0).Item("JMJ"))

                    ' Vrsta 1 sets povezani. That skips EAN normalisation and every pricing
                    ' branch, and falls into the final Else, which zeroes the prices.
                    If iVrstaArt = 1 Then
                        povezani = True
                    End If

                Else
                    Poruka(MLString.ml_string(5520, "ARTIKL NE POSTOJI !!!"))
                End If

                ' The unknown-article message above does not exit, so this second check stops the
                ' handler before any row is read.
                If tblArtikli.Rows.Count = 0 Then
                    txtEAN.Focus()
                    Exit Sub
                End If
                ' The displayed name gets the code appended when Sifra is non-empty. For example,
                ' Naziv "Milk" and Sifra "123" give "Milk ( 123 )".
                txtNazivArtikla.Text = tblArtikli.Rows(0).Item("Naziv") & IIf(Len(tblArtikli.Rows(0).Item("Sifra")) > 0, " ( " & tblArtikli.Rows(0).Item("Sifra") & " )", "")

                'Oslobodjenje
                tblOslobodjenje = SelectResult("Select * from PoreziPDV where ID=99", Nothing, True)
                ' Makes sure PoreziPDV contains row ID 99 with zero rates and the exemption name
                ' before the exemption branch below points nudPDVID at it.
                If tblOslobodjenje.Rows.Count = 0 Then
                    Dim tSqlCommand As String = ""
                    Dim myConnCmd As New SqlClient.SqlCommand("", myConnection)
                    ' Only the user name is passed as a parameter. The creation time is formatted
                    ' straight into the SQL text.
                    tSqlCommand = "INSERT INTO PoreziPDV (ID,Stopa,PrerStopa,Naziv,UserOrg,DatumOrg,Kategorija) Values (99,0,0,'OSLOBOĐENO POREZA',@UserOrg,'" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "','Z')"
                    myConnCmd.CommandText = tSqlCommand
                    myConnCmd.Parameters.AddWithValue("@UserOrg", gUserName)
                    myConnCmd.ExecuteNonQuery()
                End If

                ' A selected exemption (non-zero value) overrides the rates chosen above with zero
                ' VAT and excise and VAT ID 99. The pricing branches read nudStopa and nudPDVID,
                ' so they see these zeroed values.
                If cboOslobodjenja.SelectedValue <> 0 Then
                    nudStopa.Value = 0
                    nudPDVID.Value = 99
                    nudIznosPDV.Value = 0
                    nudPPID.Value = 0
                    nudPPStopa.Value = 0
                    nudIznosPP.Value = 0
                End If

                Dim ean_found As Boolean = False
                ' Replaces the typed text with the article's main EAN (GlavniEAN). If no row is
                ' flagged it uses the first EAN row, and if the article has none, as after the
                ' picker, the text stays as it was.
                If povezani = False Then
                    tblEAN = SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value, Nothing, True)
                    If tblEAN.Rows.Count > 0 Then
                        For i = 0 To tblEAN.Rows.Count - 1
                            If tblEAN.Rows(i).Item("GlavniEAN") = True Then
                                txtEAN.Text = tblEAN.Rows(i).Item("EAN")
                                ean_found = True
                                Exit For
                            Else
                                ean_found = False
                            End If
                        Next
                        If ean_found = False Then
                            txtEAN.Text = tblEAN.Rows(0).Item("EAN")
                        End If
                    End If
                End If

                ' Shows the unit name, or blanks it when the unit ID has no JMJ row.
                tblResultJMJ = SelectResult("Select NazivJMJ from JMJ where IDJMJ=" & myJMJ, Nothing, True)
                If tblResultJMJ.Rows.Count > 0 Then
                    txtJMJ.Text = tblResultJMJ.Rows(0).Item("NazivJMJ")
                Else
                    txtJMJ.Text = ""
                End If


                ' Stock is shown only when the TrenutnaZalihaDok setting is "1". The date is taken
                ' at 23:59:59 so that movements on the invoice day itself count.
                If GetSetting("Bratenex", "OM", "TrenutnaZalihaDok", "0") = "1" Then
                    trenutnaZaliha = 0
                    trenutnaZaliha = ZalihaArtikla(cboMT.SelectedValue, CDate(Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59")), nudIDArtikla.Value)
                    lblZaliha.Text = CStr(trenutnaZaliha)
                End If


                ' Article types not named below (for example any Vrsta other than 9, 96, 3, 0, 4,
                ' 2 or 1) match no branch, keep the previous price values and send no Tab.
                If povezani = False Then

                    Dim cMPC_old As Decimal = 0
                    Dim cNC_old As Decimal = 0
                    Dim pNC As Decimal = 0


                    ' Vrsta 9 and 96 take NC, MPC and packaging from the stock-valuation row that
                    ' mStanjeINCNaDanNEW returns for the end of the invoice day.
                    If iVrstaArt = 9 Or iVrstaArt = 96 Then

                        pltb = mStanjeINCNaDanNEW(cboMT.SelectedValue, nudIDArtikla.Value, CDate(Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59")), mStanjeArtikala)
                        If IsNothing(pltb) <> True Then
                            ' No row, or a null NC or MPC, shows a warning, selects the EAN text
                            ' and exits. Price fields are left as they were.
                            If pltb.Rows.Count = 0 Then
                                XtraMessageBox.Show(MLString.ml_string(3346, "ZA ARTIKL NE POSTOJI KALKULACIJA !"), MLString.ml_string(3347, "PAŽNJA!"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                                txtEAN.Select(0, Len(txtEAN.Text))
                                txtEAN.Focus()
                                Exit Sub
                            Else
                                If IsDBNull(pltb.Rows(0).Item("NC")) = True Or IsDBNull(pltb.Rows(0).Item("MPC")) = True Then
                                    XtraMessageBox.Show(MLString.ml_string(3346, "ZA ARTIKL NE POSTOJI KALKULACIJA !"), MLString.ml_string(3347, "PAŽNJA!"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    txtEAN.Select(0, Len(txtEAN.Text))
                                    txtEAN.Focus()
                                    Exit Sub
                                Else
                                    cNC_old = pltb.Rows(0).Item("NC")
                                    cMPC_old = pltb.Rows(0).Item("MPC")
                                    If mDevizniRac_Devize = True Then
                                        ' Foreign-currency invoices divide prices by nudTecaj. In
                                        ' the margin below, the whole amount is divided by
                                        ' nudTecaj.
                                        nudMPC.Value = cMPC_old / nudTecaj.Value
                                        nudNC.Value = cNC_old / nudTecaj.Value
                                        nudMarzaKn.Value = Math.Round((pltb.Rows(0).Item("MPC") - pltb.Rows(0).Item("NC") - pltb.Rows(0).Item("Ambalaza") - IznosPoreza(nudStopa.Value, cMPC_old)) / nudTecaj.Value, 5)
                                        ' A zero NC would make the percent divide by zero, so the
                                        ' percent is set to 0 in that case.
                                        If cNC_old = 0 Then
                                            nudMarzaP.Value = 0
                                        Else
                                            ' Multiplying by nudTecaj undoes the division above,
                                            ' so the percent is computed on domestic amounts. With
                                            ' MPC 125, NC 80, packaging 0 and a tax amount of 25,
                                            ' the margin is 20 and the percent is 20 / 80 * 100 =
                                            ' 25.
                                            nudMarzaP.Value = Math.Round(nudMarzaKn.Value * nudTecaj.Value / pltb.Rows(0).Item("NC") * 100, 5)
                                        End If
                                    Else
                                        nudMPC.Value = cMPC_old
                                        nudNC.Value = cNC_old
                                        ' The amount margin is MPC less NC, packaging and the tax
                                        ' contained in MPC, rounded to 5 decimals.
                                        nudMarzaKn.Value = Math.Round(pltb.Rows(0).Item("MPC") - pltb.Rows(0).Item("NC") - pltb.Rows(0).Item("Ambalaza") - IznosPoreza(nudStopa.Value, cMPC_old), 5)
                                        If cNC_old = 0 Then
                                            nudMarzaP.Value = 0
                                        Else
                                            nudMarzaP.Value = Math.Round(nudMarzaKn.Value / pltb.Rows(0).Item("NC") * 100, 5)
                                        End If
                                    End If
                                    ' For a delivery note with mPostaviPartnera set, a
                                    ' PovezanaPoduzeca row for the buyer prices the item at cost
                                    ' plus the partner's marza. For example, NC 80 with marza 10
                                    ' gives VPC 88.
                                    If chkOtpremnica.Checked = True And mPostaviPartnera = True Then
                                        Dim tblMarzaPart As DataTable
                                        tblMarzaPart = SelectResult("select * from PovezanaPoduzeca where idKupac=" & nudIDPartner.Value, Nothing, True)
                                        If tblMarzaPart.Rows.Count > 0 Then
                                            nudVPC.Value = cNC_old * (1 + tblMarzaPart.Rows(0).Item("marza") / 100)
                                            If mDevizniRac_Devize = True Then
                                                nudVPC.Value = nudVPC.Value / nudTecaj.Value
                                                nudAmbalaza.Value = pltb.Rows(0).Item("Ambalaza") / nudTecaj.Value
                                            Else
                                                nudAmbalaza.Value = pltb.Rows(0).Item("Ambalaza")
                                            End If
                                            ' The invoice price is always VPC plus packaging, in
                                            ' whichever currency the two values above ended up in.
                                            nudFakturna.Value = nudVPC.Value + nudAmbalaza.Value
                                        Else
                                            If mDevizniRac_Devize = True Then
                                                ' Without a partner row, VPC is MPC less packaging
                                                ' and less the tax on (MPC less packaging). That tax
                                                ' uses the stock row's PDV_P rate, not the line's
                                                ' rate.
                                                nudVPC.Value = (pltb.Rows(0).Item("MPC") - pltb.Rows(0).Item("Ambalaza") - IznosPoreza(pltb.Rows(0).Item("PDV_P"), cMPC_old - pltb.Rows(0).Item("Ambalaza"))) / nudTecaj.Value
                                                nudAmbalaza.Value = pltb.Rows(0).Item("Ambalaza") / nudTecaj.Value
                                            Else
                                                nudVPC.Value = pltb.Rows(0).Item("MPC") - pltb.Rows(0).Item("Ambalaza") - IznosPoreza(pltb.Rows(0).Item("PDV_P"), cMPC_old - pltb.Rows(0).Item("Ambalaza"))
                                                nudAmbalaza.Value = pltb.Rows(0).Item("Ambalaza")
                                            End If
                                            nudFakturna.Value = nudVPC.Value + nudAmbalaza.Value
                                        End If
                                    Else
                                        If mDevizniRac_Devize = True Then
                                            ' Outside the partner case, the same derivation uses
                                            ' the line's current rate nudStopa, which is already 0
                                            ' if an exemption was chosen.
                                            nudVPC.Value = (pltb.Rows(0).Item("MPC") - pltb.Rows(0).Item("Ambalaza") - IznosPoreza(nudStopa.Value, cMPC_old - pltb.Rows(0).Item("Ambalaza"))) / nudTecaj.Value
                                            nudAmbalaza.Value = pltb.Rows(0).Item("Ambalaza") / nudTecaj.Value
                                        Else
                                            nudVPC.Value = pltb.Rows(0).Item("MPC") - pltb.Rows(0).Item("Ambalaza") - IznosPoreza(nudStopa.Value, cMPC_old - pltb.Rows(0).Item("Ambalaza"))
                                            nudAmbalaza.Value = pltb.Rows(0).Item("Ambalaza")
                                        End If
                                        nudFakturna.Value = nudVPC.Value + nudAmbalaza.Value
                                    End If
                                End If
                            End If
                        Else
                            ' No stock data at all zeroes every price field and returns to the EAN
                            ' box without a Tab.
                            nudNC.Value = 0
                            nudMarzaP.Value = 0
                            nudMarzaKn.Value = 0
                            nudVPC.Value = 0
                            nudAmbalaza.Value = 0
                            nudMPC.Value = 0
                            txtEAN.Select(0, Len(txtEAN.Text))
                            txtEAN.Focus()
                            Exit Sub
                        End If
                        ' Tab moves focus to the next field once prices are filled.
                        SendKeys.Send(vbTab)
                    ElseIf iVrstaArt = 3 Then
                        ' Vrsta 3 takes NC and packaging from the stock row, or 0 when no row
                        ' exists. VPC comes from the newest closed, non-cancelled
                        ' KalkulacijeProizv for this cost centre.
                        pltb = mStanjeINCNaDanNEW(cboMT.SelectedValue, nudIDArtikla.Value, CDate(Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59")), mStanjeArtikala)
                        If IsNothing(pltb) <> True AndAlso pltb.Rows.Count > 0 Then
                            nudNC.Value = pltb.Rows(0).Item("NC")
                            nudAmbalaza.Value = pltb.Rows(0).Item("Ambalaza")
                        Else
                            nudNC.Value = 0
                            nudAmbalaza.Value = 0
                        End If

                        '-- ispravljanje greške prilikom prepisa stavke iz ponude u fakturu


                        pltb = SelectResult("Select * from KalkulacijeProizvS where IDArtikla=" & nudIDArtikla.Value & " and ID IN (Select ID from KalkulacijeProizvG where MT=" & cboMT.SelectedValue & " and Zakljuceno=1 and Storno=0 ) order by id DESC", Nothing, True)
                        ' With no such calculation, MPC, VPC and the margins are zeroed while NC
                        ' and packaging keep the values just set.
                        If pltb.Rows.Count = 0 Then
                            nudMarzaP.Value = 0
                            nudMarzaKn.Value = 0
                            nudVPC.Value = 0
                            nudMPC.Value = 0
                        Else
                            If chkPP.Checked = True Then
                                ' p2VPC is the gross-up factor 1 + (VAT + excise) / 100. For
                                ' example, 25 and 5 give 1.30.
                                p2VPC = 1 + ((PDVStopa(nudPDVID.Value) + modSmartOffice.PPStopa(modSmartOffice.PPID(CLng(nudIDArtikla.Value)), cboMT.SelectedValue)) / 100)
                            Else
                                p2VPC = 1 + (PDVStopa(nudPDVID.Value) / 100)
                            End If

                            ' Retail price = VPC * p2VPC + packaging + Trosak. For
                            ' example, VPC 100 at p2VPC 1.25 gives 125, plus packaging and
                            ' cost.
                            nudMPC.Value = pltb.Rows(0).Item("VPC") * p2VPC + nudAmbalaza.Value + pltb.Rows(0).Item("Trosak")

                            ' The margin is the calculation's VPC less NC. For example, VPC 100
                            ' and NC 80 give 20, which is 20 / 80 * 100 = 25 percent.
                            nudMarzaKn.Value = Math.Round(pltb.Rows(0).Item("VPC") - nudNC.Value, 5)
                            If nudNC.Value = 0 Then
                                nudMarzaP.Value = 0
                            Else
                                nudMarzaP.Value = Math.Round((nudMarzaKn.Value / (nudNC.Value)) * 100, 5)
                            End If
                            nudVPC.Value = pltb.Rows(0).Item("VPC")
                        End If

                        SendKeys.Send(vbTab)
                    ElseIf iVrstaArt = 0 Or iVrstaArt = 4 Then
                        ' Vrsta 0 only warns when DajNorm returns nothing or no rows. Pricing
                        ' still continues.
                        If iVrstaArt = 0 Then
                            Dim tblNormativArtikla As DataTable = DajNorm(cboMT.SelectedValue, nudIDArtikla.Value)
                            If IsNothing(tblNormativArtikla) Then
                                moj_msgbox(MLString.ml_string(4261, "ARTIKL NE SADRŽI NORMATIV"), MLString.ml_string(4835, "PROVJERA NORMATIVA"), MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                            ElseIf tblNormativArtikla.Rows.Count = 0 Then
                                moj_msgbox(MLString.ml_string(4261, "ARTIKL NE SADRŽI NORMATIV"), MLString.ml_string(4835, "PROVJERA NORMATIVA"), MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                            End If
                        End If
                        ' For Vrsta 0 and 4, NC comes from the nc_artikla column of NCPLU_Sas at
                        ' the end of the invoice day.
                        pltb = NCPLU_Sas(cboMT.SelectedValue, CDate(Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59")), nudIDArtikla.Value)

                        ' MPC is MPC1 from the price list of an active Brivovik in this cost
                        ' centre. If several match, the first row is used, and 0 is used when none
                        ' match.
                        Dim tblBrivovik As DataTable = SelectResult("Select Cjenik.MPC1 from Cjenik where Cjenik.IDArtikla=" & nudIDArtikla.Value & " and Cjenik.MT = " & cboMT.SelectedValue & " and Cjenik.Kasa in (Select BrBrivovik from Brivovik where MT=" & cboMT.SelectedValue & " and Aktivno=1)", Nothing, True)
                        If tblBrivovik.Rows.Count > 0 Then
                            nudMPC.Value = tblBrivovik.Rows(0).Item("MPC1")
                        Else
                            nudMPC.Value = 0
                        End If

                        ' When NCPLU_Sas returns Nothing, MPC keeps the price-list value while NC,
                        ' VPC, margins and packaging are zeroed.
                        If IsNothing(pltb) <> True Then
                            If pltb.Rows.Count = 0 Then
                                nudNC.Value = 0
                            Else
                                nudNC.Value = CDec(pltb.Rows(0).Item("nc_artikla"))
                            End If
                            If chkPP.Checked = True Then
                                p2VPC = 1 + ((PDVStopa(nudPDVID.Value) + modSmartOffice.PPStopa(modSmartOffice.PPID(CLng(nudIDArtikla.Value)), cboMT.SelectedValue)) / 100)
                            Else
                                p2VPC = 1 + (PDVStopa(nudPDVID.Value) / 100)
                            End If
                            ' Wholesale price is retail less packaging, divided by the gross-up
                            ' factor. For example, (125 - 0) / 1.25 = 100. Packaging here is the
                            ' article's own value.
                            nudVPC.Value = (nudMPC.Value - myAmbalaza) / p2VPC
                            ' Unlike the Vrsta 9/96 and 3 branches, this margin and its percent
                            ' are not rounded.
                            nudMarzaKn.Value = nudVPC.Value - nudNC.Value
                            If nudNC.Value = 0 Then
                                nudMarzaP.Value = 0
                            Else
                                nudMarzaP.Value = (nudMarzaKn.Value / (nudNC.Value)) * 100
                            End If
                            nudAmbalaza.Value = myAmbalaza
                        Else
                            nudNC.Value = 0
                            nudVPC.Value = 0
                            nudMarzaKn.Value = 0
                            nudMarzaP.Value = 0
                            nudAmbalaza.Value = 0
                        End If
                        SendKeys.Send(vbTab)
                    ElseIf iVrstaArt = 2 Then

                        ' na donji SQL ulaze i 'GRUPNI proizvodi'

                        pltb = mStanjeINCNaDanNEW(cboMT.SelectedValue, nudIDArtikla.Value, CDate(Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59")), mStanjeArtikala)

                        If IsNothing(pltb) <> True Then
                            Dim VPC_P As Decimal = Nothing


                            If pltb.Rows.Count = 0 Then
                                VPC_P = 0
                                nudMPC.Value = 0
                                nudNC.Value = 0
                            Else
                                VPC_P = pltb.Rows(0).Item("MPC")
                                nudMPC.Value = pltb.Rows(0).Item("MPC")
                                nudNC.Value = pltb.Rows(0).Item("NC")
                            End If

                            If chkPP.Checked = True Then
                                p2VPC = 1 + ((PDVStopa(nudPDVID.Value) + modSmartOffice.PPStopa(modSmartOffice.PPID(CLng(nudIDArtikla.Value)), cboMT.SelectedValue)) / 100)
                            Else
                                p2VPC = 1 + (PDVStopa(nudPDVID.Value) / 100)
                            End If

                            ' VPC is derived back from retail. For example, MPC 130 with packaging
                            ' 0 and p2VPC 1.30 gives 100.
                            nudVPC.Value = (VPC_P - myAmbalaza) / p2VPC
                            nudMarzaKn.Value = nudVPC.Value - nudNC.Value
                            If nudNC.Value = 0 Then
                                nudMarzaP.Value = 0
                            Else
                                nudMarzaP.Value = (nudMarzaKn.Value / (nudNC.Value)) * 100
                            End If
                            ' Packaging comes from the article, not the stock row, matching the
                            ' subtraction just above.
                            nudAmbalaza.Value = myAmbalaza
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
                    ' Reached when povezani is True (Vrsta 1). All prices are zeroed, the EAN text
                    ' is selected, and Tab still moves focus onward before returning.
                    nudNC.Value = 0
                    nudMarzaP.Value = 0
                    nudMarzaKn.Value = 0
                    nudVPC.Value = 0
                    nudAmbalaza.Value = 0
                    nudMPC.Value = 0
                    txtEAN.Select(0, Len(txtEAN.Text))
                    txtEAN.Focus()
                    SendKeys.Send(vbTab)
                    Exit Sub
                End If
            End If
        End If
    End Sub

End Class
