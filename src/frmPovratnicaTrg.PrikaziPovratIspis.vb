' Form logic for one return document: it loads the document's header, shows one of its lines and
' prints it as a Crystal report. Documents are numbered separately for each combination of
' warehouse kind ("K" when chkKonsignacija is checked, "T" otherwise), cost centre (cboMT) and
' year (nudGodina). PrikaziPovrat finds the header by that key plus nudBroj and writes the
' header's database ID into nudIDPov, or writes 0 when there is no such document. PrikaziStavku
' and btnIspis_Click read their lines through nudIDPov, so PrikaziPovrat must run first.
' LockPeriod and the enabled state of the buttons are set here and limit what the rest of the form
' allows.
Imports DevExpress.XtraEditors
Partial Public Class frmPovratnicaTrg
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Only warns when the chosen date falls outside the year in nudGodina; the date is left
    ''' unchanged, so the mismatch stays until the user corrects it.
    ''' </summary>
    Private Sub dtpDatum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatum.ValueChanged
        If Year(dtpDatum.Value) <> nudGodina.Value Then
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3331, "UPISANI DATUM NE ODGOVARA UPISANOJ GODINI!"), MLString.ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Returns the highest BrojPovrata in the current number series (kind, cost centre, year). An
    ''' empty series gives NULL from Max, which becomes 0. Example: numbers 1 to 7 exist, so the
    ''' result is 7 and the next document can take 8. If the query throws, the exception is caught
    ''' and the function returns its default value of 0.
    ''' </summary>
    Public Function ZadnjiPovrat() As Long
        Try
            Dim temp As DataTable = modSmartOffice.SelectResult("Select Max(BrojPovrata) as Br from PovratG where VrstaSkladista='" & IIf(chkKonsignacija.Checked = True, "K", "T") & "' and MT=" & cboMT.SelectedValue & " And Godina = " & nudGodina.Value, Nothing, True)
            If IsDBNull(temp.Rows(0).Item("Br")) = True Then
                ZadnjiPovrat = 0
            Else
                ZadnjiPovrat = temp.Rows(0).Item("Br")
            End If

            temp = Nothing
        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Fills the line editor from the row selected in dgvPovrat. The row is looked up again by
    ''' header ID, line number and article, so the editor shows the stored values rather than
    ''' whatever the grid cells hold.
    ''' </summary>
    Private Sub PrikaziStavku()
        Try
            ' A click beside the rows (header, empty area) leaves no row selected: nothing to show.
            If dgvPovrat.SelectedRows.Count = 0 Then Exit Sub
            Dim temp As DataTable = Nothing

            temp = modSmartOffice.SelectResult("SELECT PovratS.IDGlave, PovratS.BrStavke, PovratS.IDArtikla, " & _
                                               "case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, " & _
                                               "PovratS.Kolicina, PovratS.NC, PovratS.FakturnaCijena, PovratS.Rabat, " & _
                                               "PovratS.RabatIznos, PovratS.Marza, PovratS.MarzaIznos, PovratS.PDVID, PovratS.PDVStopa, " & _
                                               "PovratS.PDVIznos, PovratS.Ambalaza, PovratS.MPC, PovratS.EAN, PovratS.KolicinaNesukladno " & _
                                               "FROM Artikli INNER JOIN PovratS ON Artikli.ID = PovratS.IDArtikla " & _
                                               "WHERE PovratS.IDGlave =" & nudIDPov.Value & " and PovratS.BrStavke=" & dgvPovrat.SelectedRows(0).Cells.Item("BrStavke").Value & " and PovratS.IDArtikla=" & dgvPovrat.SelectedRows(0).Cells.Item("IDArtikla").Value & _
                                               " ORDER BY PovratS.BrStavke", Nothing, True)

            ' Only the first result row is used. If no line matches, Rows(0) throws and the catch
            ' block shows the error message.
            nudRB.Value = temp.Rows(0).Item("BrStavke")
            txtEAN.Text = temp.Rows(0).Item("EAN").ToString
            lblNazivArtikla.Text = temp.Rows(0).Item("Naziv").ToString
            nudKolicina.Value = temp.Rows(0).Item("Kolicina")
            nudIDArtikla.Value = temp.Rows(0).Item("IDArtikla")
            nudNC.Value = temp.Rows(0).Item("NC")
            nudMarzaP.Value = temp.Rows(0).Item("Marza")
            nudMarza.Value = temp.Rows(0).Item("MarzaIznos")
            nudPDVID.Value = temp.Rows(0).Item("PDVID")
            nudPDVP.Value = temp.Rows(0).Item("PDVStopa")
            nudPDV.Value = temp.Rows(0).Item("PDVIznos")
            nudAmbalaza.Value = temp.Rows(0).Item("Ambalaza")
            nudMPC.Value = temp.Rows(0).Item("MPC")
            nudNesukladno.Value = temp.Rows(0).Item("KolicinaNesukladno")

            ' The stock figure is computed only when this per-user registry setting is "1".
            ' Otherwise lblZaliha keeps its earlier text.
            If GetSetting("Bratenex", "OM", "TrenutnaZalihaDok", "0") = "1" Then
                Dim Zaliha As Decimal
                Zaliha = 0

                ' The date is given as the end of that day (23:59:59), so movements recorded later
                ' on the same day are still counted in the stock.
                Zaliha = ZalihaArtikla(CInt(cboMT.SelectedValue), (Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59")), nudIDArtikla.Value)
                lblZaliha.Text = Zaliha
            End If

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the header identified by kind, cost centre, year and nudBroj. It then sets the editing
    ''' buttons and the status label from the document's state: open, closed, cancelled or in a
    ''' locked period.
    ''' </summary>
    Private Sub PrikaziPovrat()
        Try
            Dim temp As New DataTable
            temp = modSmartOffice.SelectResult("Select * from PovratG where VrstaSkladista='" & IIf(chkKonsignacija.Checked = True, "K", "T") & "' and MT=" & cboMT.SelectedValue & " and Godina=" & nudGodina.Value & " and BrojPovrata=" & nudBroj.Value, Nothing, True)
            If temp.Rows.Count > 0 Then
                cboDobavljac.SelectedValue = temp.Rows(0).Item("PartnerID")
                dtpDatum.Value = temp.Rows(0).Item("Datum")
                If IsDBNull(temp.Rows(0).Item("DatumZaklj")) = True Then
                    ' A header with no closing date shows 1900-01-01 as a placeholder.
                    dtpDatumZaklj.Value = Format(Convert.ToDateTime("1900-01-01 00:00:00.000"), "dd.MM.yyyy")
                Else
                    dtpDatumZaklj.Value = temp.Rows(0).Item("DatumZaklj")
                End If
                nudGodina.Value = temp.Rows(0).Item("Godina")
                nudIDPov.Value = temp.Rows(0).Item("ID")
                txtNapomena.Text = temp.Rows(0).Item("Napomena").ToString
                ' Checked against the document's stored date, not against the value now in
                ' dtpDatum.
                LockPeriod = modSmartOffice.PostojiLock(temp.Rows(0).Item("Datum"), cboMT.SelectedValue)
                ' On a closed document all editing is turned off. The delete button is reused as a
                ' cancel (STORNO) action, and it stays enabled only while the document has not
                ' already been cancelled.
                If temp.Rows(0).Item("Zakljuceno") = True Then
                    btnUpdateGlave.Enabled = False
                    btnSpremi.Enabled = False
                    btnUcitaj.Enabled = False
                    btnZakljuci.Enabled = False
                    btnBriši.Text = MLString.ml_string(3335, "STORNO")
                    If temp.Rows(0).Item("Storno") = True Then
                        btnBriši.Enabled = False
                        lblStatusDok.Text = MLString.ml_string(3336, "DOKUMENT STORNIRAN !")
                    Else
                        lblStatusDok.Text = MLString.ml_string(3337, "DOKUMENT ZAKLJUČEN !")
                        btnBriši.Enabled = True
                    End If
                    chkSlobodniUnosCijene.Visible = False
                Else
                    btnSpremi.Enabled = True
                    btnUcitaj.Enabled = True
                    lblStatusDok.Text = MLString.ml_string(92, "DOKUMENT NIJE ZAKLJUČEN !")
                    btnZakljuci.Enabled = True
                    btnBriši.Text = MLString.ml_string(296, "Briši")
                    btnBriši.Enabled = True
                    btnUpdateGlave.Enabled = True
                    chkSlobodniUnosCijene.Visible = True
                End If

                ' Runs after the closed/open branch, so a locked period overrides the states set
                ' there: saving, header update, closing and deleting are all turned off. The lock
                ' note is appended to the status text that was already set.
                If LockPeriod = True Then
                    btnUpdateGlave.Enabled = False
                    btnSpremi.Enabled = False
                    lblStatusDok.Text = lblStatusDok.Text & MLString.ml_string(3338, " PERIOD JE ZAKLJUČAN !")
                    btnZakljuci.Enabled = False
                    btnBriši.Text = MLString.ml_string(296, "Briši")
                    btnBriši.Enabled = False
                End If
                lblStatusDok.Visible = True
            Else
                ' No document has this number: the form resets to an empty new document. nudIDPov
                ' = 0 means no saved header, and the line queries that use it then return nothing.
                lblStatusDok.Visible = False
                nudIDPov.Value = 0
                btnSpremi.Enabled = True
                btnUcitaj.Enabled = True
                lblStatusDok.Text = ""
                btnZakljuci.Enabled = True
                btnBriši.Text = MLString.ml_string(296, "Briši")
                btnBriši.Enabled = True
                btnUpdateGlave.Enabled = True
                dtpDatum.Value = Date.Now
                dtpDatumZaklj.Value = Format(Convert.ToDateTime("1900-01-01 00:00:00.000"), "dd.MM.yyyy")
                chkSlobodniUnosCijene.Visible = True
                txtNapomena.Clear()
            End If

            ' Counts rows in ambalaza_inventar for document type 2 and this header ID. The button
            ' turns red when any exist and otherwise takes the print button's colour. For a new
            ' document the ID is 0.
            temp = modSmartOffice.SelectResult("select count(id) uk from ambalaza_inventar where vrsta_dokumenta=2 and id_dokumenta=" & nudIDPov.Value, Nothing, True)
            If temp.Rows(0).Item("uk") = 0 Then
                btn_ambalaza.BackColor = btnIspis.BackColor
            Else
                btn_ambalaza.BackColor = Color.Red
            End If
            temp = Nothing


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds the printout from the database rows of the header in nudIDPov, combined with the
    ''' header values shown on the form. The first Try only updates the progress display, so a
    ''' failure there does not stop the report.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Try
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception
        End Try
        Try
            Dim Odjava As Boolean = False
            ' Odjava stays False when the header is not found, for example for an unsaved document
            ' with ID 0.
            Dim PovratS As DataTable = SelectResult("Select OdjavaProdaje from PovratG where ID=" & nudIDPov.Value, Nothing, True)
            If PovratS.Rows.Count > 0 Then
                If PovratS.Rows(0).Item("OdjavaProdaje") = True Then
                    Odjava = True
                Else
                    Odjava = False
                End If
            End If

            ' PDVIznos is recomputed here from the retail price instead of taken from the stored
            ' column: the packaging amount is removed and the tax is taken out of the gross.
            ' Example: MPC 13.00, Ambalaza 0.50, rate 25 gives 12.50 / 1.25 = 10.00 net and 2.50
            ' tax.
            Dim temp As DataTable = modSmartOffice.SelectResult("SELECT PovratS.IDGlave, PovratS.BrStavke, PovratS.IDArtikla, " & _
                                              "case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, " & _
                                              "PovratS.Kolicina, PovratS.NC, PovratS.FakturnaCijena, PovratS.Rabat, " & _
                                              "PovratS.RabatIznos, PovratS.Marza, PovratS.MarzaIznos, PovratS.PDVID, PovratS.PDVStopa, " & _
                                              "(PovratS.mpc-PovratS.ambalaza)/(1+PovratS.PDVstopa/100)*PovratS.PDVstopa/100 PDVIznos, PovratS.Ambalaza, PovratS.MPC, PovratS.EAN, PovratS.KolicinaNesukladno " & _
                                              "FROM Artikli INNER JOIN PovratS ON Artikli.ID = PovratS.IDArtikla " & _
                                              "WHERE PovratS.IDGlave =" & nudIDPov.Value & _
                                              " ORDER BY PovratS.BrStavke", Nothing, True)

            ' Tax recap for the subreport, with one row per rate and tax name. Example line:
            ' quantity 2, NC 8, rate 25 gives nabava 16, pdv_nabava 4, nab_s_pdv 20. The base and
            ' tax use the rate column stopa from porezipdv in the same net-of-packaging formula as
            ' above.
            Dim tempJedinicaMjere As DataTable = modSmartOffice.SelectResult("select porezipdv.Naziv, sum(kolicina*nc) nabava, sum(kolicina*nc*pdvstopa/100) pdv_nabava, sum(kolicina*nc*(1+pdvstopa/100)) nab_s_pdv, " &
                                                                         " sum(kolicina*(mpc-ambalaza)/(1+stopa/100)) osnovica, pdvstopa stopa, sum(kolicina*(mpc-ambalaza)/(1+stopa/100)*stopa/100) porez, sum(kolicina*ambalaza) pov_nak, sum(kolicina*mpc) mpv" &
                                                                         " from povrats inner join porezipdv on povrats.pdvid=porezipdv.ID" &
                                                                         " where povrats.IDGlave = " & nudIDPov.Value & _
                                                                         " group by pdvstopa, naziv ", Nothing, True)

            Dim Report As New rptPovratnicaTrg
            ' The recap goes to the first subreport and the lines go to the main report. Both data
            ' sources are bound before the report is handed to the viewer.
            Report.Subreports(0).SetDataSource(tempJedinicaMjere)
            Report.SetDataSource(temp)
            frmCR.CrystalReportViewer1.ReportSource = Report
            ' Parameters starting with "m" are translated captions. ml_string returns the text for
            ' the given ID, and the literal is used as the fallback.
            Report.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
            Report.SetParameterValue("mDobavljac", MLString.ml_string(520, "Dobavljač:"))
            Report.SetParameterValue("mNapomena", MLString.ml_string(93, "Napomena:"))
            Report.SetParameterValue("mBrojDokumenta", MLString.ml_string(2434, "Broj dokumenta:"))
            Report.SetParameterValue("mDatum", MLString.ml_string(96, "Datum:"))
            Report.SetParameterValue("mDatumZakljucenja", MLString.ml_string(880, "Datum zaključenja:"))
            Report.SetParameterValue("mRB", MLString.ml_string(57, "RB"))
            Report.SetParameterValue("mNazivArtikla", MLString.ml_string(120, "Naziv artikla"))
            Report.SetParameterValue("mKolicina", MLString.ml_string(446, "Količina"))
            Report.SetParameterValue("mNesukladno", MLString.ml_string(1924, "Nesukladno"))
            Report.SetParameterValue("mNC", MLString.ml_string(117, "NC"))
            Report.SetParameterValue("mPDV", MLString.ml_string(942, "PDV%"))
            Report.SetParameterValue("mPDV1", MLString.ml_string(875, "PDV"))
            Report.SetParameterValue("mAmbalaza", MLString.ml_string(90, "Ambalaža"))
            Report.SetParameterValue("mMPC", MLString.ml_string(118, "MPC"))
            Report.SetParameterValue("mUkupno", MLString.ml_string(2220, "Ukupno:"))

            Report.SetParameterValue("NazivKorisnika", modSmartOffice.mNazivKorisnika)
            Report.SetParameterValue("AdresaKorisnika", modSmartOffice.mAdresaKorisnika)
            Report.SetParameterValue("Tel", modSmartOffice.mTelefon)
            Report.SetParameterValue("Fax", modSmartOffice.mFax)
            Report.SetParameterValue("Ziro", modSmartOffice.mZiro)
            Report.SetParameterValue("MB", modSmartOffice.mOIB)

            Report.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
            Report.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
            Report.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
            Report.SetParameterValue("mMB", MLString.ml_string(15, "OIB:"))

            ' The footer holds the program version, machine name, user name and print time.
            Report.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(DateTime.Now, "dd.MM.yyyy HH:mm:ss"))

            Report.SetParameterValue("MT", cboMT.Text)
            Report.SetParameterValue("Datum", dtpDatum.Value)
            ' Prints the same 1900-01-01 placeholder that PrikaziPovrat sets when the document has
            ' no closing date.
            Report.SetParameterValue("DatumZaklj", dtpDatumZaklj.Value)
            Report.SetParameterValue("Broj", nudBroj.Value.ToString & " / " & nudGodina.Value.ToString)
            Report.SetParameterValue("Dobavljac", cboDobavljac.Text)
            ' The title is chosen from two flags. Consignment with OdjavaProdaje set gives the
            ' sales deregistration title, consignment without it gives the consignment return
            ' title, and otherwise the title is the trade goods return to supplier.
            Report.SetParameterValue("NazivDokumenta", IIf(chkKonsignacija.Checked = True, IIf(Odjava = True, MLString.ml_string(4926, "ODJAVA KONSIGNACIJSKE PRODAJE"), MLString.ml_string(4927, "POVRAT KONSIGNACIJSKE ROBE")), MLString.ml_string(4928, "POVRAT TRGOVAČKE ROBE DOBAVLJAČU")))
            Report.SetParameterValue("Napomena", txtNapomena.Text)
            ' The status text, including any locked-period note, comes from the label that
            ' PrikaziPovrat filled in.
            Report.SetParameterValue("StatusDokumenta", lblStatusDok.Text)

            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()

        Catch ex As Exception
            ' On any failure the progress display is called again with True.
            poruka_radim(True, "", "")
        End Try

    End Sub
End Class
