' Fills the item entry fields of the document kept in PovratG (header) and PovratS (items),
' handles the button that deletes or reverses that document, and reloads the item grid.
' PostaviArtikl reads the article chosen in nudIDArtikla, using the store in cboMT and the day in
' dtpDatum. btnFindArtikl_Click sets that article through a search dialog and then calls
' PostaviArtikl. btnBriši_Click works on the document in nudIDPov and then refreshes through
' NovaStavka, PrikaziPovrat and PrikaziStavke. PrikaziStavke uses nudGridIndex to decide which
' grid row ends up selected.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports SmartOffice.modSmartOffice
Imports System

Partial Public Class frmPovratnicaTrg
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Reads the article whose ID is in nudIDArtikla.Value, so that control must be set before the
    ''' call. It writes the label, the EAN and the price, tax and packaging fields. Any exception,
    ''' including an article ID with no row where Rows(0) throws, ends in the catch and shows the
    ''' error text.
    ''' </summary>
    Private Sub PostaviArtikl(ByVal ID As Long)

        ' The Lorraren setting picks the price source. "1" takes the stock and price state for the
        ' day. Anything else takes the last trade calculation and can also show stock.
        If GetSetting("Bratenex", "OM", "Lorraren", "0") = "1" Then
            Try
                Dim dt_Artikl As DataTable
                Dim dt_Porez As DataTable
                Dim dt_EAN As DataTable
                Dim bGlavniEAN As Boolean

                ' The label shows Naziv and adds " ( Sifra )" only when Sifra is not empty, for
                ' example "Milk ( 123 )".
                dt_Artikl = SelectResult("Select * From Artikli where ID=" & nudIDArtikla.Value, Nothing, True)
                lblNazivArtikla.Text = dt_Artikl.Rows(0).Item("Naziv") & IIf(Len(dt_Artikl.Rows(0).Item("Sifra")) > 0, " ( " & dt_Artikl.Rows(0).Item("Sifra") & " )", "")

                ' This looks up the article's own tax, which replaces nudPDVID further down. The
                ' message does not stop the method.
                dt_Porez = SelectResult("Select * from PoreziPDV where ID=" & dt_Artikl.Rows(0).Item("Porez"), Nothing, True)
                ' Both branches run this tax check. They go on filling fields after the message
                ' even when no tax row exists.
                If dt_Porez.Rows.Count = 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4147, "PDV nije definiran !!!"), MLString.ml_string(4148, "Pretraga poreza"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtEAN.Select(0, Len(txtEAN.Text))
                    txtEAN.Focus()
                End If

                bGlavniEAN = False
                ' Picks the EAN to show. The first row with GlavniEAN set wins, otherwise row 0 is
                ' used. For rows A (not main), B (main), C (main), B is shown. With no EAN rows,
                ' txtEAN keeps its current text.
                dt_EAN = SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value, Nothing, True)
                If dt_EAN.Rows.Count > 0 Then
                    For i As Integer = 0 To dt_EAN.Rows.Count - 1
                        If dt_EAN.Rows(i).Item("GlavniEAN") = True Then
                            txtEAN.Text = dt_EAN.Rows(i).Item("EAN")
                            bGlavniEAN = True
                            Exit For
                        Else
                            bGlavniEAN = False
                        End If
                    Next
                    If bGlavniEAN = False Then
                        txtEAN.Text = dt_EAN.Rows(0).Item("EAN")
                    End If
                End If

                dt_EAN = Nothing

                Dim NC As Decimal
                Dim Kolicina As Decimal
                Dim MPC As Decimal

                ' The cut-off is 23:59:59 of the chosen date, so every movement on that day
                ' counts. An empty table with no rows makes Rows(0) throw, and the catch shows the
                ' message.
                Dim dt_zadnji_mpc As DataTable = mStanjeINCNaDanNEW(cboMT.SelectedValue, nudIDArtikla.Value, Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59"), mStanjeArtikala)

                ' When Nothing comes back, no price field changes and focus stays where it was.
                If Not IsNothing(dt_zadnji_mpc) Then
                    NC = dt_zadnji_mpc.Rows(0).Item("NC")
                    Kolicina = dt_zadnji_mpc.Rows(0).Item("Saldo")
                    MPC = dt_zadnji_mpc.Rows(0).Item("MPC")

                    nudNC.Value = NC
                    ' In this branch margin and margin percent are always 0. Tax comes from the
                    ' article's own tax, and that tax then replaces nudPDVID.
                    nudMarza.Value = 0
                    nudMarzaP.Value = 0
                    nudPDV.Value = IznosPoreza(modSmartOffice.PDVStopa(dt_Artikl.Rows(0).Item("Porez")), MPC)
                    nudPDVID.Value = dt_Artikl.Rows(0).Item("Porez")
                    nudPDVP.Value = modSmartOffice.PDVStopa(dt_Artikl.Rows(0).Item("Porez"))
                    nudMPC.Value = MPC
                    nudAmbalaza.Value = dt_Artikl.Rows(0).Item("Ambalaza")

                    ' Sends a Tab key so focus moves on to the next control once the fields are
                    ' filled.
                    SendKeys.Send(vbTab)
                End If

                dt_Artikl = Nothing
            Catch ex As Exception

                Poruka(MLString.ml_string(3334, "GREŠKA - ") & ex.Message)
                Exit Sub
            End Try
        Else
            Try
                Dim dt_Artikl As DataTable
                Dim dt_Porez As DataTable
                Dim dt_EAN As DataTable
                Dim bGlavniEAN As Boolean

                dt_Artikl = SelectResult("Select * From Artikli where ID=" & nudIDArtikla.Value, Nothing, True)
                lblNazivArtikla.Text = dt_Artikl.Rows(0).Item("Naziv") & IIf(Len(dt_Artikl.Rows(0).Item("Sifra")) > 0, " ( " & dt_Artikl.Rows(0).Item("Sifra") & " )", "")

                dt_Porez = SelectResult("Select * from PoreziPDV where ID=" & dt_Artikl.Rows(0).Item("Porez"), Nothing, True)
                If dt_Porez.Rows.Count = 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4147, "PDV nije definiran !!!"), MLString.ml_string(4148, "Pretraga poreza"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtEAN.Select(0, Len(txtEAN.Text))
                    txtEAN.Focus()
                End If

                bGlavniEAN = False
                dt_EAN = SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value, Nothing, True)
                If dt_EAN.Rows.Count > 0 Then
                    For i As Integer = 0 To dt_EAN.Rows.Count - 1
                        If dt_EAN.Rows(i).Item("GlavniEAN") = True Then
                            txtEAN.Text = dt_EAN.Rows(i).Item("EAN")
                            bGlavniEAN = True
                            Exit For
                        Else
                            bGlavniEAN = False
                        End If
                    Next
                    If bGlavniEAN = False Then
                        txtEAN.Text = dt_EAN.Rows(0).Item("EAN")
                    End If
                End If

                dt_EAN = Nothing

                Dim NC As Decimal
                Dim MPC As Decimal
                Dim Zaliha As Decimal

                ' The last trade calculation up to the end of the chosen day, for this store and
                ' article.
                Dim dt_zadnji_mpc As DataTable = ZadnjaMpcTRG(cboMT.SelectedValue, Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59"), nudIDArtikla.Value)

                If Not IsNothing(dt_zadnji_mpc) Then
                    ' Three separate stops: Nothing, no rows, or a DBNull NC or MPC. Each one
                    ' returns focus to txtEAN and leaves the price fields unchanged. They also
                    ' skip the stock display further down.
                    If dt_zadnji_mpc.Rows.Count = 0 Then
                        DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3346, "ZA ARTIKL NE POSTOJI KALKULACIJA !"), MLString.ml_string(3347, "PAŽNJA!"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                        txtEAN.Select(0, Len(txtEAN.Text))
                        txtEAN.Focus()
                        Exit Sub
                    End If

                    If IsDBNull(dt_zadnji_mpc.Rows(0).Item("NC")) Or IsDBNull(dt_zadnji_mpc.Rows(0).Item("MPC")) Then
                        DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3346, "ZA ARTIKL NE POSTOJI KALKULACIJA !"), MLString.ml_string(3348, "POVRAT"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                        txtEAN.Select(0, Len(txtEAN.Text))
                        txtEAN.Focus()
                        Exit Sub
                    End If

                    NC = dt_zadnji_mpc.Rows(0).Item("NC")
                    MPC = dt_zadnji_mpc.Rows(0).Item("MPC")

                    nudNC.Value = NC
                    ' Marza is MPC less NC, Ambalaza and the tax amount. If IznosPoreza gives 25
                    ' for MPC 125, with NC 80 and Ambalaza 0, Marza is 125 - 80 - 0 - 25 = 20.
                    nudMarza.Value = dt_zadnji_mpc.Rows(0).Item("MPC") - dt_zadnji_mpc.Rows(0).Item("NC") - dt_zadnji_mpc.Rows(0).Item("Ambalaza") - IznosPoreza(modSmartOffice.PDVStopa(dt_zadnji_mpc.Rows(0).Item("PDVID")), MPC)
                    ' The percent is Marza over NC, so 20 / 80 * 100 = 25. NC of 0 gives 0 and
                    ' avoids a division by zero.
                    If NC = 0 Then
                        nudMarzaP.Value = 0
                    Else
                        nudMarzaP.Value = (nudMarza.Value / NC) * 100
                    End If

                    nudPDV.Value = IznosPoreza(modSmartOffice.PDVStopa(dt_zadnji_mpc.Rows(0).Item("PDVID")), MPC)
                    ' In this branch nudPDVID comes from the calculation row, not from the
                    ' article's own tax.
                    nudPDVID.Value = dt_zadnji_mpc.Rows(0).Item("PDVID")
                    nudPDVP.Value = modSmartOffice.PDVStopa(dt_zadnji_mpc.Rows(0).Item("PDVID"))
                    nudMPC.Value = MPC
                    nudAmbalaza.Value = dt_zadnji_mpc.Rows(0).Item("Ambalaza")

                    SendKeys.Send(vbTab)
                Else
                    txtEAN.Select(0, Len(txtEAN.Text))
                    txtEAN.Focus()
                    Exit Sub
                End If

                ' The stock label is filled only when the TrenutnaZalihaDok setting is "1". The
                ' value is for the end of the chosen day.
                If GetSetting("Bratenex", "OM", "TrenutnaZalihaDok", "0") = "1" Then

                    Zaliha = ZalihaArtikla(cboMT.SelectedValue, Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59"), nudIDArtikla.Value)
                    lblZaliha.Text = Zaliha

                End If
                dt_zadnji_mpc = Nothing

            Catch ex As Exception

                Poruka(MLString.ml_string(3334, "GREŠKA - ") & ex.Message)
                Exit Sub

            End Try
        End If

    End Sub

    Private Sub btnFindArtikl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The search dialog returns the chosen article ID. The meaning of its arguments is not
        ' shown here.
        nudIDArtikla.Value = frmFindPLU.FindPLU(9, 999, 999, 0, 999, 999, 999, 0, False, 999, Nothing)


        ' A result of 0 means no article was chosen, so the fields are left as they were.
        If nudIDArtikla.Value = 0 Then Exit Sub

        PostaviArtikl(nudIDArtikla.Value)


    End Sub

    ''' <summary>
    ''' The button's text chooses the action. The text "Briši" deletes the document, and any other
    ''' text reverses it through ZakljuciPovrat.
    ''' </summary>
    Private Sub btnBriši_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBriši.Click
        ' This store check runs first for both actions, before the fiscal day or permission
        ' checks.
        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") Then
            Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        ' For delete, the open fiscal day is checked only when Lorraren is "0". Reversal checks it
        ' again below with no setting test.
        If GetSetting("Bratenex", "OM", "Lorraren", "0") = "0" Then
            If ZBO_Z(cboMT.SelectedValue) = vbNullString Then
                Poruka(MLString.ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If
        End If

        'Zapravo storno dokumenta
        If btnBriši.Text = MLString.ml_string(296, "Briši") Then

            ' Delete needs permission 95 and reversal needs permission 97. DozvolaOK returning
            ' False ends the click.
            If Not DozvolaOK(95, gUserID, True) Then Exit Sub

            If DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3349, "Jeste li sigurni ?"), MLString.ml_string(3350, "Brisanje dokumenta"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            Dim strSQL As String = ""

            ' One command on the shared myConnection is reused for all three deletes.
            Dim mycmd As New Data.SqlClient.SqlCommand("", myConnection)

            Try
                ' Items are deleted before the header, so no PovratS row is left pointing at a
                ' removed PovratG row. The deletes run as separate commands.
                mycmd.CommandText = "Delete FROM PovratS WHERE IDGlave=" & nudIDPov.Value
                mycmd.ExecuteNonQuery()
                ' Removes the packaging rows tied to this document through vrsta_dokumenta 2 and
                ' its ID. This is the only delete that takes its ID as a parameter.
                mycmd.CommandText = "Delete FROM ambalaza_inventar WHERE vrsta_dokumenta=2 and id_dokumenta=@ID"
                mycmd.Parameters.AddWithValue("@ID", CLng(nudIDPov.Value))
                mycmd.ExecuteNonQuery()
                ' Clears @ID so it is not carried into the next command text.
                mycmd.Parameters.Clear()
                mycmd.CommandText = "Delete FROM PovratG WHERE ID=" & nudIDPov.Value
                mycmd.ExecuteNonQuery()

                ' After the delete the form moves to a new item, reloads the header and then the
                ' grid. The grid reload reads PovratS again, so it comes back empty for this ID.
                ' Any failure in the deletes or the refresh shows the save error message instead
                ' of the success text.
                NovaStavka()
                PrikaziPovrat()
                PrikaziStavke()
                cboMT.Select()

                Poruka(MLString.ml_string(4930, "POVRATNICA USPJEŠNO OBRISANA"))

            Catch ex As Exception
                DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4081, "GREŠKA PRI SNIMANJU !"), MLString.ml_string(4931, "BRISANJE POVRATNICE"), MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try

        Else

            ' Reversal always checks the open fiscal day, whatever the Lorraren setting is.
            If Not DozvolaOK(97, gUserID, True) Then Exit Sub

            If ZBO_Z(cboMT.SelectedValue) = vbNullString Then
                Poruka(MLString.ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If


            ' When the NedozvoljenOdlazakUminus setting is "1", every article that would go below
            ' zero is collected into dtArtikliUminusu. If any are found, the reversal is blocked.
            If GetSetting("Bratenex", "OM", "NedozvoljenOdlazakUminus", "0") = "1" Then

                Dim pStanje As Decimal = 0
                Dim dt As DataTable = Nothing
                Dim dtArtikliUminusu As New DataTable("dt")
                Dim col1 As New DataColumn("EAN", GetType(String))
                Dim col2 As New DataColumn("Naziv", GetType(String))
                Dim col3 As New DataColumn("Zaliha", GetType(Decimal))
                Dim col4 As New DataColumn("UnesenaKolicina", GetType(Decimal))
                dtArtikliUminusu.Columns.Add(col1)
                dtArtikliUminusu.Columns.Add(col2)
                dtArtikliUminusu.Columns.Add(col3)
                dtArtikliUminusu.Columns.Add(col4)

                ' Quantities are summed per article, so repeated lines of one item count once
                ' together whatever EAN they carry, and the sum is checked against the article's
                ' whole stock.
                dt = SelectResult(" Select MIN(PovratS.EAN) as EAN, case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, " & _
                                  "SUM(PovratS.Kolicina) as Kolicina,PovratS.IDArtikla from PovratS inner join Artikli on Artikli.ID = PovratS.IDArtikla " & _
                                  "where PovratS.IDGlave = " & nudIDPov.Value & " group by Artikli.Naziv,PovratS.IDArtikla,Artikli.Sifra order by Artikli.Naziv", Nothing, True)

                Dim dRow As DataRow

                For i As Integer = 0 To dt.Rows.Count - 1
                    ' Stock is taken at the current moment, not at the document date in dtpDatum.
                    pStanje = ZalihaArtikla(cboMT.SelectedValue, Format(Date.Now, "yyyy-MM-dd HH:mm:ss"), dt.Rows(i).Item("IDArtikla"))

                    ' An article is listed when its current stock plus its summed quantity is
                    ' below zero. For example, stock 3 with a sum of -5 gives -2, so the article
                    ' is listed.
                    If pStanje + dt.Rows(i).Item("Kolicina") < 0 Then

                        dRow = dtArtikliUminusu.NewRow
                        dRow.Item("EAN") = dt.Rows(i).Item("EAN")
                        dRow.Item("Naziv") = dt.Rows(i).Item("Naziv")
                        dRow.Item("Zaliha") = pStanje
                        dRow.Item("UnesenaKolicina") = dt.Rows(i).Item("Kolicina")

                        dtArtikliUminusu.Rows.Add(dRow)

                    End If
                Next

                ' Shows the list of those articles in a modal dialog, then leaves without
                ' reversing anything.
                If dtArtikliUminusu.Rows.Count > 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4551, "NE MOŽETE ZAKLJUČITI DOKUMENT ZBOG ARTIKALA KOJI BI NAKON ZAKLJUČENJA MOGLI BITI U MINUSU."), MLString.ml_string(4212, "ZAKLJUČENJE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    frmArtikliUMinusu.lblMT.Text = cboMT.Text
                    frmArtikliUMinusu.lblDatumDok.Text = Format(Date.Now, "dd.MM.yyyy HH:mm:ss")
                    frmArtikliUMinusu.lblBrojDok.Text = nudBroj.Value

                    frmArtikliUMinusu.lblVrstaDok.Text = MLString.ml_string(4932, "STORNO TRGOVAČKOG POVRATA")

                    frmArtikliUMinusu.dgv.DataSource = dtArtikliUminusu
                    frmArtikliUMinusu.ShowDialog()

                    Exit Sub
                End If

            End If


            If DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3353, "STORNO DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Exit Sub

            ' poruka_radim is called with False before the work and with True after it, on both
            ' the success path and the failure path.
            poruka_radim(False, "", "")
            Application.DoEvents()

            ' PrikaziPovrat reloads the header only when ZakljuciPovrat returns True. Either way,
            ' txtEAN is enabled again and focus moves to cboMT.
            If ZakljuciPovrat(nudIDPov.Value, True, True, chkKonsignacija.Checked) Then
                poruka_radim(True, "", "")
                Application.DoEvents()

                PrikaziPovrat()
            Else
                poruka_radim(True, "", "")
                Application.DoEvents()

                DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3354, "GREŠKA PRI STORNIRANJU DOKUMENTA !"), MLString.ml_string(3353, "STORNO DOKUMENTA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            txtEAN.Enabled = True
            cboMT.Focus()

        End If

    End Sub

    ''' <summary>
    ''' Loads the items of the document in nudIDPov into dgvPovrat, ordered by BrStavke. It sets
    ''' nudRB to the next item number and restores the selection. Any exception is caught and
    ''' ignored, so whatever was set before the failure stays as it is.
    ''' </summary>
    Private Sub PrikaziStavke()
        Dim dt_Stavke As DataTable = Nothing
        Try

            dt_Stavke = SelectResult("SELECT PovratS.IDGlave, PovratS.BrStavke, PovratS.IDArtikla, case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, PovratS.Kolicina, " & _
                                    "PovratS.NC, PovratS.FakturnaCijena, PovratS.Rabat, PovratS.RabatIznos, PovratS.Marza, PovratS.MarzaIznos, PovratS.PDVID, " & _
                                    "PovratS.PDVStopa, PovratS.PDVIznos, PovratS.Ambalaza, PovratS.MPC, PovratS.EAN, PovratS.KolicinaNesukladno " & _
                                    "FROM Artikli INNER JOIN PovratS ON Artikli.ID = PovratS.IDArtikla " & _
                                    "WHERE PovratS.IDGlave =" & nudIDPov.Value & " ORDER BY PovratS.BrStavke", Nothing, True)


            dgvPovrat.DataSource = dt_Stavke

            ' Because rows are ordered by BrStavke, the last row holds the highest number. Numbers
            ' 1, 2 and 5 give 6, and a grid with no rows gives 1.
            If dgvPovrat.RowCount > 0 Then
                nudRB.Value = dgvPovrat.Rows(dgvPovrat.RowCount - 1).Cells("BrStavke").Value + 1
            Else
                nudRB.Value = dgvPovrat.RowCount + 1
            End If

            ' A nudGridIndex of -1 means no selection, and the grid scrolls to the last row. Any
            ' other value selects that row and scrolls to it, which throws if the index is past
            ' the end.
            If nudGridIndex.Value = -1 Then
                dgvPovrat.CurrentCell = Nothing
                If dgvPovrat.RowCount > 1 Then dgvPovrat.FirstDisplayedScrollingRowIndex = dgvPovrat.RowCount - 1

            Else
                dgvPovrat.Rows(nudGridIndex.Value).Selected = True
                If dgvPovrat.RowCount > 1 Then dgvPovrat.FirstDisplayedScrollingRowIndex = CInt(nudGridIndex.Value)

            End If

        Catch ex As Exception

        End Try

    End Sub


End Class
