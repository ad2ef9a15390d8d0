' Handles deleting, reversing and closing a write-off document made of an OtpisG header and its
' OtpisS item rows, plus maintaining its item grid. Most actions first check the selected cost
' centre in cboMT with SmijeDOK_NaBazi and ZBO_Z, then a permission code through DozvolaOK, then
' ask the user to confirm. PrikaziStavke reloads the grid from OtpisS for the header in nudIDOtp
' and resets the entry fields, so every path that changes items calls it afterwards. Closing and
' reversing both go through ZakljuciOtpis, differing in its second argument, and then PrikaziOtpis
' refreshes the header. Loading from a handheld terminal runs an external program and then hands
' over to another form.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Partial Public Class frmOtpisUGO
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub btnBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisi.Click

        ' The same database and fiscal-day guards open every action in this file, so a document
        ' cannot be changed on a database or day the checks reject.
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        If ZBO_Z(cboMT.SelectedValue) = Nothing Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If
        ' One button serves two actions, chosen by its caption: when it reads the localized
        ' "Briši" the open document is deleted outright (permission code 110), otherwise the else
        ' branch reverses it (permission code 112).
        If btnBrisi.Text = ml_string(296, "Briši") Then
            If Not DozvolaOK(110, gUserID, True) Then
                Exit Sub
            End If
            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(4038, "BRISANJE DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
            ' The three deletes run as separate statements with no transaction, so an exception
            ' partway leaves earlier deletes in place and only the error box is shown.
            Dim Komanda As SqlClient.SqlCommand = New SqlClient.SqlCommand("", myConnection)
            Try
                ' Items go first, so no OtpisS rows are left with an IDGlave whose OtpisG header
                ' is already gone. All three statements reuse the single @IDGlave parameter.
                Komanda.CommandText = "Delete FROM OtpisS WHERE IDGlave=@IDGlave"
                Komanda.Parameters.AddWithValue("@IDGlave", nudIDOtp.Value)
                Komanda.ExecuteNonQuery()
                ' Packaging rows are matched by document type 3 together with the header ID, not
                ' by IDGlave.
                Komanda.CommandText = "Delete FROM ambalaza_inventar WHERE vrsta_dokumenta=3 and id_dokumenta=@IDGlave"
                Komanda.ExecuteNonQuery()
                Komanda.CommandText = "Delete FROM OtpisG WHERE ID=@IDGlave"
                Komanda.ExecuteNonQuery()

                ' After deletion the form is reset and both header and grid are reloaded so the
                ' removed document no longer shows.
                NovaStavka()
                PrikaziOtpis()
                PrikaziStavke()
                cboMT.Select()
                Poruka(ml_string(4761, "OTPIS USPJEŠNO OBRISAN"))
            Catch vEx As Exception
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !"), ml_string(4762, "BRISANJE OTPISA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            'Stornira se
            If Not DozvolaOK(112, gUserID, True) Then Exit Sub
            If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If

            ' This stock check runs only when the NedozvoljenOdlazakUminus setting is "1"; with
            ' any other value the reversal proceeds straight to confirmation.
            If GetSetting("Bratenex", "OM", "NedozvoljenOdlazakUminus", "0") = "1" Then
                Dim ArtikliUMinusu As Decimal = 0
                Dim mTableGeneralQuery As DataTable = Nothing
                Dim mTableMinusArtikala As New DataTable("dt")
                Dim mColEAN As New DataColumn("EAN", GetType(String))
                Dim mColNaziv As New DataColumn("Naziv", GetType(String))
                Dim mColZaliha As New DataColumn("Zaliha", GetType(Decimal))
                Dim mColKolicina As New DataColumn("UnesenaKolicina", GetType(Decimal))
                Dim mRowMinusArtikala As DataRow
                mTableMinusArtikala.Columns.Add(mColEAN)
                mTableMinusArtikala.Columns.Add(mColNaziv)
                mTableMinusArtikala.Columns.Add(mColZaliha)
                mTableMinusArtikala.Columns.Add(mColKolicina)
                ' Items are summed per article and EAN, so several lines of the same article are
                ' tested against stock as one quantity.
                mTableGeneralQuery = SelectResult(" Select OtpisS.EAN, case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, SUM(OtpisS.Kolicina) as Kolicina,OtpisS.IDArtikla from OtpisS inner join Artikli on Artikli.ID = OtpisS.IDArtikla where OtpisS.IDGlave = " & nudIDOtp.Value & " group by OtpisS.EAN,Artikli.Naziv,OtpisS.IDArtikla,Artikli.Sifra order by Artikli.Naziv", Nothing, True)
                For j As Integer = 0 To mTableGeneralQuery.Rows.Count - 1
                    ' Stock is read for the selected cost centre as of the current moment, once
                    ' per grouped article.
                    ArtikliUMinusu = ZalihaArtikla(cboMT.SelectedValue, Format(Date.Now, "yyyy-MM-dd HH:mm:ss"), mTableGeneralQuery.Rows(j)("IDArtikla"))
                    ' An article is listed when current stock plus the document quantity would
                    ' fall below zero, e.g. stock 3 and quantity -5 give -2 and are listed, while
                    ' stock 3 and quantity -2 give 1 and pass.
                    If ArtikliUMinusu + mTableGeneralQuery.Rows(j)("Kolicina") < 0 Then
                        mRowMinusArtikala = mTableMinusArtikala.NewRow
                        mRowMinusArtikala.Item("EAN") = mTableGeneralQuery.Rows(j)("EAN")
                        mRowMinusArtikala.Item("Naziv") = mTableGeneralQuery.Rows(j)("Naziv")
                        mRowMinusArtikala.Item("Zaliha") = ArtikliUMinusu
                        mRowMinusArtikala.Item("UnesenaKolicina") = mTableGeneralQuery.Rows(j)("Kolicina")
                        mTableMinusArtikala.Rows.Add(mRowMinusArtikala)
                    End If
                Next
                ' If any article would go negative, the offending rows are shown in a modal dialog
                ' and the reversal is abandoned without calling ZakljuciOtpis.
                If mTableMinusArtikala.Rows.Count > 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4551, "NE MOŽETE ZAKLJUČITI DOKUMENT ZBOG ARTIKALA KOJI BI NAKON ZAKLJUČENJA MOGLI BITI U MINUSU."), ml_string(4212, "ZAKLJUČENJE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    frmArtikliUMinusu.lblMT.Text = cboMT.Text
                    frmArtikliUMinusu.lblDatumDok.Text = Format(Date.Now, "dd.MM.yyyy HH:mm:ss")
                    frmArtikliUMinusu.lblBrojDok.Text = nudBroj.Value
                    frmArtikliUMinusu.lblVrstaDok.Text = ml_string(4781, "STORNO UGOSTITELJSKOG OTPISA")
                    frmArtikliUMinusu.dgv.DataSource = mTableMinusArtikala
                    frmArtikliUMinusu.ShowDialog()
                    Exit Sub
                End If
            End If

            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3353, "STORNO DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
            ' The busy indicator is shown before the long call and hidden on both outcomes;
            ' DoEvents lets it repaint while the UI thread is blocked.
            poruka_radim(False, "", "")
            Application.DoEvents()
            ' Passing True as the second argument makes this a reversal; btnZakljuci_Click calls
            ' the same routine with False to close the document.
            If ZakljuciOtpis(nudIDOtp.Value, True, False) = True Then
                poruka_radim(True, "", "")
                Application.DoEvents()
                PrikaziOtpis()
            Else
                poruka_radim(True, "", "")
                Application.DoEvents()
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3354, "GREŠKA PRI STORNIRANJU DOKUMENTA !"), ml_string(3353, "STORNO DOKUMENTA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            ' Re-enables the EAN entry that dgvOtpisUGO_Click disables while an existing item is
            ' shown.
            txtEAN.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from OtpisS for the current header, joined to Artikli for names, and the
    ''' LEFT join keeps item rows whose article is missing. The grid column Kolicina comes from
    ''' UnesenaKolicina and KolicinaJMJ from Kolicina, with Iznos computed as NC times Kolicina.
    ''' </summary>
    Public Sub PrikaziStavke()
        Dim Upit As String = "Select BrStavke,IDArtikla,Naziv as NazivArtikla,UnesenaKolicina as Kolicina,Kolicina as KolicinaJMJ,UnesenaCijena as NC,NC as NCJMJ,UdioJMJ,NC*Kolicina as Iznos, PDVID, PDVStopa, PDVIznos, EAN  as Sifra, IDProdArtikla, NazivProdArt, KolProdArtikla from OtpisS LEFT Join Artikli on OtpisS.IDArtikla=Artikli.ID WHERE OtpisS.IDGlave =" & nudIDOtp.Value & " ORDER BY BrStavke"
        dgvOtpisUGO.DataSource = SelectResult(Upit, Nothing, True)
        If dgvOtpisUGO.RowCount > 0 Then
            ' The next item number follows the last row's BrStavke, e.g. last BrStavke 7 gives 8;
            ' with no rows it falls to RowCount + 1, which is 1.
            nudRB.Value = dgvOtpisUGO.Rows(dgvOtpisUGO.RowCount - 1).Cells("BrStavke").Value + 1
        Else
            nudRB.Value = dgvOtpisUGO.RowCount + 1
        End If
        dgvOtpisUGO.CurrentCell = Nothing 'za prikaz nove stavke, a ne onog na kojem je stanje zavrseno
        If dgvOtpisUGO.RowCount > 1 Then 'skrolanje na zadnju stavku nizu
            dgvOtpisUGO.FirstDisplayedScrollingRowIndex = dgvOtpisUGO.RowCount - 1
        End If
        ' Clears the entry fields for the next item; the unit share resets to 1 while all amounts
        ' reset to 0.
        txtEAN.Text = Nothing
        lblNazivArtikla.Text = Nothing
        nudKolicina.Value = 0
        nudKolicinaJMJ.Value = 0
        nudCijena.Value = 0
        nudCijenaJMJ.Value = 0
        nudUdioJMJ.Value = 1
        nudPDVID.Value = 0
        nudPDVP.Value = 0
        nudPDV.Value = 0
        nudIznos.Value = 0
    End Sub

    Private Sub btnZakljuci_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnZakljuci.Click
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        If Not DozvolaOK(111, gUserID, True) Then Exit Sub
        ' Closing is refused when the header ID is 0, or when the grid is empty and the packaging
        ' button is not red.
        If dgvOtpisUGO.RowCount = 0 And btn_ambalaza.BackColor <> Color.Red Or nudIDOtp.Value = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3356, "DOKUMENT KOJI NE SADRŽI STAVKE NIJE MOGUĆE ZAKLJUČITI."), ml_string(4760, "OTPIS"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If ZBO_Z(cboMT.SelectedValue) = Nothing Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If
        Dim Datum As DateTime, DatumZakljucenja As DateTime, Tabela As DataTable
        Dim mIzlazniDokument As Boolean
        'Provjera datuma tekuceg fiskalnog dana
        Tabela = SelectResult("select Datum from OtpisG where ID=" & nudIDOtp.Value, Nothing, True)
        If Tabela.Rows.Count = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4764, "ID OTPISA ") & nudIDOtp.Value & ml_string(3358, " NE POSTOJI U BAZI."), ml_string(4782, "UGO OTPIS"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Datum = ZBO_Datum(cboMT.SelectedValue)
        'datum zakljucenja stampe
        If GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1" Then
            mIzlazniDokument = True
        Else
            mIzlazniDokument = False
        End If
        ' With the FiskalniDan setting "1" the closing time is the fiscal-day date from ZBO_Datum
        ' plus the current clock time; otherwise it is the header's own date plus the current
        ' clock time.
        DatumZakljucenja = IIf(mIzlazniDokument, Datum & " " & Format(DateTime.Now, "HH:mm:ss"), Format(Tabela.Rows(0).Item("Datum"), "yyyy-MM-dd") & " " & Format(DateTime.Now, "HH:mm:ss"))
        ' The result is kept in the form-level mPostojiInventura; a true result stops closing
        ' before the stock check and confirmation.
        mPostojiInventura = PostojiInventura(DatumZakljucenja, cboMT.SelectedValue, "U")
        If mPostojiInventura = True Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4167, "Datum zaključenja dokumenta ne može biti prije već zaključene inventure!"), ml_string(4168, "Provjera da li postoji zaključena inventura"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' ProvjeraMinusaDokumenta gets the same closing time, and when it returns False the method
        ' simply exits without a message of its own.
        If ProvjeraMinusaDokumenta(cboMT.SelectedValue, Format(DatumZakljucenja, "yyyy-MM-dd HH:mm:ss"), "OTPIS", nudIDOtp.Value, nudBroj.Value, "U") = False Then
            Exit Sub
        End If
        If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3359, "ZAKLJUČENJE DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        poruka_radim(False, "", "")
        Application.DoEvents()
        If ZakljuciOtpis(nudIDOtp.Value, False, False) = True Then
            poruka_radim(True, "", "")
            Application.DoEvents()
            PrikaziOtpis()
        Else
            poruka_radim(True, "", "")
            Application.DoEvents()
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3360, "GREŠKA PRI ZAKLJUČENJU DOKUMENTA !"), ml_string(3359, "ZAKLJUČENJE DOKUMENTA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        txtEAN.Enabled = True
    End Sub

    Private Sub frmOtpisTrg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape works in two steps: the first press clears a non-empty EAN box and keeps focus
        ' there, and only a press with the box already empty closes the form.
        If e.KeyCode = Keys.Escape Then
            If txtEAN.Text <> "" Then
                txtEAN.Clear()
                txtEAN.Select()
            ElseIf txtEAN.Text = "" Then
                Me.Close()
            End If
        End If
    End Sub

    Private Sub frmOtpisTrg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The cost-centre list is limited to those linked to the current operator in MTOper,
        ' except that gUserID 99999999 makes the OR condition true and lists every cost centre;
        ' grouping removes duplicates.
        cboMT.DataSource = SelectResult("Select mt.MT,NazivMT from MT inner join MTOper on mt.mt = mtoper.MT where MTOper.IDOper = " & gUserID & " or " & gUserID & " = 99999999 group by mt.mt, nazivmt order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The default cost centre comes from the DefMT setting, and Val turns a non-numeric value
        ' into 0.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        If ZBO_Z(cboMT.SelectedValue) = Nothing Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If

        ' The year field follows the fiscal-day date, while the document date picker is set to the
        ' current date.
        Dim mDatum As Date = ZBO_Datum(cboMT.SelectedValue)
        nudGodina.Value = mDatum.Year
        dtpDatum.Value = Date.Now
    End Sub

    Private Sub dgvOtpisUGO_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvOtpisUGO.KeyDown

        ' The database check applies only to the Delete key, so other keys pass through without
        ' it.
        If e.KeyCode = Keys.Delete AndAlso SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        If e.KeyCode = Keys.Delete Then
            ' Deleting is blocked once btnZakljuci is disabled, or when there is no selected row.
            If btnZakljuci.Enabled = False Or dgvOtpisUGO.RowCount = 0 Or dgvOtpisUGO.SelectedRows.Count = 0 Then Exit Sub
            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(4183, "Brisanje stavke"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
            Try
                ' One batch removes the item and then closes the numbering gap, e.g. deleting item
                ' 3 of 5 turns items 4 and 5 into 3 and 4; both statements share the two
                ' parameters.
                Dim Upit As String = "DELETE FROM OtpisS where IDGlave=@IDGlave and BrStavke=@BrStavke;" & "UPDATE OtpisS set BrStavke=BrStavke-1 where IDGlave=@IDGlave and BrStavke >@BrStavke"
                Dim myCommand As New SqlCommand(Upit, myConnection)
                myCommand.CommandText = Upit
                myCommand.Parameters.AddWithValue("@IDGlave", nudIDOtp.Value)
                myCommand.Parameters.AddWithValue("@BrStavke", dgvOtpisUGO.SelectedRows(0).Cells("BrStavke").Value)
                myCommand.ExecuteNonQuery()
                ' Reloading after the renumbering also recomputes the next item number from the
                ' new last row.
                PrikaziStavke()
                NovaStavka()
                txtEAN.Focus()
            Catch vEx As Exception
                Poruka(ml_string(3362, "GREŠKA PRI BRISANJU ! (") & vEx.Message & ")")
            End Try
        End If
    End Sub

    Private Sub btnUcitaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUcitaj.Click
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        If ZBO_Z(cboMT.SelectedValue) = Nothing Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If
        If XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(4115, "Povlačenje podataka s RT-a."), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        Dim RTProgram As String = GetSetting("Bratenex", "OM", "RTProgram", "C:\")
        ' Shell waits for the external RTProgram to finish, with its window hidden, before the
        ' second confirmation is asked.
        Shell(RTProgram, AppWinStyle.Hide, True)
        If XtraMessageBox.Show(ml_string(4783, "Želite li prebaciti podatke?"), ml_string(4784, "Učitavanje sa RT-a"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Dim optiss As Boolean = False
        ' The RTModel setting picks the import routine: "0" uses FormulaF734 when RTVerzija is "2"
        ' and FormulaNova otherwise, "1" uses ZebexPDL20 and "3" uses Cipherlab8200; any other
        ' value leaves optiss False and ends in the error message.
        If GetSetting("Bratenex", "OM", "RTModel", "0") = "0" Then
            If GetSetting("Bratenex", "OM", "RTVerzija", "1") = "2" Then
                optiss = FormulaF734(cboMT.SelectedValue)
            Else
                optiss = FormulaNova(cboMT.SelectedValue)
            End If
        ElseIf GetSetting("Bratenex", "OM", "RTModel", "0") = "1" Then
            optiss = ZebexPDL20(cboMT.SelectedValue)
        ElseIf GetSetting("Bratenex", "OM", "RTModel", "0") = "3" Then
            optiss = Cipherlab8200(cboMT.SelectedValue)
        End If
        If optiss = True Then
            Me.Cursor = Cursors.Default
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4128, "Podaci s RT-a uspješno preneseni ! "), ml_string(580, "Otpis"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' On success the document kind and cost centre are stored in shared variables before
            ' frmInventuraSKasa is shown non-modally, so that form can read them.
            RTVrstaDokumenta = RTDokument.Otpis 'Otpis 
            RTMT = cboMT.SelectedValue

            frmInventuraSKasa.Show()
        Else
            Me.Cursor = Cursors.Default
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4785, "Greška pri kreiranju otpisa sa podacima iz RT-a. "), ml_string(4768, "RT otpis"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub dgvOtpisUGO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvOtpisUGO.Click
        If dgvOtpisUGO.RowCount = 0 Then Exit Sub
        ' While a clicked item is displayed the EAN box stays disabled; closing or reversing turns
        ' it back on.
        txtEAN.Enabled = False
        PrikaziStavku()
    End Sub


    Private Sub btnProdArtikli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProdArtikli.Click
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        If ZBO_Z(cboMT.SelectedValue) = Nothing Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If
        txtEAN.Focus()
        ' The next item number is taken from the grid row count before the entry fields are reset
        ' and the sale-article dialog is opened.
        nudRB.Value = dgvOtpisUGO.RowCount + 1
        NovaStavka()

        ' The dialog's Tag is set and its controls cleared each time before it is shown modally.
        frmOtpisUGOProdajniArtikli.Tag = "1"
        frmOtpisUGOProdajniArtikli.BrisiKontrole()
        frmOtpisUGOProdajniArtikli.txtEAN.Focus()
        frmOtpisUGOProdajniArtikli.ShowDialog()

    End Sub
End Class
