' This code is the trade write-off form's logic for one document, which is stored as a header row
' in OtpisG and item rows in OtpisS. It fills the item entry fields from an article's latest
' retail price calculation, lists the document's items, and finalizes, deletes or reverses the
' document. Form state is shared across the methods: nudIDOtp holds the current document, cboMT
' the selected location and nudIDArtikla the article being entered. Finalizing, deleting and
' reversing all first require that SmijeDOK_NaBazi allows "IZLAZ" documents for the location and
' that ZBO_Z returns a non-empty value for it. Finalizing and reversing both call ZakljuciOtpis
' and differ only in its second argument.
Imports System.Data.SqlClient
Imports System.Data
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors

Partial Public Class frmOtpisTrg
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Reads the article from nudIDArtikla.Value and fills the entry controls in stages: the
    ''' article row, then the tax row, then the EAN, then the latest calculation. A failed stage
    ''' shows a message, selects the EAN text and returns. Controls filled by earlier stages keep
    ''' their new values.
    ''' </summary>
    Private Sub PostaviArtikl(ByVal ID As Int64)
        Try

            Dim dtArt As DataTable
            Dim dtStopePoreza As DataTable
            Dim dtEAN As DataTable
            Dim ima_ean_oznacen_kao_glavni As Boolean
            Dim nc As Decimal
            Dim iMPC As Decimal
            Dim zaliha As Decimal


            dtArt = SelectResult("Select * From Artikli where ID=" & nudIDArtikla.Value, Nothing, True)
            If dtArt.Rows.Count > 0 Then
                ' The name gets " ( code )" only when Sifra is non-empty. For example, Naziv
                ' "Kruh" and Sifra "K1" give "Kruh ( K1 )", while an empty Sifra shows just
                ' "Kruh".
                lblNazivArtikla.Text = dtArt.Rows(0).Item("Naziv") & IIf(Len(dtArt.Rows(0).Item("Sifra")) > 0, " ( " & dtArt.Rows(0).Item("Sifra") & " )", "")
                nudPDVID.Value = dtArt.Rows(0).Item("Porez")
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4759, "ARTIKL NE POSTOJI"), ml_string(480, "PRETRAŽIVANJE ARTIKALA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtEAN.Select(0, Len(txtEAN.Text))
                txtEAN.Focus()
                Exit Sub
            End If


            ' Only the presence of a row matters here; none of the tax row's columns are read.
            dtStopePoreza = SelectResult("Select * from PoreziPDV where ID=" & nudPDVID.Value, Nothing, True)
            If dtStopePoreza.Rows.Count = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4147, "PDV nije definiran !!!"), ml_string(4148, "Pretraga poreza"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtEAN.Select(0, Len(txtEAN.Text))
                txtEAN.Focus()
                Exit Sub
            End If

            ima_ean_oznacen_kao_glavni = False
            ' The EAN chosen is the first row flagged GlavniEAN, or else the first row returned.
            ' If the article has no EAN rows, txtEAN keeps whatever text it already had.
            dtEAN = SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value, Nothing, True)
            If dtEAN.Rows.Count > 0 Then
                For kk As Int32 = 0 To dtEAN.Rows.Count - 1
                    If dtEAN.Rows(kk).Item("GlavniEAN") = True Then
                        txtEAN.Text = dtEAN.Rows(kk).Item("EAN")
                        ima_ean_oznacen_kao_glavni = True
                        Exit For
                    Else
                        ima_ean_oznacen_kao_glavni = False
                    End If
                Next

                If ima_ean_oznacen_kao_glavni = False Then
                    txtEAN.Text = dtEAN.Rows(0).Item("EAN")
                End If
            End If
            dtEAN = Nothing

            nc = 0
            zaliha = 0
            iMPC = 0
            ' The time 23:59:59 is appended to the document date so that calculations made at any
            ' time on that day count. A Nothing result returns silently. Zero rows, or a null NC
            ' or MPC, returns with a warning.
            dtArt = ZadnjaMpcTRG(cboMT.SelectedValue, Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59"), nudIDArtikla.Value)
            If Not IsNothing(dtArt) Then
                If dtArt.Rows.Count = 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3346, "ZA ARTIKL NE POSTOJI KALKULACIJA !"), ml_string(3347, "PAŽNJA!"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    txtEAN.Select(0, Len(txtEAN.Text))
                    txtEAN.Focus()
                    Exit Sub
                Else
                    If IsDBNull(dtArt.Rows(0).Item("NC")) Or IsDBNull(dtArt.Rows(0).Item("MPC")) Then
                        DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3346, "ZA ARTIKL NE POSTOJI KALKULACIJA !"), ml_string(4760, "OTPIS"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                        txtEAN.Select(0, Len(txtEAN.Text))
                        txtEAN.Focus()
                        Exit Sub
                    Else
                        nc = dtArt.Rows(0).Item("NC")
                        iMPC = dtArt.Rows(0).Item("MPC")
                        nudNC.Value = nc
                        ' Margin = MPC − NC − Ambalaza − the tax amount inside MPC. For example,
                        ' MPC 12.50, NC 8.00 and Ambalaza 0.50, with IznosPoreza returning 2.50,
                        ' give a margin of 1.50. The percentage is then 1.50 / 8.00 × 100 = 18.75.
                        nudMarza.Value = dtArt.Rows(0).Item("MPC") - dtArt.Rows(0).Item("NC") - dtArt.Rows(0).Item("Ambalaza") - IznosPoreza(modSmartOffice.PDVStopa(dtArt.Rows(0).Item("PDVID")), iMPC)
                        ' A zero purchase price would divide by zero, so the margin percentage is
                        ' shown as 0 instead.
                        If nc = 0 Then
                            nudMarzaP.Value = 0
                        Else
                            nudMarzaP.Value = (nudMarza.Value / nc) * 100
                        End If
                        nudPDV.Value = IznosPoreza(modSmartOffice.PDVStopa(dtArt.Rows(0).Item("PDVID")), iMPC)
                        nudPDVID.Value = dtArt.Rows(0).Item("PDVID")
                        nudPDVP.Value = modSmartOffice.PDVStopa(dtArt.Rows(0).Item("PDVID"))
                        nudMPC.Value = iMPC
                        nudAmbalaza.Value = dtArt.Rows(0).Item("Ambalaza")
                        ' Sends a Tab key press so focus moves to the next control in tab order
                        ' once the fields are filled.
                        SendKeys.Send(Chr(9))
                    End If
                End If
            Else
                txtEAN.Select(0, Len(txtEAN.Text))
                txtEAN.Focus()
                Exit Sub
            End If
            ' Stock is computed only when TrenutnaZalihaDok is "1". This is the same setting that
            ' makes lblZaliha visible in the Load handler.
            If GetSetting("Bratenex", "OM", "TrenutnaZalihaDok", "0") = "1" Then
                zaliha = ZalihaArtikla(cboMT.SelectedValue, Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59"), nudIDArtikla.Value)
                lblZaliha.Text = zaliha
            End If
            dtArt = Nothing

        Catch ex As Exception
            ' Any exception is reported through Poruka. Fields already set before the failure keep
            ' their values.
            Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try
    End Sub

    Private Sub btnFindArtikl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The lookup returns an article ID. A result of 0 means nothing was picked, and the entry
        ' fields are left unchanged.
        nudIDArtikla.Value = frmFindPLU.FindPLU(9, 999, 999, 0, 999, 999, 999, 0, False, 999, Nothing)

        If nudIDArtikla.Value = 0 Then
            Exit Sub
        End If
        PostaviArtikl(nudIDArtikla.Value)
    End Sub

    ''' <summary>
    ''' This button has two roles, chosen by its caption. When it reads the translated "Briši", the
    ''' document is deleted. Any other caption reverses (stornos) the document through
    ''' ZakljuciOtpis.
    ''' </summary>
    Private Sub btnBriši_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBriši.Click

        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        If ZBO_Z(cboMT.SelectedValue) = vbNullString Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If

        If btnBriši.Text = ml_string(296, "Briši") Then
            'Provjeri dozvolu
            If Not DozvolaOK(105, gUserID, True) Then Exit Sub
            ' Permission 105 and a Yes answer are both needed before anything is deleted.
            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(3350, "Brisanje dokumenta"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

            ' One command deletes in order: the items, then the packaging inventory rows with
            ' vrsta_dokumenta 3, then the header. The single @ID parameter added once is reused by
            ' all three statements.
            Dim cmdOtpis As New SqlClient.SqlCommand("", myConnection)
            Try
                cmdOtpis.CommandText = "Delete FROM OtpisS WHERE IDGlave=@ID"
                cmdOtpis.Parameters.AddWithValue("@ID", nudIDOtp.Value)
                cmdOtpis.ExecuteNonQuery()
                cmdOtpis.CommandText = "Delete FROM ambalaza_inventar WHERE vrsta_dokumenta=3 and id_dokumenta=@ID"
                cmdOtpis.ExecuteNonQuery()
                cmdOtpis.CommandText = "Delete FROM OtpisG WHERE ID=@ID"
                cmdOtpis.ExecuteNonQuery()
                ' After deleting, the entry line is cleared and the header and item grid are
                ' redrawn from the database.
                NovaStavka()
                PrikaziOtpis()
                PrikaziStavke()
                Me.cboMT.Select()
                Poruka(ml_string(4761, "OTPIS USPJEŠNO OBRISAN"))

            Catch ex As Exception
                ' Any exception during the three deletes shows this error and leaves the form as
                ' it was.
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !"), ml_string(4762, "BRISANJE OTPISA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

        Else
            'Check dali je dozvoljeno stornirati dokument na datum zakljucivanja
            If Not DozvolaOK(107, gUserID, True) Then Exit Sub


            If ZBO_Z(cboMT.SelectedValue) = vbNullString Then
                Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If
            'provjera dali ima dovoljno kolicnih prijema da bi se radio storno
            If GetSetting("Bratenex", "OM", "NedozvoljenOdlazakUminus", "0") = "1" Then
                Dim iZaliha As Decimal = 0
                Dim dts As DataTable = Nothing
                ' dttmp gathers the flagged articles so frmArtikliUMinusu can list them in its
                ' grid.
                Dim dttmp As New DataTable("dt")

                Dim iEAN As New DataColumn("EAN", GetType(System.String))
                Dim iNaziv As New DataColumn("Naziv", GetType(System.String))
                Dim iZalihaN As New DataColumn("Zaliha", GetType(System.Decimal))
                Dim iUnesenaKol As New DataColumn("UnesenaKolicina", GetType(System.Decimal))
                dttmp.Columns.Add(iEAN)
                dttmp.Columns.Add(iNaziv)
                dttmp.Columns.Add(iZalihaN)
                dttmp.Columns.Add(iUnesenaKol)

                dts = SelectResult(" Select OtpisS.EAN, case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, SUM(OtpisS.Kolicina) as Kolicina,OtpisS.IDArtikla from OtpisS inner join Artikli on Artikli.ID = OtpisS.IDArtikla" & _
                                   " where OtpisS.IDGlave = " & nudIDOtp.Value & " group by OtpisS.EAN,Artikli.Naziv,OtpisS.IDArtikla,Artikli.Sifra" & _
                                   " order by Artikli.Naziv", Nothing, True)

                For i As Int32 = 0 To dts.Rows.Count - 1
                    ' Stock is taken at the current moment, not at the document date.
                    iZaliha = ZalihaArtikla(cboMT.SelectedValue, Format(Date.Now, "yyyy-MM-dd HH:mm:ss"), dts.Rows(i).Item("IDArtikla"))
                    If iZaliha + dts.Rows(i).Item("Kolicina") < 0 Then
                        Dim dr As DataRow
                        dr = dttmp.NewRow
                        dr.Item("EAN") = dts.Rows(i).Item("EAN")
                        dr.Item("Naziv") = dts.Rows(i).Item("Naziv")
                        dr.Item("Zaliha") = iZaliha
                        dr.Item("UnesenaKolicina") = dts.Rows(i).Item("Kolicina")
                        dttmp.Rows.Add(dr)
                    End If
                Next

                ' If even one article is flagged, the list dialog is shown and the reversal stops
                ' before the confirmation prompt.
                If dttmp.Rows.Count > 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4551, "NE MOŽETE ZAKLJUČITI DOKUMENT ZBOG ARTIKALA KOJI BI NAKON ZAKLJUČENJA MOGLI BITI U MINUSU."), ml_string(4212, "ZAKLJUČENJE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    frmArtikliUMinusu.lblMT.Text = cboMT.Text
                    frmArtikliUMinusu.lblDatumDok.Text = Format(Date.Now, "dd.MM.yyyy HH:mm:ss")
                    frmArtikliUMinusu.lblBrojDok.Text = nudBroj.Value
                    frmArtikliUMinusu.lblVrstaDok.Text = ml_string(4763, "STORNO TRGOVAČKOG OTPISA")
                    frmArtikliUMinusu.dgv.DataSource = dttmp
                    frmArtikliUMinusu.ShowDialog()
                    Exit Sub
                End If
            End If


            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3353, "STORNO DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

            ' poruka_radim is called with False before ZakljuciOtpis and with True after it,
            ' whichever way the call ends. DoEvents lets the form repaint in between.
            poruka_radim(False, "", "")
            Application.DoEvents()
            ' The second argument is True here, for reversing. btnZakljuci passes False to
            ' finalize.
            If ZakljuciOtpis(nudIDOtp.Value, True, True) Then
                poruka_radim(True, "", "")
                Application.DoEvents()
                PrikaziOtpis()
            Else
                poruka_radim(True, "", "")
                Application.DoEvents()
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3354, "GREŠKA PRI STORNIRANJU DOKUMENTA !"), ml_string(3353, "STORNO DOKUMENTA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            ' Re-enables EAN entry, which clicking the item grid disables.
            txtEAN.Enabled = True
            cboMT.Focus()

        End If
    End Sub

    ''' <summary>
    ''' Loads the current document's items, joined to article names, ordered by BrStavke. It binds
    ''' them to the grid and sets the next item number.
    ''' </summary>
    Private Sub PrikaziStavke()
        Try
            Dim dt As DataTable = Nothing
            dt = SelectResult("SELECT OtpisS.IDGlave, OtpisS.BrStavke, OtpisS.IDArtikla, " _
                              & "case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, " _
                              & "OtpisS.Kolicina, " _
                              & "OtpisS.NC, " _
                              & "OtpisS.Marza, " _
                              & "OtpisS.MarzaIznos, " _
                              & "OtpisS.PDVID, " _
                              & "OtpisS.PDVStopa, " _
                              & "OtpisS.PDVIznos, " _
                              & "OtpisS.Ambalaza, " _
                              & "OtpisS.MPC, " _
                              & "OtpisS.EAN " _
        & "FROM Artikli INNER JOIN OtpisS ON Artikli.ID = OtpisS.IDArtikla " _
        & "WHERE OtpisS.IDGlave = " & nudIDOtp.Value & " ORDER BY OtpisS.BrStavke", Nothing, True)
            Me.dgvOtpis.DataSource = dt
            If dgvOtpis.RowCount > 0 Then
                ' The next number is the last row's BrStavke + 1, so gaps in numbering are kept.
                ' For example, items 1, 2 and 5 give 6. An empty grid gives 1.
                Me.nudRB.Value = dgvOtpis.Rows(dgvOtpis.RowCount - 1).Cells("BrStavke").Value + 1
            Else
                Me.nudRB.Value = dgvOtpis.RowCount + 1
            End If
            ' Clears the current cell so no row starts selected. With more than one row, the grid
            ' scrolls to the last one.
            Me.dgvOtpis.CurrentCell = Nothing
            If Me.dgvOtpis.RowCount > 1 Then
                Me.dgvOtpis.FirstDisplayedScrollingRowIndex = Me.dgvOtpis.RowCount - 1
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show("GREŠKA PRI PRIKAZU STAVKI OTPISA !" & vbNewLine & vbNewLine & ex.Message, "OTPIS TRG", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' The checks run in this order: the database allows the document, permission 106, there are
    ''' items and an ID, the fiscal day is open, the header exists, no inventory is in the way, and
    ''' no article would go into minus. Only after all of these does the user confirm.
    ''' </summary>
    Private Sub btnZakljuci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZakljuci.Click
        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        'Check dali je dozvoljeno zakljuciti dokument na zadni datum
        If Not DozvolaOK(106, gUserID, True) Then Exit Sub
        ' Because of the And/Or grouping, an empty grid is accepted only when btn_ambalaza is red.
        ' An ID of 0 is rejected in every case.
        If (dgvOtpis.RowCount = 0 And btn_ambalaza.BackColor <> Color.Red) Or nudIDOtp.Value = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3356, "DOKUMENT KOJI NE SADRŽI STAVKE NIJE MOGUĆE ZAKLJUČITI."), ml_string(4760, "OTPIS"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If ZBO_Z(cboMT.SelectedValue) = vbNullString Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If

        Dim dt As DataTable
        dt = SelectResult("select Datum from OtpisG where ID=" & nudIDOtp.Value, Nothing, True)
        If dt.Rows.Count = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4764, "ID OTPISA ") & nudIDOtp.Value & ml_string(3358, " NE POSTOJI U BAZI."), ml_string(4765, "TRG OTPIS"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim datum As DateTime = ZBO_Datum(cboMT.SelectedValue)
        Dim zatvori_dan As Boolean

        ' FiskalniDan defaults to "1", so without the setting the fiscal day's date is used.
        If GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1" Then
            zatvori_dan = True
        Else
            zatvori_dan = False
        End If

        ' The closing time is always the current clock time. The date part is the fiscal day from
        ' ZBO_Datum when zatvori_dan is set, and otherwise the document's own Datum. For example,
        ' Datum D and clock 14:05:10 give D 14:05:10.
        Dim datum_zaklj As DateTime = IIf(zatvori_dan, datum & " " & Format(Date.Now, "HH:mm:ss"), Format(dt.Rows(0).Item("Datum"), "yyyy-MM-dd") & " " & Format(Date.Now, "HH:mm:ss"))

        ' mPostojiInventura is a form-level field that keeps the result of this check. When it is
        ' True, finalizing stops with a message.
        mPostojiInventura = PostojiInventura(datum_zaklj, cboMT.SelectedValue, "T")
        If mPostojiInventura Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4167, "Datum zaključenja dokumenta ne može biti prije već zaključene inventure!"), ml_string(4168, "Provjera da li postoji zaključena inventura"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The document's location, closing time, ID and number are passed to
        ' ProvjeraMinusaDokumenta. A False result ends finalizing without a message from this
        ' method.
        If Not ProvjeraMinusaDokumenta(cboMT.SelectedValue, Format(datum_zaklj, "yyyy-MM-dd HH:mm:ss"), "OTPIS", nudIDOtp.Value, nudBroj.Value, "T") Then Exit Sub


        If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3359, "ZAKLJUČENJE DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        poruka_radim(False, "", "")
        Application.DoEvents()
        If ZakljuciOtpis(nudIDOtp.Value, False, True) Then
            poruka_radim(True, "", "")
            Application.DoEvents()
            PrikaziOtpis()
        Else
            poruka_radim(True, "", "")
            Application.DoEvents()
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3360, "GREŠKA PRI ZAKLJUČENJU DOKUMENTA !"), ml_string(3359, "ZAKLJUČENJE DOKUMENTA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        txtEAN.Enabled = True
        cboMT.Focus()
    End Sub

    ''' <summary>
    ''' Escape with text in txtEAN abandons the current entry and redraws the grid. Escape with
    ''' txtEAN empty closes the form. F2 jumps to the quantity field.
    ''' </summary>
    Private Sub frmOtpisTrg_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If txtEAN.Text <> "" Then
                NovaStavka()
                PrikaziStavke()
                txtEAN.Select()
            ElseIf txtEAN.Text = "" Then
                Me.Close()
            End If

        ElseIf e.KeyCode = Keys.F2 Then
            nudKolicina.Focus()
        End If
    End Sub

    Private Sub frmOtpisTrg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The list holds only locations linked to the user in MTOper, or every location when
        ' gUserID is 99999999. Grouping removes duplicate locations.
        cboMT.DataSource = SelectResult("Select mt.MT,NazivMT from MT inner join MTOper on mt.mt = mtoper.MT where MTOper.IDOper = " & gUserID & " or " & gUserID & " = 99999999 group by mt.mt, nazivmt order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The default location comes from the DefMT setting, with 0 used when the setting is
        ' missing.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        ' If the fiscal day is not open, the rest of the setup is skipped. The year, dates and
        ' field visibility then keep their designer values.
        If ZBO_Z(cboMT.SelectedValue) = vbNullString Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If

        Dim datum As DateTime = ZBO_Datum(cboMT.SelectedValue)
        nudGodina.Value = datum.Year

        dtpDatum.Value = Date.Now
        dtpDatumZaklj.Value = Format(Convert.ToDateTime("1900-01-01 00:00:00.000"), "dd.MM.yyyy")
        ' KalkVidNaDok only shows or hides the purchase price and margin controls. PostaviArtikl
        ' fills them either way.
        If GetSetting("Bratenex", "OM", "KalkVidNaDok", "0") = "1" Then
            nudNC.Visible = True
            nudMarza.Visible = True
            nudMarzaP.Visible = True
            lblnc.Visible = True
            lblmarza.Visible = True
            lblmarzakn.Visible = True
        Else
            nudNC.Visible = False
            nudMarza.Visible = False
            nudMarzaP.Visible = False
            lblnc.Visible = False
            lblmarza.Visible = False
            lblmarzakn.Visible = False
        End If
        If GetSetting("Bratenex", "OM", "TrenutnaZalihaDok", "0") = "1" Then
            lblZalihaTXT.Visible = True
            lblZaliha.Visible = True
        Else
            lblZalihaTXT.Visible = False
            lblZaliha.Visible = False
        End If
    End Sub

    Private Sub dgvOtpis_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvOtpis.CellContentClick

    End Sub
    ''' <summary>
    ''' Clicking a non-empty grid disables txtEAN while PrikaziStavku loads the clicked item.
    ''' Finalizing, reversing or Escape lead back to entry.
    ''' </summary>
    Private Sub dgvOtpis_Click1(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvOtpis.Click
        If dgvOtpis.RowCount = 0 Then Exit Sub
        txtEAN.Enabled = False

        PrikaziStavku()
    End Sub

End Class
