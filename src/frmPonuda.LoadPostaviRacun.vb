' This form part loads, shows and edits a quotation whose header lives in PonudaG and whose lines
' live in PonudaS, or in PonudaValuta for foreign-currency documents. On load it fills the
' cost-centre list, stops if no fiscal day is open and sets the year. Leaving the number field
' runs PostaviRacun and then PrikaziStavke, in that order. PostaviRacun fills the header, sets
' nudID and the shared Devizni flag, and reads the totals. PrikaziStavke uses nudID and Devizni to
' bind the line grid. Line fields recompute the discount, VAT and invoice price through
' IzracunajStavku whenever the cursor leaves them.
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient

Partial Public Class frmPonuda
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Fills the cost-centre list, checks that a fiscal day is open for the selected one, and sets
    ''' the form's defaults. Any exception is caught and its message is shown.
    ''' </summary>
    Private Sub frmPonuda_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            ' Lists only cost centres linked to the current user through MTOper. A gUserID of
            ' 99999999 makes the OR true, so every linked cost centre appears. The GROUP BY stops
            ' a cost centre from repeating when several MTOper rows point to it.
            Me.cboMT.DataSource = SelectResult("Select mt.MT,NazivMT from MT inner join MTOper on mt.mt = mtoper.MT where MTOper.IDOper = " & gUserID & " or " & gUserID & " = 99999999 group by mt.mt, nazivmt order by NazivMT", Nothing, True)
            Me.cboMT.DisplayMember = "NazivMT"
            Me.cboMT.ValueMember = "MT"
            ' The default comes from the stored DefMT setting; Val turns a missing or non-numeric
            ' value into 0. The value picked here decides which cost centre the fiscal-day check
            ' below tests.
            Me.cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

            ' An empty result from ZBO_Z ends the load here, so the year, date, field visibility
            ' and currency below are left unset.
            If ZBO_Z(Me.cboMT.SelectedValue) = vbNullString Then
                Poruka(MLString.ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If
            Dim Zb = ZBO_Datum(Me.cboMT.SelectedValue)

            ' The year is taken from the date returned by ZBO_Datum. Together with the cost centre
            ' and nudBroj it is the key PostaviRacun uses to find a header.
            Me.nudGodina.Value = Zb.Year

            Me.dtpDatum.Value = Date.Now

            ' Sets the closing date to 01.01.1900 through an implicit string-to-date conversion.
            ' PostaviRacun assigns the same value when no header matches.
            Me.dtpDatumZaklj.Value = Format(System.Convert.ToDateTime("1900-01-01 00:00:00.000"), "dd.MM.yyyy")


            lblDospijece.Visible = True
            dtpVrijediDo.Visible = True
            nudVPC.Visible = True
            lblVPC.Visible = True
            nudRabatIznos.Visible = True
            lblRabatIznos.Visible = True
            nudRabatPosto.Visible = True
            lblRabatPosto.Visible = True
            nudStopa.Visible = True
            lblStopa.Visible = True
            nudIznosPDV.Visible = True
            lblIznosPDV.Visible = True
            nudAmbalaza.Visible = True
            lblAmbalaza.Visible = True
            nudFakturna.Visible = True
            lblFakturna.Visible = True
            pnlUkupno.Visible = True

            ' PostaviRacun later sets SelectedIndex straight from the stored Valuta column, so
            ' list position 0 is the same as a Valuta value of 0, which clears Devizni.
            Me.cboValuta.SelectedIndex = 0

            ' The same setting controls the stock lookup in PrikaziStavku, so the labels and their
            ' content are switched on together.
            If GetSetting("Bratenex", "OM", "TrenutnaZalihaDok", "0") = "1" Then
                lblZalihaTXT.Visible = True
                lblZaliha.Visible = True
            Else
                lblZalihaTXT.Visible = False
                lblZaliha.Visible = False

            End If

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    Private Sub btnUpdateGlave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateGlave.Click
        ' The database check comes first, then a zero nudID skips the update because no saved
        ' header exists yet, then the user must confirm.
        If Not SmijeDOK_NaBazi(Me.cboMT.SelectedValue, "IZLAZ") Then
            Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        If Me.nudID.Value = 0 Then Exit Sub
        If XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(4829, "AŽURIRANJE ZAGLAVLJA DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Exit Sub
        ' Runs on the shared myConnection, which must already be open. Only header columns change
        ' here; the line rows are not touched.
        Dim ComUp1 As New SqlClient.SqlCommand("", myConnection)
        Try

            Dim sSql1 = "Update PonudaG set PartnerID=@PartnerID , Napomena=@Napomena , Datum=@Datum, VrijediDo=@VrijediDo , Napomena2=@Napomena2 where ID=@ID"
            ComUp1.CommandText = sSql1
            ' CLng throws on an empty or non-numeric partner ID. The Catch below then shows only
            ' the generic update error.
            ComUp1.Parameters.AddWithValue("@PartnerID", CLng(Me.txtPartnerID.Text))
            ComUp1.Parameters.AddWithValue("@Napomena", Me.txtNapomena.Text)
            ComUp1.Parameters.AddWithValue("@Datum", dtpDatum.Value.Date)
            ComUp1.Parameters.AddWithValue("@VrijediDo", dtpVrijediDo.Value.Date)
            ComUp1.Parameters.AddWithValue("@Napomena2", Me.txtNapomena2.Text)
            ComUp1.Parameters.AddWithValue("@ID", Me.nudID.Value)

            ComUp1.ExecuteNonQuery()

            Me.nudBroj.Focus()
            Poruka(MLString.ml_string(3364, "ZAGLAVLJE DOKUMENTA USPJEŠNO AŽURIRANO"))

        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(4830, "GREŠKA KOD AŽURIRANJA ZAGLAVLJA !"), MLString.ml_string(4831, "UPDATE ZAGLAVLJA"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Selecting the whole text on focus lets typing replace the value. Pressing Enter sends Tab,
    ''' and the resulting LostFocus triggers IzracunajStavku.
    ''' </summary>
    Private Sub nudPopust_posto_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRabatPosto.GotFocus
        Me.nudRabatPosto.Select(0, Len(Me.nudRabatPosto.Text))
    End Sub

    Private Sub nudPopust_posto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudRabatPosto.KeyDown
        If e.KeyCode = Keys.Enter Then System.Windows.Forms.SendKeys.[Send](vbTab)
    End Sub

    ''' <summary>
    ''' Works from VPC and the discount percentage; quantity is not used. For example, with VPC 200,
    ''' discount 10 and rate 25 it gives a discount amount of 20, VAT of 50 and an invoice price of
    ''' 180. VAT is taken on VPC, not on the discounted price. Errors are swallowed, so a value
    ''' outside a control's range keeps any assignments already made.
    ''' </summary>
    Private Sub IzracunajStavku()
        Try

            Me.nudRabatIznos.Value = Me.nudVPC.Value * Me.nudRabatPosto.Value / 100
            Me.nudIznosPDV.Value = Me.nudVPC.Value * Me.nudStopa.Value / 100
            Me.nudFakturna.Value = Me.nudVPC.Value - Me.nudRabatIznos.Value

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Works the other way, from the discount amount: VPC 200 with an amount of 30 gives 15
    ''' percent. When VPC is 0 the Decimal division throws, the Catch swallows it, and no field
    ''' changes.
    ''' </summary>
    Private Sub IzracunajStavku1()
        Try

            Me.nudRabatPosto.Value = Me.nudRabatIznos.Value / Me.nudVPC.Value * 100
            Me.nudIznosPDV.Value = Me.nudVPC.Value * Me.nudStopa.Value / 100
            Me.nudFakturna.Value = Me.nudVPC.Value - Me.nudRabatIznos.Value

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Resets the line editor for a new entry and reactivates EAN entry.
    ''' </summary>
    Private Sub NovaStavka()
        Me.txtEAN.Text = vbNullString
        Me.txtNazivArtikla.Text = vbNullString
        Me.txtOpis.Text = vbNullString
        Me.nudKolicina.Value = 0
        Me.nudVPC.Value = 0
        Me.nudStopa.Value = 0
        Me.nudRabatIznos.Value = 0
        Me.nudFakturna.Value = 0
        Me.nudIznosPDV.Value = 0
        ' Numbers the new line as the row count plus one: three rows give 4. PrikaziStavke instead
        ' uses the last BrStavke plus one, so the two can differ when line numbers have gaps.
        Me.nudRB.Value = dgvRacuni.Rows.Count + 1
        Me.nudIDArtikla.Value = 0
        Me.nudAmbalaza.Value = 0
        Me.nudNC.Value = 0
        Me.nudMarzaP.Value = 0
        Me.nudMarzaKn.Value = 0
        Me.nudMPC.Value = 0
        Me.nudPDVID.Value = 0

        Me.txtJMJ.Text = ""
        Me.txtEAN.Enabled = True
        Me.lblZaliha.Text = "0,000"

        PostaviPartnera()
    End Sub

    ''' <summary>
    ''' Returns "???" when no Adresar row has this ID.
    ''' </summary>
    Private Function NazivPartnera(ByVal ID As Long) As String

        Dim Naziv As String = Nothing
        Dim dtN As DataTable
        dtN = SelectResult("Select NazivTvrtke from Adresar where ID=" & ID, Nothing, True)

        If dtN.Rows.Count > 0 Then
            Naziv = dtN.Rows(0)("NazivTvrtke")
        Else
            Naziv = "???"
        End If

        NazivPartnera = Naziv
    End Function

    ''' <summary>
    ''' Returns 0 when no Adresar row has this ID.
    ''' </summary>
    Private Function VrstaPartnera(ByVal ID As Long) As Integer

        Dim Vrsta As Integer = Nothing
        Dim dtN As DataTable
        dtN = SelectResult("Select VrstaObveznika from Adresar where ID=" & ID, Nothing, True)

        If dtN.Rows.Count > 0 Then
            Vrsta = dtN.Rows(0)("VrstaObveznika")
        Else
            Vrsta = 0
        End If

        VrstaPartnera = Vrsta
    End Function

    Private Sub PostaviRacun()
        Try
            Dim dtR As DataTable = Nothing
            Dim dtNeplaceno As DataTable = Nothing

            ' Finds the header by cost centre, year and number. Only the first matching row is
            ' used.
            dtR = SelectResult("Select * from PonudaG where MT=" & Me.cboMT.SelectedValue & " and Godina=" & Me.nudGodina.Value & " and Broj=" & Me.nudBroj.Value, Nothing, True)

            If dtR.Rows.Count > 0 Then
                Me.nudID.Value = dtR.Rows(0)("ID")
                Me.dtpDatum.Value = dtR.Rows(0)("Datum")
                Me.dtpDatumZaklj.Value = dtR.Rows(0)("DatumZaklj")
                ' A non-zero Valuta marks the document as foreign-currency. Devizni then makes
                ' both the totals below and PrikaziStavke read PonudaValuta instead of PonudaS.
                If dtR.Rows(0)("Valuta") <> 0 Then
                    Devizni = True
                    Me.chkDevizni.Checked = True
                Else
                    Devizni = False
                    Me.chkDevizni.Checked = False
                End If
                Me.cboValuta.SelectedIndex = dtR.Rows(0)("Valuta")
                Me.nudTecaj.Value = dtR.Rows(0)("Tecaj")
                Me.dtpVrijediDo.Value = dtR.Rows(0)("VrijediDo")
                Me.txtPartnerID.Text = dtR.Rows(0)("PartnerID")
                Me.txtNapomena.Text = dtR.Rows(0)("Napomena")
                Me.txtNapomena2.Text = dtR.Rows(0)("Napomena2")
                Me.lblKupac.Text = NazivPartnera(CLng(Me.txtPartnerID.Text))
                Me.nudVrstaKupca.Text = VrstaPartnera(CLng(Me.txtPartnerID.Text))

                ' A closed document locks header update, save and close, and the delete button
                ' becomes STORNO. Once storno is recorded, that button is disabled too, so a
                ' closed document can be reversed only once from here.
                If dtR.Rows(0)("Zakljuceno") = True Then
                    Me.btnUpdateGlave.Enabled = False
                    Me.btnSpremi.Enabled = False
                    Me.btnZakljuci.Enabled = False
                    Me.btnBriši.Text = MLString.ml_string(3335, "STORNO")

                    If dtR.Rows(0)("Storno") = True Then

                        Me.btnBriši.Enabled = False
                        Me.lblStatusDok.Text = MLString.ml_string(3336, "DOKUMENT STORNIRAN !")
                    Else
                        Me.lblStatusDok.Text = MLString.ml_string(3337, "DOKUMENT ZAKLJUČEN !")
                        Me.btnBriši.Enabled = True
                    End If
                Else
                    Me.btnUpdateGlave.Enabled = True
                    Me.btnSpremi.Enabled = True
                    Me.lblStatusDok.Text = MLString.ml_string(92, "DOKUMENT NIJE ZAKLJUČEN !")
                    Me.btnZakljuci.Enabled = True
                    Me.btnBriši.Text = MLString.ml_string(296, "Briši")
                    Me.btnBriši.Enabled = True
                End If
                Me.lblStatusDok.Visible = True
            Else
                ' With no matching header, the fields are cleared but the typed number is kept, so
                ' a new document can be saved under it. Devizni is not changed in this branch and
                ' keeps its value from the previous document.
                Call BrisiGlavu(False)
                Me.lblStatusDok.Visible = False
                Me.nudID.Value = 0
                Me.btnSpremi.Enabled = True
                Me.lblStatusDok.Text = ""
                Me.btnZakljuci.Enabled = True
                Me.btnBriši.Text = MLString.ml_string(296, "Briši")
                Me.btnBriši.Enabled = True
                Me.btnUpdateGlave.Enabled = True
                Me.dtpDatumZaklj.Value = Format(System.Convert.ToDateTime("1900-01-01 00:00:00.000"), "dd.MM.yyyy")
            End If

            If Devizni = True Then
                ' All amounts are unit values multiplied by quantity. For one line with quantity
                ' 2, VPC 100, discount 10, VAT 25 and packaging 0.5, this gives Osn 200, Pop 20,
                ' Netto 180, Bruto 2*(25+90+0.5)=231 and Amb 1.
                dtR = SelectResult("Select sum(FakturnaCijena*Kolicina) as Netto, sum(VPC*kolicina) as Osn, sum(RabatIznos*kolicina) as Pop, sum(Kolicina*(PDVIznos+FakturnaCijena+Ambalaza)) as Bruto, sum(Kolicina*Ambalaza) as Amb from PonudaValuta where ID=" & Me.nudID.Value, Nothing, True)
            Else
                dtR = SelectResult("Select sum(FakturnaCijena*Kolicina) as Netto, sum(VPC*kolicina) as Osn, sum(RabatIznos*kolicina) as Pop, sum(Kolicina*(PDVIznos+FakturnaCijena+Ambalaza)) as Bruto,sum(Kolicina*Ambalaza) as Amb from PonudaS where ID=" & Me.nudID.Value, Nothing, True)
            End If

            ' An aggregate over no rows still returns one row of NULLs, so Rows(0) exists. A NULL
            ' Osn means the document has no lines, which also happens when nudID is 0.
            If IsDBNull(dtR.Rows(0)("Osn")) = False Then

                ' The Osn column (VPC times quantity) goes to nudSumaNetto, and Netto (invoice
                ' price times quantity) goes to nudSumaNettoIznos.
                Me.nudSumaNetto.Value = dtR.Rows(0)("Osn")
                Me.nudSumaBrutto.Value = dtR.Rows(0)("Bruto")
                Me.nudSumaPopust.Value = dtR.Rows(0)("Pop")
                Me.nudSumaNettoIznos.Value = dtR.Rows(0)("Netto")

                Me.nudPovNaknada.Value = dtR.Rows(0)("Amb")


            Else
                Me.nudSumaNetto.Value = 0
                Me.nudSumaBrutto.Value = 0
                Me.nudSumaPopust.Value = 0
                Me.nudSumaNettoIznos.Value = 0
                Me.nudPovNaknada.Value = 0

            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub PrikaziStavke()
        Try

            Dim dtR As DataTable
            If Devizni Then
                ' The inner join leaves out lines whose article is missing from Artikli. When the
                ' article has a code, it is appended to the name in parentheses.
                dtR = SelectResult(" Select PonudaValuta.ID,PonudaValuta.BrStavke,PonudaValuta.IDArtikla,PonudaValuta.Kolicina,PonudaValuta.NC,PonudaValuta.RabatIznos,PonudaValuta.Marza,PonudaValuta.MarzaIznos, PonudaValuta.PDVID,PonudaValuta.PDVStopa,PonudaValuta.PDVIznos,PonudaValuta.Ambalaza,PonudaValuta.MPC,PonudaValuta.VPC,PonudaValuta.Rabat,PonudaValuta.FakturnaCijena,PonudaValuta.EAN,  case when Artikli.Sifra <> '' then PonudaValuta.NazivArtikla + '( ' + Artikli.Sifra + ' )' else PonudaValuta.NazivArtikla end as NazivArtikla, PonudaValuta.Napomena,PonudaValuta.JMJ, PonudaValuta.Kolicina*PonudaValuta.FakturnaCijena as Iznos from PonudaValuta inner join Artikli on Artikli.ID = PonudaValuta.IDArtikla where PonudaValuta.ID=" & Me.nudID.Value & " order by PonudaValuta.BrStavke", Nothing, True)
                dgvRacuni.DataSource = dtR
                If dtR.Rows.Count > 0 Then
                    ' Only the first line's PDVID sets the no-tax checkbox; a value of 99 ticks
                    ' it.
                    If dtR.Rows(0)("PDVID") = 99 Then Me.chkBezPoreza.Checked = True Else Me.chkBezPoreza.Checked = False
                End If

            Else
                dtR = SelectResult(" Select PonudaS.ID,PonudaS.BrStavke,PonudaS.IDArtikla,PonudaS.Kolicina,PonudaS.NC,PonudaS.RabatIznos,PonudaS.Marza,PonudaS.MarzaIznos, PonudaS.PDVID,PonudaS.PDVStopa,PonudaS.PDVIznos,PonudaS.Ambalaza,PonudaS.MPC,PonudaS.VPC,PonudaS.Rabat,PonudaS.FakturnaCijena,PonudaS.EAN,  case when Artikli.Sifra <> '' then PonudaS.NazivArtikla + '( ' + Artikli.Sifra + ' )' else PonudaS.NazivArtikla end as NazivArtikla, PonudaS.Napomena,PonudaS.JMJ, PonudaS.Kolicina*PonudaS.FakturnaCijena as Iznos from PonudaS inner join Artikli on Artikli.ID = PonudaS.IDArtikla where PonudaS.ID=" & Me.nudID.Value & " order by PonudaS.BrStavke", Nothing, True)
                dgvRacuni.DataSource = dtR
                If dtR.Rows.Count > 0 Then
                    If dtR.Rows(0)("PDVID") = 99 Then Me.chkBezPoreza.Checked = True Else Me.chkBezPoreza.Checked = False
                End If

            End If

            If dgvRacuni.RowCount > 0 Then
                Me.nudRB.Value = dgvRacuni.Rows(dgvRacuni.RowCount - 1).Cells("BrStavke").Value + 1
            Else
                Me.nudRB.Value = dgvRacuni.RowCount + 1
            End If

            ' Clearing the current cell leaves no row selected. The grid scrolls to the last row
            ' only when it has more than one.
            dgvRacuni.CurrentCell = Nothing
            If dgvRacuni.RowCount > 1 Then dgvRacuni.FirstDisplayedScrollingRowIndex = dgvRacuni.RowCount - 1

        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(4832, "GREŠKA PRI PRIKAZU STAVKI"), MLString.ml_string(4833, "PONUDA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the header fields for a new or missing document. Passing True also zeroes the number;
    ''' PostaviRacun passes False so the number just looked up is kept.
    ''' </summary>
    Private Sub BrisiGlavu(ByVal BrišiBroj As Boolean)
        Me.nudID.Value = 0
        Me.dtpDatum.Value = Date.Now
        Me.txtPartnerID.Text = ""
        Me.lblKupac.Text = vbNullString


        Me.txtNapomena.Text = vbNullString
        Me.txtNapomena2.Text = vbNullString
        If BrišiBroj Then Me.nudBroj.Value = 0
    End Sub

    Private Sub nudPopust_posto_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRabatPosto.LostFocus
        IzracunajStavku()
    End Sub

    Private Sub nudBroj_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBroj.GotFocus
        Me.nudBroj.Select(0, Len(Me.nudBroj.Text))
    End Sub

    Private Sub nudBroj_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudBroj.KeyDown
        If e.KeyCode = Keys.Enter Then System.Windows.Forms.SendKeys.[Send](vbTab)
    End Sub

    Private Sub nudBroj_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBroj.LostFocus
        ' PostaviRacun must run first because it sets nudID and Devizni, and PrikaziStavke reads
        ' both to choose the table and the document.
        PostaviRacun()
        PrikaziStavke()

    End Sub

    Private Sub txtNapomena_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNapomena.GotFocus
    End Sub

    Private Sub txtNapomena_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNapomena.LostFocus
        'Updatetino? NE. Napomenu cemo spremiti kod knjizenja
    End Sub

    Private Sub txtNapomena_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNapomena.TextChanged

    End Sub

    ''' <summary>
    ''' Copies the selected grid row into the line editor. Any exception, for example when no row is
    ''' selected, stops the copy part-way with no message, leaving the fields already filled.
    ''' </summary>
    Private Sub PrikaziStavku()
        Try

            Me.nudRB.Value = dgvRacuni.SelectedRows(0).Cells("BrStavke").Value
            Me.txtEAN.Text = dgvRacuni.SelectedRows(0).Cells("EAN").Value
            Me.nudIDArtikla.Value = dgvRacuni.SelectedRows(0).Cells("IDArtikla").Value
            Me.txtNazivArtikla.Text = dgvRacuni.SelectedRows(0).Cells("NazivArtikla").Value
            Me.txtOpis.Text = dgvRacuni.SelectedRows(0).Cells("Napomena").Value


            Me.nudKolicina.Value = dgvRacuni.SelectedRows(0).Cells("Kolicina").Value
            Me.nudIznosPDV.Value = dgvRacuni.SelectedRows(0).Cells("PDVIznos").Value
            Me.nudStopa.Value = dgvRacuni.SelectedRows(0).Cells("PDV_P").Value
            Me.nudRabatPosto.Value = dgvRacuni.SelectedRows(0).Cells("Rabat").Value
            Me.nudRabatIznos.Value = dgvRacuni.SelectedRows(0).Cells("RabatIznos").Value
            Me.nudVPC.Value = dgvRacuni.SelectedRows(0).Cells("VPC").Value
            Me.nudFakturna.Value = dgvRacuni.SelectedRows(0).Cells("FakturnaCijena").Value

            Me.nudAmbalaza.Value = dgvRacuni.SelectedRows(0).Cells("Ambalaza").Value

            ' Concatenating with "" turns a DBNull cell into a string before the value is
            ' assigned.
            Me.txtJMJ.Text = "" & dgvRacuni.SelectedRows(0).Cells("JMJ").Value

            Me.nudMarzaP.Value = "" & dgvRacuni.SelectedRows(0).Cells("Marza").Value

            Me.nudMarzaKn.Value = "" & dgvRacuni.SelectedRows(0).Cells("MarzaIznos").Value

            Me.nudNC.Value = "" & dgvRacuni.SelectedRows(0).Cells("NC").Value

            Me.nudMPC.Value = "" & dgvRacuni.SelectedRows(0).Cells("MPC").Value

            Me.nudPDVID.Value = "" & dgvRacuni.SelectedRows(0).Cells("PDVID").Value


            ' Stock is read for the selected cost centre and article as of the end of the document
            ' date, at 23:59:59 on that day.
            If GetSetting("Bratenex", "OM", "TrenutnaZalihaDok", "0") = "1" Then
                Dim Zaliha As Decimal
                Zaliha = 0
                Zaliha = ZalihaArtikla(Me.cboMT.SelectedValue, Format(Me.dtpDatum.Value, "yyyy-MM-dd 23:59:59"), Me.nudIDArtikla.Value)
                Me.lblZaliha.Text = CStr(Zaliha)
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub nudKolicina_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudKolicina.GotFocus
        Me.nudKolicina.Select(0, Len(Me.nudKolicina.Text))
    End Sub

    Private Sub nudKolicina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudKolicina.KeyDown
        If e.KeyCode = Keys.Enter Then System.Windows.Forms.SendKeys.[Send](vbTab)
    End Sub

    Private Sub nudKolicina_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudKolicina.LostFocus
        ' Leaving the quantity recalculates the line, although IzracunajStavku reads only VPC, the
        ' discount percentage and the rate.
        IzracunajStavku()
    End Sub

    Private Sub nudKolicina_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudKolicina.ValueChanged

    End Sub

    Private Sub nudVPC_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudVPC.GotFocus
        Me.nudVPC.Select(0, Len(Me.nudVPC.Text))
    End Sub

    Private Sub nudVPC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudVPC.KeyDown
        If e.KeyCode = Keys.Enter Then System.Windows.Forms.SendKeys.[Send](vbTab)
    End Sub

    Private Sub nudVPC_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudVPC.LostFocus
        ' Leaving VPC recomputes the discount amount, VAT and invoice price from the new base
        ' price.
        IzracunajStavku()
    End Sub

    Private Sub txtEAN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.GotFocus
    End Sub


End Class
