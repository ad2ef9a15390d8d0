Imports DevExpress.XtraEditors
Partial Public Class frmPrimkaKalkulacijaDev
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The highest calculation number of the MT and year. Foreign-currency calculations share the
    ''' numbers (and the ID layout) of KalkulacijeG with frmKalkulacijaTrg, so all of them count.
    ''' Returns 0 when there is none or the query fails.
    ''' </summary>
    Private Function ZadnjaKalk() As Long
        Return ZadnjiBroj("Select Max(Broj) from KalkulacijeG where MT=@p0 And Godina=@p1")
    End Function

    ''' <summary>
    ''' The highest number of the regular receipts (VrstaSkladista 'T', as btnSpremi writes them) of
    ''' the MT and year. Returns 0 when there is none or the query fails.
    ''' </summary>
    Private Function ZadnjaPrimka() As Long
        Return ZadnjiBroj("Select Max(BrojPrimke) from PrimkeG where VrstaSkladista='T' and MT=@p0 And Godina=@p1")
    End Function

    ''' <summary>
    ''' The query's value for the MT (@p0) and year (@p1), read on a connection of its own:
    ''' btnSpremi and btnTroskovi propose the number while their transaction is open on
    ''' myConnection, which then takes no command outside it.
    ''' </summary>
    Private Function ZadnjiBroj(ByVal SQL As String) As Long
        Try
            Using veza As New SqlClient.SqlConnection(myConnection.ConnectionString), cmd As New SqlClient.SqlCommand(SQL, veza)
                cmd.Parameters.AddWithValue("@p0", cboMT.SelectedValue)
                cmd.Parameters.AddWithValue("@p1", nudGodina.Value)
                veza.Open()
                Dim br As Object = cmd.ExecuteScalar()
                If br IsNot Nothing AndAlso Not IsDBNull(br) Then Return CLng(br)
            End Using
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Loads the foreign-currency receipt/calculation (DeviznaKalk=1) for MT, year and number with
    ''' its costs, lines and country prices, and sets the buttons for a closed, cancelled, locked or
    ''' new document.
    ''' </summary>
    Private Sub PrikaziPrimku()
        Try
            Dim dt As DataTable = SelectResultPar("Select * from KalkulacijeG where DeviznaKalk=1 and MT=@p0 and Godina=@p1 and Broj=@p2", cboMT.SelectedValue, nudGodina.Value, nudBroj.Value)

            If dt.Rows.Count > 0 Then
                Dim red As DataRow = dt.Rows(0)
                nudIDKalk.Value = red("ID")
                cboDobavljac.SelectedValue = red("Dobavljac")
                dtpDatum.Value = red("Datum")
                dtpVrijediOd.Value = red("VrijediOd")
                txtNapomena.Text = "" & red("Napomena")
                txtValuta.Text = "" & red("Valuta")
                If Not IsDBNull(red("Tecaj")) Then nudTecaj.Value = red("Tecaj")
                If Not IsDBNull(red("IznosRn")) Then nudIznosRacuna.Value = red("IznosRn")

                Dim dtTroskovi As DataTable = SelectResultPar("Select isnull(sum(IznosKn),0) as Uk from KalkulacijeT where ID=@p0", nudIDKalk.Value)
                nudZavisniTroskovi.Value = dtTroskovi.Rows(0).Item("Uk")

                LockPeriod = PostojiLock(red("Datum"), cboMT.SelectedValue)

                If red("Zakljuceno") = True Then
                    btnUpdateGlave.Enabled = False
                    btnSpremi.Enabled = False
                    btnZakljuci.Enabled = False
                    btnBrisi.Enabled = False
                    btnRasporedTroskova.Enabled = False
                    If red("Storno") = True Then
                        lblStatusDok.Text = ml_string(3336, "DOKUMENT STORNIRAN !")
                    Else
                        lblStatusDok.Text = ml_string(3337, "DOKUMENT ZAKLJUČEN !")
                    End If
                Else
                    btnUpdateGlave.Enabled = True
                    btnSpremi.Enabled = True
                    btnZakljuci.Enabled = True
                    btnBrisi.Enabled = True
                    btnRasporedTroskova.Enabled = True
                    lblStatusDok.Text = ml_string(92, "DOKUMENT NIJE ZAKLJUČEN !")
                End If

                If LockPeriod = True Then
                    btnUpdateGlave.Enabled = False
                    btnSpremi.Enabled = False
                    btnZakljuci.Enabled = False
                    btnBrisi.Enabled = False
                    btnRasporedTroskova.Enabled = False
                    lblStatusDok.Text += ml_string(3338, " PERIOD JE ZAKLJUČAN !")
                End If
                lblStatusDok.Visible = True
            Else
                nudIDKalk.Value = 0
                txtNapomena.Clear()
                nudIznosRacuna.Value = 0
                nudZavisniTroskovi.Value = 0
                dtpDatum.Value = Date.Now
                dtpVrijediOd.Value = Date.Now
                btnUpdateGlave.Enabled = True
                btnSpremi.Enabled = True
                btnZakljuci.Enabled = True
                btnBrisi.Enabled = True
                btnRasporedTroskova.Enabled = True
                lblStatusDok.Text = ""
                lblStatusDok.Visible = False
            End If

            PrikaziStavke(nudIDKalk.Value)
            Raspored()
            UcitajMPC_DrugeDrzave()
            NovaStavka()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Lists the lines of the document: each calculation line (KalkulacijeS) with the quantity and
    ''' barcode of the receipt line of the same number (PrimkeS), which btnSpremi writes together.
    ''' The next line number follows the last one.
    ''' </summary>
    Private Sub PrikaziStavke(ByVal IDKalk As Long)
        Try
            dgvPrimkaKalk.DataSource = SelectResultPar("SELECT KalkulacijeS.RB, KalkulacijeS.IDArtikla, case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, " & _
                                                    "PrimkeS.Kolicina, KalkulacijeS.FakturnaCijena, KalkulacijeS.UkupniRabat_P, KalkulacijeS.UkupniRabat_KN, KalkulacijeS.NC, KalkulacijeS.Marza_P, KalkulacijeS.Marza_KN, " & _
                                                    "KalkulacijeS.PDV_ID, KalkulacijeS.PDV_P, KalkulacijeS.PDV_KN, KalkulacijeS.Ambalaza, KalkulacijeS.MPC, KalkulacijeS.FakturnaCijena_Valuta, " & _
                                                    "KalkulacijeS.RbtOsnovni_Valuta as RBTOsnovni_Valuta, KalkulacijeS.NC_Valuta, KalkulacijeS.Carina_P, KalkulacijeS.Carina_KN, KalkulacijeS.Trosarina_P, " & _
                                                    "KalkulacijeS.Trosarina_KN, KalkulacijeS.ZavisniTrosak, PrimkeS.EAN " & _
                                                    "FROM KalkulacijeS INNER JOIN PrimkeS ON KalkulacijeS.ID = PrimkeS.IDGlave AND KalkulacijeS.RB = PrimkeS.BrStavke " & _
                                                    "LEFT JOIN Artikli ON Artikli.ID = KalkulacijeS.IDArtikla " & _
                                                    "WHERE KalkulacijeS.ID = @p0 ORDER BY KalkulacijeS.RB", IDKalk)

            If dgvPrimkaKalk.RowCount > 0 Then
                nudRB.Value = dgvPrimkaKalk.Rows(dgvPrimkaKalk.RowCount - 1).Cells("RB").Value + 1
                dgvPrimkaKalk.FirstDisplayedScrollingRowIndex = dgvPrimkaKalk.RowCount - 1
            Else
                nudRB.Value = 1
            End If
            dgvPrimkaKalk.CurrentCell = Nothing
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(4269, "Greška pri prikazu stavaka kalkulacija"), ml_string(1037, "Kalkulacija"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the selected line into the entry fields; Prikaz(4) then fills the totals and the
    ''' currency fields from its retail price.
    ''' </summary>
    Private Sub PrikaziStavku()
        Try
            Dim red As DataGridViewRow = dgvPrimkaKalk.SelectedRows(0)
            nudRB.Value = red.Cells("RB").Value
            nudIDArtikla.Value = red.Cells("IDArtikla").Value
            lblNazivArtikla.Text = "" & red.Cells("Naziv").Value
            txtEAN.Text = "" & red.Cells("EAN").Value
            nudKolicina.Value = red.Cells("Kolicina").Value
            nudFakturnaValuta.Value = red.Cells("FakturnaCijena_Valuta").Value
            nudFakturna.Value = red.Cells("FakturnaCijena").Value
            nudRabatP.Value = red.Cells("UkupniRabat_P").Value
            nudRbt.Value = red.Cells("UkupniRabat_KN").Value
            nudRbtValuta.Value = red.Cells("RBTOsnovni_Valuta").Value
            nudNCValuta.Value = red.Cells("NC_Valuta").Value
            nudNC.Value = red.Cells("NC").Value
            nudCarinaP.Value = red.Cells("Carina_P").Value
            nudCarina.Value = red.Cells("Carina_KN").Value
            nudTrosarinaP.Value = red.Cells("Trosarina_P").Value
            nudTrosarina.Value = red.Cells("Trosarina_KN").Value
            nudTrosak.Value = red.Cells("ZavisniTrosak").Value
            nudMarzaP.Value = red.Cells("Marza_P").Value
            nudMarza.Value = red.Cells("Marza_KN").Value
            nudPDVID.Value = red.Cells("PDV_ID").Value
            nudPDVP.Value = red.Cells("PDV_P").Value
            nudPDV.Value = red.Cells("PDV_KN").Value
            nudAmbalaza.Value = red.Cells("Ambalaza").Value
            nudMPC.Value = red.Cells("MPC").Value

            Prikaz(4)

            If lblZaliha.Visible Then
                lblZaliha.Text = ZalihaArtikla(cboMT.SelectedValue, Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59"), nudIDArtikla.Value)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Clears the entry fields for a new line, numbered after the last line in the grid.
    ''' </summary>
    Private Sub NovaStavka()
        txtEAN.Text = ""
        txtEAN.Enabled = True
        lblNazivArtikla.Text = ""
        lblZaliha.Text = ""
        nudIDArtikla.Value = 0
        nudZadnjaMPC.Value = 0

        For Each nud As NumericUpDown In New NumericUpDown() {nudKolicina, nudFakturnaValuta, nudFakturna, nudRabatP, nudRbt, nudRbtValuta, nudNCValuta, nudNC, _
                                                             nudCarinaP, nudCarina, nudTrosarinaP, nudTrosarina, nudTrosak, nudMarzaP, nudMarza, nudVPC, _
                                                             nudPDVID, nudPDVP, nudPDV, nudAmbalaza, nudMPC, _
                                                             nudUKFakturna, nudUKRbt, nudUKNC, nudUKCarina, nudUKTrosarina, nudUKTrosak, nudUKMarza, nudUKVPC, nudUKPDV, nudUKAmbalaza, nudUKMPC, _
                                                             nudCarina_Valuta, nudTrosarina_Valuta, nudTrosak_Valuta, nudMarza_Valuta, nudVPC_Valuta, nudPDV_Valuta, nudAmbalaza_Valuta, nudMPC_Valuta}
            nud.Value = 0
        Next

        If dgvPrimkaKalk.RowCount > 0 Then
            nudRB.Value = dgvPrimkaKalk.Rows(dgvPrimkaKalk.RowCount - 1).Cells("RB").Value + 1
        Else
            nudRB.Value = 1
        End If
    End Sub

    ''' <summary>
    ''' Puts the chosen article on the entry line. An article already on the document selects and
    ''' shows that line; otherwise its name, VAT, packaging and main barcode are filled in, with the
    ''' retail price of its last closed calculation at this MT for comparison.
    ''' </summary>
    Private Sub PostaviArtikl(ByVal ID As Long)
        Try
            For i As Integer = 0 To dgvPrimkaKalk.RowCount - 1
                If dgvPrimkaKalk.Rows(i).Cells("IDArtikla").Value = ID Then
                    dgvPrimkaKalk.Rows(i).Selected = True
                    PrikaziStavku()
                    Exit Sub
                End If
            Next

            Dim dt As DataTable = SelectResultPar("Select * From Artikli where ID=@p0", ID)
            lblNazivArtikla.Text = dt.Rows(0).Item("Naziv") & IIf(Len("" & dt.Rows(0).Item("Sifra")) > 0, " ( " & dt.Rows(0).Item("Sifra") & " )", "")
            nudPDVID.Value = CDec(dt.Rows(0).Item("Porez"))
            nudAmbalaza.Value = CDec(dt.Rows(0).Item("Ambalaza"))

            dt = SelectResultPar("Select * from PoreziPDV where ID=@p0", nudPDVID.Value)
            If dt.Rows.Count = 0 Then
                XtraMessageBox.Show(ml_string(4147, "PDV nije definiran !!!"), ml_string(4148, "Pretraga poreza"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtEAN.Select(0, Len(txtEAN.Text))
                txtEAN.Focus()
                Exit Sub
            End If
            nudPDVP.Value = CDec(dt.Rows(0).Item("Stopa"))

            dt = SelectResultPar("Select EAN from EAN where IDArtikla=@p0 order by GlavniEAN desc", ID)
            If dt.Rows.Count > 0 Then txtEAN.Text = dt.Rows(0).Item("EAN")

            dt = SelectResultPar("Select KalkulacijeS.MPC from KalkulacijeG inner join KalkulacijeS on KalkulacijeG.ID=KalkulacijeS.ID " & _
                                 "where KalkulacijeG.Zakljuceno=1 and KalkulacijeG.Storno=0 and KalkulacijeG.MT=@p0 and KalkulacijeS.IDArtikla=@p1 " & _
                                 "order by KalkulacijeG.DatumZaklj desc", cboMT.SelectedValue, ID)
            If dt.Rows.Count > 0 Then nudZadnjaMPC.Value = dt.Rows(0).Item("MPC") Else nudZadnjaMPC.Value = 0

            If lblZaliha.Visible Then
                lblZaliha.Text = ZalihaArtikla(cboMT.SelectedValue, Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59"), ID)
            End If

            nudKolicina.Focus()
        Catch ex As Exception
            Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Locks the foreign-currency calculation and its receipt (KalkulacijeG and PrimkeG of the same
    ''' ID) after the checks frmKalkulacijaTrg makes, then shows the document locked.
    ''' </summary>
    Private Sub btnZakljuci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZakljuci.Click
        If Not modVI_Postavke.SmijeDOK_NaBazi(cboMT.SelectedValue, "KALK_TRG") Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Exit Sub
        End If
        If Not DozvolaOK(56, gUserID, True) Then Exit Sub
        If dgvPrimkaKalk.RowCount = 0 Then
            XtraMessageBox.Show(ml_string(3356, "DOKUMENT KOJI NE SADRŽI STAVKE NIJE MOGUĆE ZAKLJUČITI."), ml_string(3999, "KALKULACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If ZBO_Z(cboMT.SelectedValue) = vbNullString Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If
        Dim dr As DataTable = SelectResultPar("select Datum from KalkulacijeG where ID=@p0", nudIDKalk.Value)
        If dr.Rows.Count = 0 Then
            XtraMessageBox.Show(ml_string(4301, "ID KALKULACIJE ") & nudIDKalk.Value & ml_string(3358, " NE POSTOJI U BAZI."), ml_string(3999, "KALKULACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' The closing date as ZakljuciKalkulaciju takes it: the open fiscal day, or the document's date.
        Dim datum As Date = If(GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1", ZBO_Datum(cboMT.SelectedValue), CDate(dr.Rows(0).Item("Datum")).Date).Add(Date.Now.TimeOfDay)
        If PostojiInventura(datum, cboMT.SelectedValue, "T") Then
            XtraMessageBox.Show(ml_string(4167, "Datum zaključenja dokumenta ne može biti prije već zaključene inventure!"), ml_string(4168, "Provjera da li postoji zaključena inventura"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If Not ProvjeraMinusaDokumenta(cboMT.SelectedValue, datum, "KAL", CLng(nudIDKalk.Value), nudBroj.Value, "T") Then Exit Sub
        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3359, "ZAKLJUČENJE DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        poruka_radim(False, "", "")
        Dim zakljuceno As Boolean = ZakljuciKalkulaciju(nudIDKalk.Value, True)
        poruka_radim(True, "", "")
        If zakljuceno Then
            PrikaziPrimku()
        Else
            XtraMessageBox.Show(ml_string(3360, "GREŠKA PRI ZAKLJUČENJU DOKUMENTA !"), ml_string(3359, "ZAKLJUČENJE DOKUMENTA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

End Class
