' Loads a wholesale invoice or a delivery note by site, year and number, fills the header
' controls, totals and item grid, and sets which edit buttons are available. Leaving nudBroj
' triggers PostaviRacun and then PrikaziStavke. PostaviRacun sets nudID and Devizni, and
' PrikaziStavke reads both, so the header must be loaded first. chkOtpremnica picks the table
' family: VPRGlava and VPRStavke for invoices, OtpremnicaG and OtpremnicaS for delivery notes.
' IzracunajStavku1 and NovaStavka work on the single-item entry fields above the grid.
Imports System.Drawing.Printing
Imports DevExpress.XtraEditors
Imports System.Data.OracleClient
Imports DevExpress.XtraEditors.Repository
Imports System.ServiceModel
Imports OpenNETCF.Desktop.Communication
Imports Microsoft.Office.Interop


Partial Public Class frmRacun_Virman
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Derives the item's discount percent, VAT, PP amount, invoice price and margin from VPC,
    ''' discount amount, rates and purchase price. Example: VPC 100, discount 10, VAT rate 25, PP
    ''' rate 0 and NC 60 give 10 %, VAT 22.5, PP 0, price 90, margin 30 and margin 50 %. When VPC is
    ''' 0 the first division throws, and the empty catch leaves every field unchanged.
    ''' </summary>
    Private Sub IzracunajStavku1()
        Try

            nudRabatPosto.Value = (nudRabatIznos.Value / nudVPC.Value) * 100
            nudIznosPDV.Value = ((nudVPC.Value - nudRabatIznos.Value) * nudStopa.Value) / 100
            nudIznosPP.Value = ((nudVPC.Value - nudRabatIznos.Value) * nudPPStopa.Value) / 100
            nudFakturna.Value = (nudVPC.Value - nudRabatIznos.Value)

            ' This depends on nudFakturna having been set just above. If NC is 0, the next line
            ' throws after all the earlier values are already stored, so only nudMarzaP keeps its
            ' old value.
            nudMarzaKn.Value = nudFakturna.Value - nudNC.Value
            nudMarzaP.Value = (nudMarzaKn.Value / nudNC.Value) * 100

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Clears every item entry field for a new item and re-enables EAN entry. It also resets both
    ''' IzracunatoDevizno flags and the stock label.
    ''' </summary>
    Private Sub NovaStavka()
        txtEAN.Text = Nothing
        txtNazivArtikla.Text = Nothing
        txtOpis.Text = Nothing
        nudKolicina.Value = 0
        nudVPC.Value = 0
        nudStopa.Value = 0
        nudRabatIznos.Value = 0
        nudFakturna.Value = 0
        nudIznosPDV.Value = 0
        ' Next item number follows the last listed item, or is 1 for an empty grid.
        If dgvRacuni.RowCount > 0 Then
            nudRB.Value = dgvRacuni.Rows(dgvRacuni.RowCount - 1).Cells("BrStavke").Value + 1
        Else
            nudRB.Value = dgvRacuni.Rows.Count + 1
        End If
        nudIDArtikla.Value = 0
        nudAmbalaza.Value = 0
        nudNC.Value = 0
        nudMarzaP.Value = 0
        nudMarzaKn.Value = 0
        nudMPC.Value = 0
        nudPDVID.Value = 0
        txtJMJ.Text = ""
        txtEAN.Enabled = True
        IzracunatoDevizno = False
        IzracunatoDevizno1 = False
        lblZaliha.Text = "0,000"
        nudPPID.Value = 0
        nudPPStopa.Value = 0
        nudIznosPP.Value = 0

        PostaviPartnera()
    End Sub

    ''' <summary>
    ''' Returns the partner's company name from Adresar, or "???" when no row has that ID.
    ''' </summary>
    Private Function NazivPartnera(ByVal ID As Long) As String
        Dim dt As DataTable
        Dim Naziv As String = Nothing

        dt = SelectResult("Select NazivTvrtke from Adresar where ID=" & ID, Nothing, True)

        If dt.Rows.Count > 0 Then
            Naziv = dt.Rows(0).Item("NazivTvrtke")
        Else
            Naziv = "???"
        End If

        Return Naziv
    End Function

    ''' <summary>
    ''' Returns the partner's VrstaObveznika from Adresar, or 0 when the ID is not found.
    ''' </summary>
    Private Function VrstaPartnera(ByVal ID As Long) As Integer
        Dim dt As DataTable
        Dim VrstaObveznika As Integer = Nothing

        dt = SelectResult("Select VrstaObveznika from Adresar where ID=" & ID, Nothing, True)

        If dt.Rows.Count > 0 Then
            VrstaObveznika = dt.Rows(0).Item("VrstaObveznika")
        Else
            VrstaObveznika = 0
        End If

        Return VrstaObveznika
    End Function

    ''' <summary>
    ''' Reads the document header for the current site, year and number into the form, or clears the
    ''' form when nothing matches. It then recomputes the totals from the item table.
    ''' </summary>
    Public Sub PostaviRacun()
        Dim dt As DataTable
        Dim dt1 As DataTable

        Try

            dt = Nothing
            dt1 = Nothing

            If Not (chkOtpremnica.Checked) Then

                dt = SelectResult("Select * from VPRGlava where MT=" & cboMT.SelectedValue & " and Godina=" & nudGodina.Value & " and Broj=" & nudBroj.Value, Nothing, True)

                If dt.Rows.Count > 0 Then

                    ' Looks up the delivery note linked to this invoice. dt1 is set whenever dt
                    ' has a row, so the later dt1.Rows check never meets Nothing.
                    dt1 = SelectResult("Select * from OtpremnicaG where VPRID=" & dt.Rows(0).Item("ID"), Nothing, True)

                End If

            Else

                ' Konsignacija selects storage type 'K', otherwise 'T'. The left join adds the
                ' linked invoice's Auto flag as KreiranAuto, which is 0 when no invoice is linked.
                dt = SelectResult("Select OtpremnicaG.*,isnull(VPRGLAVA.Auto,0) as KreiranAuto from OtpremnicaG left join VPRGLAVA on OtpremnicaG.VPRID=VPRGLAVA.id  where OtpremnicaG.MT=" & cboMT.SelectedValue & " and OtpremnicaG.Godina=" & nudGodina.Value & " and OtpremnicaG.Broj=" & nudBroj.Value & " and OtpremnicaG.VrstaSkladista='" & IIf(chkKonsignacija.Checked, "K", "T") & "'", Nothing, True)

            End If

            If dt.Rows.Count > 0 Then

                nudID.Value = dt.Rows(0).Item("ID")
                dtpDatum.Value = dt.Rows(0).Item("Datum")
                dtpDatumZaklj.Value = dt.Rows(0).Item("DatumZaklj")

                If Not (chkOtpremnica.Checked) Then
                    ' The two labels are always set as opposites: an auto-created invoice gets "0"
                    ' and "1", any other gets "1" and "0".
                    If dt.Rows(0).Item("Auto") = True Then
                        lblFakturaIzOtpremnice.Text = "0"
                        lblAuto.Text = "1"
                    Else
                        lblFakturaIzOtpremnice.Text = "1"
                        lblAuto.Text = "0"
                    End If

                    If dt.Rows(0).Item("Valuta") <> 0 Then
                        Devizni = True
                        chkDevizni.Checked = True
                    Else
                        Devizni = False
                        chkDevizni.Checked = False
                    End If

                    ' The stored Valuta value is used directly as the list index. Index 0 is also
                    ' the value that marks the invoice as not foreign-currency.
                    cboValuta.SelectedIndex = dt.Rows(0).Item("Valuta")
                    cboOslobodjenja.SelectedIndex = dt.Rows(0).Item("PDVOslID")


                    nudTecaj.Value = dt.Rows(0).Item("Tecaj")

                    If dt1.Rows.Count = 0 Then
                        nudIDOtpremnice.Value = 0
                        nudBrojOtpremnice.Value = 0
                    Else
                        nudIDOtpremnice.Value = dt1.Rows(0).Item("ID")
                        nudBrojOtpremnice.Value = dt1.Rows(0).Item("Broj")
                    End If
                    dtpDospijece.Value = dt.Rows(0).Item("Dospijece")
                    cboIsporuka.SelectedValue = dt.Rows(0).Item("IDIsporuke")


                Else
                    If dt.Rows(0).Item("KreiranAuto") = True Then
                        lblFakturaIzOtpremnice.Text = "0"
                        lblAuto.Text = "1"
                    Else
                        lblFakturaIzOtpremnice.Text = "1"
                        lblAuto.Text = "0"
                    End If

                    nudIDOtpremnice.Value = dt.Rows(0).Item("ID")
                    nudBrojOtpremnice.Value = dt.Rows(0).Item("Broj")
                    ' Delivery note headers supply no due date here, so it defaults to the current
                    ' time.
                    dtpDospijece.Value = Date.Now

                End If

                nudIDPartner.Value = dt.Rows(0).Item("PartnerID")
                txtNapomena.Text = dt.Rows(0).Item("Napomena").ToString()
                txtNapomena2.Text = dt.Rows(0).Item("Napomena2").ToString()
                lblKupac.Text = NazivPartnera(nudIDPartner.Value)
                nudVrstaKupca.Text = VrstaPartnera(nudIDPartner.Value)

                If chkOtpremnica.Checked Then
                    If cboIsporuka.Visible Then

                        cboIsporuka.SelectedValue = dt.Rows(0).Item("IDIsporuke")
                        cboMTDrugeDrzave.SelectedValue = dt.Rows(0).Item("MTIsporuke")

                    End If
                End If

                LockPeriod = PostojiLock(dt.Rows(0).Item("Datum"), cboMT.SelectedValue)

                ' The closed and cancelled status is applied first, and the period lock below then
                ' overrides it. For example, a closed, uncancelled document in a locked period
                ' shows "DOKUMENT ZAKLJUČEN ! PERIOD JE ZAKLJUČAN !" and has every button
                ' disabled.
                If dt.Rows(0).Item("Zakljuceno") = True Then
                    btnUpdateGlave.Enabled = False
                    btnSpremi.Enabled = False
                    btnZakljuci.Enabled = False
                    btnBriši.Text = ml_string(3335, "STORNO")

                    If dt.Rows(0).Item("Storno") = True Then
                        btnBriši.Enabled = False
                        lblStatusDok.Text = ml_string(3336, "DOKUMENT STORNIRAN !")
                    Else
                        lblStatusDok.Text = ml_string(3337, "DOKUMENT ZAKLJUČEN !")
                        btnBriši.Enabled = True
                    End If
                Else
                    btnUpdateGlave.Enabled = True
                    btnSpremi.Enabled = True
                    lblStatusDok.Text = ml_string(92, "DOKUMENT NIJE ZAKLJUČEN !")
                    btnZakljuci.Enabled = True
                    btnBriši.Text = ml_string(296, "Briši")
                    btnBriši.Enabled = True
                End If
                If LockPeriod Then
                    btnUpdateGlave.Enabled = False
                    btnSpremi.Enabled = False
                    lblStatusDok.Text = lblStatusDok.Text & ml_string(3338, " PERIOD JE ZAKLJUČAN !")
                    btnZakljuci.Enabled = False
                    btnBriši.Text = ml_string(296, "Briši")
                    btnBriši.Enabled = False
                End If

                lblStatusDok.Visible = True


            Else

                ' No matching header: the form is cleared but the typed number is kept, and all
                ' buttons are enabled so a new document can be entered under that number.
                BrisiGlavu(False)

                lblStatusDok.Visible = False
                nudID.Value = 0
                nudIDOtpremnice.Value = 0
                nudBrojOtpremnice.Value = 0
                lblFakturaIzOtpremnice.Text = "0"

                btnSpremi.Enabled = True
                lblStatusDok.Text = ""
                btnZakljuci.Enabled = True
                btnBriši.Text = ml_string(296, "Briši")
                btnBriši.Enabled = True
                btnUpdateGlave.Enabled = True
                dtpDatumZaklj.Value = Format(Convert.ToDateTime("1900-01-01 00:00:00.000"), "dd.MM.yyyy")

                PrikaziZaPovezanaPoduzeca(False)
            End If

            ' This always runs, even when no header was found and nudID is 0. Foreign-currency
            ' invoices read VPRStavkeValuta here only when mDevizniRac_Devize is also set, as in
            ' PrikaziStavke, so totals and listed items come from the same table.
            If Not chkOtpremnica.Checked Then
                If Devizni And mDevizniRac_Devize Then
                    dt = SelectResult("Select sum(FakturnaCijena*Kolicina) as Netto, sum(VPC*kolicina) as Osn, sum(RabatIznos*kolicina) as Pop, sum(Kolicina*(PPIznos+PDVIznos+FakturnaCijena+Ambalaza)) as Bruto, sum(Kolicina*Ambalaza) as Amb from VPRStavkeValuta where ID=" & nudID.Value, Nothing, True)
                Else
                    dt = SelectResult("Select sum(FakturnaCijena*Kolicina) as Netto, sum(VPC*kolicina) as Osn, sum(RabatIznos*kolicina) as Pop, sum(Kolicina*(PPIznos+PDVIznos+FakturnaCijena+Ambalaza)) as Bruto, sum(Kolicina*Ambalaza) as Amb from VPRStavke where ID=" & nudID.Value, Nothing, True)
                End If
            Else
                dt = SelectResult("Select sum(FakturnaCijena*Kolicina) as Netto, sum(VPC*kolicina) as Osn, sum(RabatIznos*kolicina) as Pop, sum(Kolicina*(PPIznos+PDVIznos+FakturnaCijena+Ambalaza)) as Bruto, sum(Kolicina*Ambalaza) as Amb from OtpremnicaS where ID=" & nudID.Value, Nothing, True)
            End If

            ' SQL SUM over zero rows still returns one row, with NULLs in it, so Rows(0) always
            ' exists and this check turns an empty document into zero totals. Example: one item of
            ' quantity 2 with VPC 100, discount 10, price 90, VAT 22.5 and no PP or packaging
            ' gives Osn 200, Pop 20, Netto 180 and Bruto 225. Osn fills nudSumaNetto and Netto
            ' fills nudSumaNettoIznos.
            If Not IsDBNull(dt.Rows(0).Item("Osn")) Then

                nudSumaNetto.Value = dt.Rows(0).Item("Osn")
                nudSumaBrutto.Value = dt.Rows(0).Item("Bruto")
                nudSumaPopust.Value = dt.Rows(0).Item("Pop")
                nudSumaNettoIznos.Value = dt.Rows(0).Item("Netto")
                nudPovNaknada.Value = dt.Rows(0).Item("Amb")

            Else

                nudSumaNetto.Value = 0
                nudSumaBrutto.Value = 0
                nudSumaPopust.Value = 0
                nudSumaNettoIznos.Value = 0
                nudPovNaknada.Value = 0


            End If

        Catch ex As Exception

            ' Any failure while loading disables all four edit buttons, so a partly loaded
            ' document cannot be saved, closed or deleted.
            btnUpdateGlave.Enabled = False
            btnSpremi.Enabled = False
            btnZakljuci.Enabled = False
            btnBriši.Enabled = False

            If Not chkOtpremnica.Checked Then
                XtraMessageBox.Show(ex.Message, ml_string(5517, "VP RAČUNI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                XtraMessageBox.Show(ex.Message, ml_string(5518, "OTPREMNICA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try

    End Sub


    ''' <summary>
    ''' Binds the items of document nudID to the grid and sets the VAT and PP options from the
    ''' header. It then sets the next item number and scrolls to the last row.
    ''' </summary>
    Public Sub PrikaziStavke()
        Try


            Dim dt As DataTable
            Dim dt1 As DataTable

            If Not (chkOtpremnica.Checked) Then

                If Devizni And mDevizniRac_Devize Then

                    ' Items from the foreign-currency table always show the catalog name, with the
                    ' code in parentheses when the code is not empty. For example, "Vijak" with
                    ' code "V10" shows as "Vijak( V10 )". The inner join leaves out any item whose
                    ' article is missing from Artikli.
                    dt1 = SelectResult(" Select VPRStavkeValuta.ID,VPRStavkeValuta.BrStavke,VPRStavkeValuta.IDArtikla,VPRStavkeValuta.Kolicina,VPRStavkeValuta.NC,VPRStavkeValuta.RabatIznos,VPRStavkeValuta.Marza,VPRStavkeValuta.MarzaIznos, VPRStavkeValuta.PDVID,VPRStavkeValuta.PDVStopa,VPRStavkeValuta.PDVIznos,VPRStavkeValuta.Ambalaza,VPRStavkeValuta.MPC,VPRStavkeValuta.VPC,VPRStavkeValuta.Rabat,VPRStavkeValuta.FakturnaCijena,VPRStavkeValuta.EAN, " & " case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as NazivArtikla, VPRStavkeValuta.Napomena,VPRStavkeValuta.JMJ, VPRStavkeValuta.Kolicina*VPRStavkeValuta.FakturnaCijena as Iznos,Artikli.Vrsta,VPRStavkeValuta.PPID,VPRStavkeValuta.PPStopa,VPRStavkeValuta.PPIznos,'UMR' as Umr" & " from VPRStavkeValuta inner join Artikli on Artikli.ID = VPRStavkeValuta.IDArtikla" & " where VPRStavkeValuta.ID=" & nudID.Value & " order by VPRStavkeValuta.BrStavke", Nothing, True)

                    dgvRacuni.DataSource = dt1

                    If dt1.Rows.Count > 0 Then
                    End If

                Else
                    ' Here the name stored on the item wins whenever it differs from the catalog
                    ' name. Otherwise the catalog name and code are shown as in the
                    ' foreign-currency query. Iznos is Kolicina times FakturnaCijena.
                    dt1 = SelectResult(" Select VPRStavke.ID,VPRStavke.BrStavke,VPRStavke.IDArtikla,VPRStavke.Kolicina,VPRStavke.NC,VPRStavke.RabatIznos,VPRStavke.Marza,VPRStavke.MarzaIznos, VPRStavke.PDVID,VPRStavke.PDVStopa,VPRStavke.PDVIznos,VPRStavke.Ambalaza,VPRStavke.MPC,VPRStavke.VPC,VPRStavke.Rabat,VPRStavke.FakturnaCijena,VPRStavke.EAN, " & " case when VPRStavke.NazivArtikla<>Artikli.Naziv then VPRStavke.NazivArtikla else case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end end as NazivArtikla, VPRStavke.Napomena,VPRStavke.JMJ, VPRStavke.Kolicina*VPRStavke.FakturnaCijena as Iznos,Artikli.Vrsta,VPRStavke.PPID,VPRStavke.PPStopa,VPRStavke.PPIznos,'UMR' as Umr" & " from VPRStavke inner join Artikli on Artikli.ID = VPRStavke.IDArtikla" & " where VPRStavke.ID=" & nudID.Value & " order by VPRStavke.BrStavke", Nothing, True)

                    dgvRacuni.DataSource = dt1

                    If dt1.Rows.Count > 0 Then
                    End If
                End If

            Else

                dt1 = SelectResult(" Select OtpremnicaS.ID,OtpremnicaS.BrStavke,OtpremnicaS.IDArtikla,OtpremnicaS.Kolicina,OtpremnicaS.NC,OtpremnicaS.RabatIznos,OtpremnicaS.Marza,OtpremnicaS.MarzaIznos, OtpremnicaS.PDVID,OtpremnicaS.PDVStopa,OtpremnicaS.PDVIznos,OtpremnicaS.Ambalaza,OtpremnicaS.MPC,OtpremnicaS.VPC,OtpremnicaS.Rabat,OtpremnicaS.FakturnaCijena,OtpremnicaS.EAN, " & " case when OtpremnicaS.NazivArtikla<>Artikli.Naziv then OtpremnicaS.NazivArtikla else case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end end as NazivArtikla, OtpremnicaS.Napomena,OtpremnicaS.JMJ, OtpremnicaS.Kolicina*OtpremnicaS.FakturnaCijena as Iznos,Artikli.Vrsta,OtpremnicaS.PPID,OtpremnicaS.PPStopa,OtpremnicaS.PPIznos,'UMR' as Umr" & " from OtpremnicaS inner join Artikli on Artikli.ID = OtpremnicaS.IDArtikla" & " where OtpremnicaS.ID=" & nudID.Value & " order by OtpremnicaS.BrStavke", Nothing, True)

                dgvRacuni.DataSource = dt1

                If dt1.Rows.Count > 0 Then
                End If
            End If

            If Not chkOtpremnica.Checked Then

                ' PDV equal to 1 selects rbPDV1 and any other value selects rbPDV2. When there is
                ' no header, the defaults are rbPDV1 with PP unchecked.
                dt = SelectResult("Select PDV,PP from VPRGlava where ID=" & nudID.Value, Nothing, True)

                If dt.Rows.Count > 0 Then
                    If dt.Rows(0).Item("PDV") = 1 Then
                        rbPDV1.Checked = True
                    Else
                        rbPDV2.Checked = True
                    End If
                    If dt.Rows(0).Item("PP") = True Then
                        chkPP.Checked = True
                    Else
                        chkPP.Checked = False
                    End If
                Else
                    rbPDV1.Checked = True
                    chkPP.Checked = False
                End If

            Else
                dt = SelectResult("Select PDV,PP from OtpremnicaG where ID=" & nudID.Value, Nothing, True)
                If dt.Rows.Count > 0 Then
                    If dt.Rows(0).Item("PDV") = 1 Then
                        rbPDV1.Checked = True
                    Else
                        rbPDV2.Checked = True
                    End If
                    If dt.Rows(0).Item("PP") = True Then
                        chkPP.Checked = True
                    Else
                        chkPP.Checked = False
                    End If
                Else
                    rbPDV1.Checked = True
                    chkPP.Checked = False
                End If


            End If

            If dgvRacuni.RowCount > 0 Then
                ' The rows are ordered by BrStavke, so the next number follows the last one even
                ' when numbers have gaps. NovaStavka uses the same rule.
                nudRB.Value = dgvRacuni.Rows(dgvRacuni.RowCount - 1).Cells("BrStavke").Value + 1
            Else
                ' An empty grid gives item number 1.
                nudRB.Value = dgvRacuni.RowCount + 1
            End If

            ' Clears the selection so that no row appears picked for editing.
            dgvRacuni.CurrentCell = Nothing

            ' Scrolls the newest item into view, but only when there is more than one row.
            If dgvRacuni.RowCount > 1 Then
                dgvRacuni.FirstDisplayedScrollingRowIndex = dgvRacuni.RowCount - 1
            End If

        Catch ex As Exception

            ' Unlike a failure in PostaviRacun, a failure here leaves the buttons as they were.
            ' Only the title differs between the two modes.
            If Not chkOtpremnica.Checked Then
                XtraMessageBox.Show(ml_string(4832, "GREŠKA PRI PRIKAZU STAVKI"), ml_string(5517, "VP RAČUNI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                XtraMessageBox.Show(ml_string(4832, "GREŠKA PRI PRIKAZU STAVKI"), ml_string(5518, "OTPREMNICA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try

    End Sub


    ''' <summary>
    ''' Resets the header fields. PostaviRacun passes False, keeping the entered document number so
    ''' a missing document can be created under it.
    ''' </summary>
    Private Sub BrisiGlavu(ByVal BrišiBroj As Boolean)
        nudID.Value = 0
        dtpDatum.Value = Date.Now
        nudIDPartner.Value = 0
        lblKupac.Text = Nothing
        txtNapomena.Text = Nothing
        txtNapomena2.Text = Nothing
        If BrišiBroj Then
            nudBroj.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' Recalculates the item when the discount percent loses focus, not on each change.
    ''' </summary>
    Private Sub nudPopust_posto_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRabatPosto.LostFocus
        IzracunajStavku()
    End Sub

    Private Sub nudPopust_posto_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRabatPosto.ValueChanged
        IzracunatoDevizno = False
    End Sub

    ''' <summary>
    ''' Selects the whole number so that typing replaces it.
    ''' </summary>
    Private Sub nudBroj_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBroj.GotFocus
        nudBroj.Select(0, Len(nudBroj.Text))
    End Sub

    Private Sub nudBroj_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudBroj.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter acts as Tab. Moving focus raises LostFocus, which loads the document.
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudBroj_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBroj.LostFocus

        ' The header comes first because PrikaziStavke uses the nudID and Devizni that
        ' PostaviRacun sets.
        PostaviRacun()
        PrikaziStavke()
    End Sub

    Private Sub txtNapomena_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNapomena.GotFocus
    End Sub

    Private Sub txtNapomena_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNapomena.LostFocus
    End Sub

    Private Sub txtNapomena_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNapomena.TextChanged

    End Sub
End Class
