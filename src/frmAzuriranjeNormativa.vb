''' <summary>
''' Lists sale, production or shipment document lines for the value chosen in cboMT, a date range
''' and one article or all articles, and rebuilds the ingredient rows stored for each ticked line
''' from the NormG/NormS tables. On load, cboMT is filled. Pressing Enter in txtEAN resolves an
''' article into nudIDArtikla and lblNazivArtikla. btnPrikazi_Click checks the database settings,
''' moves dtpDatumOd past any closed inventory or lock, and binds the query result to DataGridView1.
''' The user ticks rows through the "chk" column, which no query here returns. btnPokreni_Click
''' repeats the checks and hands the ticked rows to AzurirajProdaju or AzurirajProizvodnju, which
''' delete and re-insert rows through the shared myConnection.
''' </summary>
Public Class frmAzuriranjeNormativa
    Private Sub frmAzuriranjeNormativa_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The combo shows NazivMT and stores MT as its value, so every later query reads
        ' cboMT.SelectedValue directly.
        Dim dtMT As DataTable = SelectResult("SELECT MT,NazivMT from MT order by MT", Nothing, True)
        cboMT.DataSource = dtMT
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' Preselects the default saved in the VB application settings under Bratenex/OM/DefMT. Val
        ' turns a missing or non-numeric setting into 0 before CLng converts it.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        ' Key code 13 is Enter; any other key leaves the field untouched.
        If e.KeyCode = 13 Then
            ' Clears the previous article first, so a failed lookup leaves nudIDArtikla at 0
            ' instead of a stale ID. It also unticks "all articles", because a single article is
            ' now being chosen.
            chkSviArtikli.Checked = False : nudIDArtikla.Value = 0 : lblNazivArtikla.Text = ""
            Dim EAN As DataTable
            If txtEAN.Text <> "" Then
                Try
                    ' Apostrophes are doubled so that a typed quote stays inside the SQL string
                    ' literal.
                    EAN = SelectResult("Select * from EAN where EAN='" & Replace(txtEAN.Text, "'", "''") & "'", Nothing, True)
                    ' When no barcode matches, the message is shown and nudIDArtikla stays 0.
                    If EAN.Rows.Count = 0 Then EAN = Nothing : Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!")) : Exit Sub
                    ' If several EAN rows share the same code, the first row returned decides the
                    ' article.
                    nudIDArtikla.Value = EAN.Rows(0).Item("IDArtikla")
                Catch ex As Exception
                    Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
                    Exit Sub
                End Try
            Else
                ' An empty field opens the article picker instead. Sales and shipment modes pass
                ' the same arguments, while production passes different ones.
                If rbProdaja.Checked Then
                    nudIDArtikla.Value = frmFindPLU.FindPLU(0, 4, 999, 0L, 999, 999, 999, 0L, False, 999, Nothing)
                ElseIf rbProizvodnja.Checked Then
                    nudIDArtikla.Value = frmFindPLU.FindPLU(3, 93, 999, 0L, 999, 999, 999, 0L, False, 999, Nothing)
                ElseIf rbOtpremnice.Checked Then
                    nudIDArtikla.Value = frmFindPLU.FindPLU(0, 4, 999, 0L, 999, 999, 999, 0L, False, 999, Nothing)
                End If
                ' A result of 0 means no article was picked, so the handler stops without looking
                ' up a name.
                If nudIDArtikla.Value = 0 Then Exit Sub
                ' Fills txtEAN back with the first barcode found for the picked article. If the
                ' article has no barcode, the field stays empty.
                EAN = SelectResult("Select EAN from EAN where IDArtikla=" & nudIDArtikla.Value, Nothing, True)
                If EAN.Rows.Count > 0 Then txtEAN.Text = EAN.Rows(0).Item("EAN")
            End If


            ' Both paths meet here. The name is read by ID, so an ID with no Artikli row shows the
            ' error and leaves lblNazivArtikla empty.
            EAN = SelectResult("Select Naziv from Artikli where id=" & nudIDArtikla.Value, Nothing, True)
            If EAN.Rows.Count = 0 Then Poruka(ml_string(3596, "NEPOSTOJEĆI ARTIKL !")) : Exit Sub
            lblNazivArtikla.Text = EAN.Rows(0).Item("Naziv") : EAN = Nothing
            ' Sending Tab moves focus to the next control, as if the user had tabbed out of the
            ' field.
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtEAN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged

    End Sub

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        ' The guard applies only when the database has remote connections. If this database is the
        ' one recorded in IDDB_MTDB and is not the main one, the action is refused when MT_ULDOK
        ' is False. If this is the main database and the IDDB_MTDB differs, it is refused when
        ' MT_ULDOK is True. All other combinations pass.
        If OvaBaza.ImaUdaljeneKonekcije Then
            If OvaBaza.IDDB = DictPostavkeRadaMT(cboMT.SelectedValue).IDDB_MTDB And Not OvaBaza.IsGlavna Then
                If DictPostavkeRadaMT(cboMT.SelectedValue).MT_ULDOK = False Then DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3553, "NA OVOJ BAZI PODATAKA SE NE RADE ULAZI.") & vbNewLine & ml_string(3597, "NE MOŽETE RADITI AŽURIRANJE NORMATIVA ZA PRODANU ROBU"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information) : Exit Sub
            ElseIf OvaBaza.IDDB <> DictPostavkeRadaMT(cboMT.SelectedValue).IDDB_MTDB And OvaBaza.IsGlavna Then
                If DictPostavkeRadaMT(cboMT.SelectedValue).MT_ULDOK = True Then DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3553, "NA OVOJ BAZI PODATAKA SE NE RADE ULAZI.") & vbNewLine & ml_string(3597, "NE MOŽETE RADITI AŽURIRANJE NORMATIVA ZA PRODANU ROBU"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information) : Exit Sub
            End If
        End If

        ' Finds closed, non-cancelled inventories dated within the range. Ordering by Datum
        ' descending makes row 0 the latest one, and its DatumZaklj is what gets compared.
        Dim dtInv As DataTable = SelectResult("Select DatumZaklj from InventuraG where MT=" & cboMT.SelectedValue & " and Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and " & _
                                     "Zakljuceno=1 and Storno=0 order by Datum DESC", Nothing, True)
        If dtInv.Rows.Count > 0 Then
            ' DateDiff counts calendar days. For example, with a start of 01.03 and DatumZaklj of
            ' 10.03 the result is 9, so the warning is shown. A DatumZaklj on or before the start
            ' day gives 0 or less and nothing happens.
            If DateDiff(DateInterval.Day, dtpDatumOd.Value, dtInv.Rows(0).Item("DatumZaklj")) > 0 Then
                ' Answering No aborts the whole display. Answering Yes does not keep the old start
                ' date: the next line still moves it.
                If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3598, "Dana ") & Format(dtInv.Rows(0).Item("DatumZaklj"), "dd.MM.yyyy") & ml_string(3599, " je napravljena inventura.") & vbNewLine & ml_string(3600, "Normative možete ažurirati samo za period poslije inventure.") & vbNewLine & ml_string(3329, "Želite li nastaviti ?"), ml_string(3531, "O P R E Z"), MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then Exit Sub
                ' The start becomes midnight of the day after DatumZaklj, so 10.03 becomes 11.03
                ' 00:00. The formatted string is converted back to a date when assigned to the
                ' picker.
                dtpDatumOd.Value = Format(DateAdd(DateInterval.Day, 1, dtInv.Rows(0).Item("DatumZaklj")), "yyyy-MM-dd 00:00:00")
            End If
        End If

        ' Runs after the inventory step, so it uses the possibly moved start date. The end of the
        ' range is always extended to 23:59:59 of dtpDatumDo, which makes the last day inclusive.
        Dim dtLock As DataTable = SelectResultThread("Select LockDatum from Lock where mt = " & cboMT.SelectedValue & " and LockDatum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' order by LockDatum DESC")
        If dtLock.Rows.Count > 0 Then
            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3598, "Dana ") & Format(dtLock.Rows(0).Item("LockDatum"), "dd.MM.yyyy") & ml_string(3601, " je zaključan poslovni period.") & vbNewLine & ml_string(3602, "Normative možete ažurirati samo za period poslije.") & vbNewLine & ml_string(3329, "Želite li nastaviti ?"), ml_string(3531, "O P R E Z"), MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then Exit Sub
            ' Same shift as for inventories: the start becomes the day after the latest lock date
            ' inside the range, but only if the user answered Yes.
            dtpDatumOd.Value = Format(DateAdd(DateInterval.Day, 1, dtLock.Rows(0).Item("LockDatum")), "yyyy-MM-dd 00:00:00")
        End If
        Try
            ' Called with False before the long query and with True after binding. Any exception
            ' from this first call is discarded so that the query still runs.
            poruka_radim(False, "", "")
        Catch ex As Exception
        End Try

        Dim dt As DataTable
        ' The three modes give three queries, each with a single-article and an all-articles
        ' variant. If no radio button is checked, dt stays Nothing and the grid is cleared.
        If Not chkSviArtikli.Checked Then
            ' Combines four line sources, labelled MPR, R, HOT and OTP in the Vrsta column. UNION
            ' ALL takes column names from the first SELECT, so the shipment number Broj appears as
            ' BrRacuna. Shipments are limited to Artikli.Vrsta 0, 22 and 3. ORDER BY 1,2 sorts by
            ' document ID and then by label.
            If rbProdaja.Checked Then dt = SelectResult(" Select MprGlava.ID, 'MPR' as Vrsta, Datum, BrRacuna, BrStavke, Kolicina, IDArtikla, NazivArtikla, Artikli.Vrsta as VrstaArtikla  " & _
                                                        "from MprGlava INNER JOIN MprStavke on MprGlava.ID=MprStavke.ID  " & _
                                                        "inner join Artikli on MPRStavke.IDArtikla = Artikli.ID  where IDArtikla=" & nudIDArtikla.Value & " and MT=" & cboMT.SelectedValue & _
                                                        " and mprglava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                                                        " UNION ALL" & _
                                                        " Select RacuniG.ID, 'R' as Vrsta, Datum, BrRacuna, BrStavke, Kolicina, IDArtikla, NazivArtikla, Artikli.Vrsta as VrstaArtikla " & _
                                                        " from RacuniG INNER JOIN RacuniS on RacuniG.ID=RacuniS.ID " & _
                                                        " inner join Artikli on RacuniS.IDArtikla = Artikli.ID " & _
                                                        " where IDArtikla=" & nudIDArtikla.Value & " and MT=" & cboMT.SelectedValue & _
                                                        " and RacuniG.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                                                        " UNION ALL " & _
                                                        " Select H_Glava.ID, 'HOT' as Vrsta, Datum, BrRacuna, BrStavke, Kolicina, IDArtikla, NazivArtikla, Artikli.Vrsta as VrstaArtikla " & _
                                                        " from H_Glava INNER JOIN H_Stavke on H_Glava.ID=H_Stavke.ID " & _
                                                        " inner join Artikli on H_Stavke.IDArtikla = Artikli.ID " & _
                                                        " where IDArtikla=" & nudIDArtikla.Value & " and MT=" & cboMT.SelectedValue & _
                                                        " and H_Glava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                                                        " UNION ALL" & _
                                                        " Select OtpremnicaG.ID, 'OTP' as Vrsta, Datum, OtpremnicaG.Broj, OtpremnicaS.BrStavke, OtpremnicaS.Kolicina, OtpremnicaS.IDArtikla, NazivArtikla, Artikli.Vrsta as VrstaArtikla " & _
                                                        " from OtpremnicaG " & _
                                                        " INNER JOIN OtpremnicaS on OtpremnicaG.ID=OtpremnicaS.ID " & _
                                                        " inner join Artikli on OtpremnicaS.IDArtikla = Artikli.ID " & _
                                                        " where OtpremnicaS.IDArtikla=" & nudIDArtikla.Value & " and Artikli.Vrsta IN (0,22,3) and OtpremnicaG.MT=" & cboMT.SelectedValue & _
                                                        " and OtpremnicaG.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                                                        " ORDER BY 1,2", Nothing, True)
            ' Production lines expose IDArtiklaUlaz as IDArtikla and BrojProizvodnje as BrRacuna.
            ' This keeps the grid columns the same names that the update routines read.
            If rbProizvodnja.Checked Then dt = SelectResult(" Select ProizvodnjaG.ID, 'PRO' as Vrsta, Datum, BrojProizvodnje as BrRacuna, BrStavke, Kolicina, IDArtiklaUlaz as IDArtikla, NazivArtikla, Artikli.Vrsta as VrstaArtikla " & _
                                                            "from ProizvodnjaG INNER JOIN ProizvodnjaS on ProizvodnjaG.ID=ProizvodnjaS.IDGlave inner join Artikli on ProizvodnjaS.IDArtiklaUlaz = Artikli.ID " & _
                                                            "where MT=" & cboMT.SelectedValue & " and IDArtiklaUlaz=" & nudIDArtikla.Value & " and ProizvodnjaG.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'", Nothing, True)
            ' Shipment mode labels rows OTPR and keeps only Artikli.Vrsta 0. AzurirajProdaju
            ' treats OTPR exactly like OTP.
            If rbOtpremnice.Checked Then dt = SelectResult(" Select OtpremnicaG.ID, 'OTPR' as Vrsta, Datum, Broj as BrRacuna, BrStavke, Kolicina, IDArtikla, NazivArtikla, Artikli.Vrsta as VrstaArtikla " & _
                                                            "from OtpremnicaG INNER JOIN OtpremnicaS on OtpremnicaG.ID=OtpremnicaS.ID inner join Artikli on OtpremnicaS.IDArtikla = Artikli.ID " & _
                                                            "where MT=" & cboMT.SelectedValue & " and IDArtikla=" & nudIDArtikla.Value & " and Artikli.Vrsta in (0)" & _
                                                            " and OtpremnicaG.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'", Nothing, True)
        Else
            ' Same union as the single-article sales query, without the IDArtikla filter.
            ' nudIDArtikla is therefore ignored while chkSviArtikli is ticked.
            If rbProdaja.Checked Then dt = SelectResult(" Select MprGlava.ID, 'MPR' as Vrsta, Datum, BrRacuna, BrStavke, Kolicina, IDArtikla, NazivArtikla, Artikli.Vrsta as VrstaArtikla  " & _
                                                        "from MprGlava INNER JOIN MprStavke on MprGlava.ID=MprStavke.ID  " & _
                                                        "inner join Artikli on MPRStavke.IDArtikla = Artikli.ID  where MT=" & cboMT.SelectedValue & _
                                                        " and mprglava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                                                        " UNION ALL" & _
                                                        " Select RacuniG.ID, 'R' as Vrsta, Datum, BrRacuna, BrStavke, Kolicina, IDArtikla, NazivArtikla, Artikli.Vrsta as VrstaArtikla " & _
                                                        " from RacuniG INNER JOIN RacuniS on RacuniG.ID=RacuniS.ID " & _
                                                        " inner join Artikli on RacuniS.IDArtikla = Artikli.ID " & _
                                                        " where MT=" & cboMT.SelectedValue & _
                                                        " and RacuniG.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                                                        " UNION ALL " & _
                                                        " Select H_Glava.ID, 'HOT' as Vrsta, Datum, BrRacuna, BrStavke, Kolicina, IDArtikla, NazivArtikla, Artikli.Vrsta as VrstaArtikla " & _
                                                        " from H_Glava INNER JOIN H_Stavke on H_Glava.ID=H_Stavke.ID " & _
                                                        " inner join Artikli on H_Stavke.IDArtikla = Artikli.ID " & _
                                                        " where MT=" & cboMT.SelectedValue & _
                                                        " and H_Glava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                                                        " UNION ALL" & _
                                                        " Select OtpremnicaG.ID, 'OTP' as Vrsta, Datum, OtpremnicaG.Broj, OtpremnicaS.BrStavke, OtpremnicaS.Kolicina, OtpremnicaS.IDArtikla, NazivArtikla, Artikli.Vrsta as VrstaArtikla " & _
                                                        " from OtpremnicaG " & _
                                                        " INNER JOIN OtpremnicaS on OtpremnicaG.ID=OtpremnicaS.ID " & _
                                                        " inner join Artikli on OtpremnicaS.IDArtikla = Artikli.ID " & _
                                                        " where Artikli.Vrsta IN (0,22,3) and OtpremnicaG.MT=" & cboMT.SelectedValue & _
                                                        " and OtpremnicaG.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                                                        " ORDER BY 1,2", Nothing, True)
            ' Production lines for every article in the range.
            If rbProizvodnja.Checked Then dt = SelectResult(" Select ProizvodnjaG.ID, 'PRO' as Vrsta, Datum, BrojProizvodnje as BrRacuna, BrStavke, Kolicina, IDArtiklaUlaz as IDArtikla, NazivArtikla, Artikli.Vrsta as VrstaArtikla " & _
                                                            "from ProizvodnjaG INNER JOIN ProizvodnjaS on ProizvodnjaG.ID=ProizvodnjaS.IDGlave inner join Artikli on ProizvodnjaS.IDArtiklaUlaz = Artikli.ID " & _
                                                            "where MT=" & cboMT.SelectedValue & " and ProizvodnjaG.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'", Nothing, True)
            ' Shipment lines for every article in the range, still limited to Artikli.Vrsta 0.
            If rbOtpremnice.Checked Then dt = SelectResult(" Select OtpremnicaG.ID, 'OTPR' as Vrsta, Datum, Broj as BrRacuna, BrStavke, Kolicina, IDArtikla, NazivArtikla, Artikli.Vrsta as VrstaArtikla " & _
                                                            "from OtpremnicaG INNER JOIN OtpremnicaS on OtpremnicaG.ID=OtpremnicaS.ID inner join Artikli on OtpremnicaS.IDArtikla = Artikli.ID " & _
                                                            "where MT=" & cboMT.SelectedValue & " and Artikli.Vrsta in (0)" & _
                                                            " and OtpremnicaG.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'", Nothing, True)
        End If

        ' The columns ID, Vrsta, BrStavke, Kolicina, IDArtikla and VrstaArtikla bound here are
        ' read by name in AzurirajProdaju and AzurirajProizvodnju.
        DataGridView1.DataSource = dt
        poruka_radim(True, "", "")
    End Sub

    Private Sub DataGridView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.Click
        If DataGridView1.RowCount > 0 Then
            ' A click flips the "chk" value of the first selected row, so clicking the same row
            ' twice restores its previous state.
            If DataGridView1.SelectedRows(0).Cells("chk").Value = True Then DataGridView1.SelectedRows(0).Cells("chk").Value = False Else DataGridView1.SelectedRows(0).Cells("chk").Value = True
        End If
    End Sub

    Private Sub btnOdaberiSve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdaberiSve.Click
        ' Ticks every row, so the next run processes the whole list.
        For r = 0 To DataGridView1.RowCount - 1
            DataGridView1.Rows(r).Cells("chk").Value = True
        Next
    End Sub

    Private Sub btnBrisiSve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisiSve.Click
        ' Unticks every row.
        For r = 0 To DataGridView1.RowCount - 1
            DataGridView1.Rows(r).Cells("chk").Value = False
        Next
    End Sub

    ''' <summary>
    ''' For each ticked row, Vrsta picks the norm table: HOT uses H_Norm, MPR uses MprNorm, R uses
    ''' RacuniN, and OTP/OTPR use OtpremnicaN. The row's existing rows for its ID and BrStavke are
    ''' deleted, then rebuilt from the current norms. Each statement runs on its own, with no
    ''' transaction shown. If an error occurs, rows finished earlier stay written and unticked, so
    ''' running again retries only the rest.
    ''' </summary>
    Private Sub AzurirajProdaju()
        If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3603, "AŽURIRANJE NORMATIVA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        ' One command object is reused for every statement, with only CommandText changing.
        Dim Naredba As New SqlClient.SqlCommand("", myConnection)

        Try
            ' The bar's maximum is the row count and its value is the row index. lblIDProg shows
            ' the document ID being processed.
            prog1.Value = 0 : prog1.Visible = True : prog1.Maximum = DataGridView1.Rows.Count : lblIDProg.Text = 0 : lblIDProg.Visible = True
            Dim Upit As String = "" : Dim dt As DataTable = Nothing
            For r = 0 To DataGridView1.RowCount - 1
                prog1.Value = r
                If DataGridView1.Rows(r).Cells("chk").Value = True Then
                    lblIDProg.Text = DataGridView1.Rows(r).Cells("ID").Value : Application.DoEvents()
                    If DataGridView1.Rows(r).Cells("Vrsta").Value = "HOT" Then
                        ' Deleting first means re-running the update replaces rows instead of
                        ' duplicating them.
                        Naredba.CommandText = "Delete from H_Norm where ID=" & DataGridView1.Rows(r).Cells("ID").Value & " and BrStavke=" & DataGridView1.Rows(r).Cells("BrStavke").Value
                        Naredba.ExecuteNonQuery()
                        ' Articles with VrstaArtikla 4 are expanded through their menu rows, one
                        ' insert per component found. All other articles take the single
                        ' INSERT…SELECT below.
                        If DataGridView1.Rows(r).Cells("VrstaArtikla").Value = 4 Then
                            ' nmt holds the norms defined for the header's own MT. ndf holds the
                            ' MT = -1 norms, joined only when NormG has no entry at all for that
                            ' MT and article. ISNULL then picks the specific value, else the
                            ' default, else 0. Example: article 15 on a header with MT 2 uses the
                            ' NormG rows for (15, 2) if any exist, otherwise those for (15, -1).
                            ' With neither, one row with sastojka 0 and normativ 0 is returned.
                            ' The same zero row appears when a (15, 2) NormG entry exists but has
                            ' no NormS rows.
                            Upit = " select mnu.kolicina,isnull(ISNULL(nmt.idsastojka,ndf.idsastojka),0) idSastojka,isnull(ISNULL(nmt.NormativNeto,ndf.NormativNeto),0) NormativNeto,isnull(ISNULL(nmt.NormativBruto,ndf.NormativBruto),0) NormativBruto from H_Menu mnu inner join H_Glava rg on mnu.ID=rg.id " & _
                                                        " left join (select ng.idartikla,ng.mt,ns.* from NormS ns inner join NormG ng on ns.idNorm=ng.idNorm where ng.MT<>-1) nmt on mnu.IDArtikla=nmt.idartikla and nmt.mt=rg.mt " & _
                                                        " left join (select ng.idartikla,ng.mt,ns.* from NormS ns inner join NormG ng on ns.idNorm=ng.idNorm where ng.MT=-1) ndf on mnu.IDArtikla=ndf.idartikla and not exists (select * from NormG where MT=rg.mt and idartikla=mnu.idartikla) where mnu.ID=" & DataGridView1.Rows(r).Cells("ID").Value & " and mnu.BrStavke=" & DataGridView1.Rows(r).Cells("BrStavke").Value
                            dt = SelectResult(Upit, Nothing, True)
                            If dt.Rows.Count > 0 Then
                                For i = 0 To dt.Rows.Count - 1
                                    ' Kolicina is the grid line's quantity times the absolute menu
                                    ' quantity. For example, 2 × |−1.5| gives 3. The comma-to-dot
                                    ' Replace keeps a decimal produced under a comma culture valid
                                    ' in SQL, so 2,5 becomes 2.5. IDArtikla is the sold grid
                                    ' article, Normativ takes NormativNeto, and NC is written as
                                    ' 0.
                                    Upit = " Insert into H_Norm ( ID, BrStavke, Kolicina, IDArtikla, IDSastojka, Normativ, NC ) values ( " & DataGridView1.Rows(r).Cells("ID").Value & "," & DataGridView1.Rows(r).Cells("BrStavke").Value & "," & Replace(DataGridView1.Rows(r).Cells("Kolicina").Value * IIf(dt.Rows(i).Item("Kolicina") < 0, -dt.Rows(i).Item("Kolicina"), dt.Rows(i).Item("Kolicina")), ",", ".") & "," & DataGridView1.Rows(r).Cells("IDArtikla").Value & "," & dt.Rows(i).Item("IDSastojka") & "," & Replace(dt.Rows(i).Item("NormativNeto"), ",", ".") & ",0)"
                                    Naredba.CommandText = Upit : Naredba.ExecuteNonQuery()
                                Next
                            End If
                        Else
                            ' Builds the rows directly from the H_Stavke line itself, so Kolicina
                            ' is that line's quantity. It uses the same specific-then-default norm
                            ' choice as the menu query.
                            Upit = "Insert into H_Norm ( ID, BrStavke, Kolicina, IDArtikla, IDSastojka, Normativ, NC ) " & _
                                   "select n.id,n.BrStavke,n.kolicina,n.IDArtikla,isnull(ISNULL(nmt.idsastojka,ndf.idsastojka),0) idSastojka,ISNULL(ISNULL(nmt.NormativNeto,ndf.NormativNeto),0) NormativNeto,0 " & _
                                   "from H_Stavke n inner join H_Glava rg on n.ID=rg.id " & _
                                   "left join (select ng.idartikla,ng.mt,ns.* from NormS ns inner join NormG ng on ns.idNorm=ng.idNorm where ng.MT<>-1) nmt on n.IDArtikla=nmt.idartikla and nmt.mt=rg.mt " & _
                                   "left join (select ng.idartikla,ng.mt,ns.* from NormS ns inner join NormG ng on ns.idNorm=ng.idNorm where ng.MT=-1) ndf on n.IDArtikla=ndf.idartikla and not exists (select * from NormG where MT=rg.mt and idartikla=n.idartikla) " & _
                                   "where n.ID=" & DataGridView1.Rows(r).Cells("ID").Value & " and n.BrStavke=" & DataGridView1.Rows(r).Cells("BrStavke").Value
                            Naredba.CommandText = Upit : Naredba.ExecuteNonQuery()
                        End If
                    ElseIf DataGridView1.Rows(r).Cells("Vrsta").Value = "MPR" Then
                        ' MPR rows follow the same delete-then-rebuild steps, against MprNorm,
                        ' MprMenu and MPRStavke.
                        Naredba.CommandText = "Delete from MprNorm where ID=" & DataGridView1.Rows(r).Cells("ID").Value & " and BrStavke=" & DataGridView1.Rows(r).Cells("BrStavke").Value
                        Naredba.ExecuteNonQuery()
                        If DataGridView1.Rows(r).Cells("VrstaArtikla").Value = 4 Then
                            ' Same norm choice as the HOT menu query, reading MprMenu for the MPR
                            ' header.
                            Upit = " select mnu.kolicina,ISNULL(ISNULL(nmt.idsastojka,ndf.idsastojka),0) idSastojka,ISNULL(ISNULL(nmt.NormativNeto,ndf.NormativNeto),0) NormativNeto,ISNULL(ISNULL(nmt.NormativBruto,ndf.NormativBruto),0) NormativBruto from MprMenu mnu inner join MPRGlava rg on mnu.ID=rg.id " & _
                                   " left join (select ng.idartikla,ng.mt,ns.* from NormS ns inner join NormG ng on ns.idNorm=ng.idNorm where ng.MT<>-1) nmt on mnu.IDArtikla=nmt.idartikla and nmt.mt=rg.mt " & _
                                   " left join (select ng.idartikla,ng.mt,ns.* from NormS ns inner join NormG ng on ns.idNorm=ng.idNorm where ng.MT=-1) ndf on mnu.IDArtikla=ndf.idartikla and not exists (select * from NormG where MT=rg.mt and idartikla=mnu.idartikla) where mnu.ID=" & DataGridView1.Rows(r).Cells("ID").Value & " and mnu.BrStavke=" & DataGridView1.Rows(r).Cells("BrStavke").Value
                            dt = SelectResult(Upit, Nothing, True)
                            If dt.Rows.Count > 0 Then
                                For i = 0 To dt.Rows.Count - 1
                                    ' Quantity is calculated, and the decimal fixed, exactly as
                                    ' for H_Norm.
                                    Upit = " Insert into MPRNorm ( ID, BrStavke, Kolicina, IDArtikla, IDSastojka, Normativ, NC ) values ( " & DataGridView1.Rows(r).Cells("ID").Value & "," & DataGridView1.Rows(r).Cells("BrStavke").Value & "," & Replace(DataGridView1.Rows(r).Cells("Kolicina").Value * IIf(dt.Rows(i).Item("Kolicina") < 0, -dt.Rows(i).Item("Kolicina"), dt.Rows(i).Item("Kolicina")), ",", ".") & "," & DataGridView1.Rows(r).Cells("IDArtikla").Value & "," & dt.Rows(i).Item("IDSastojka") & "," & Replace(dt.Rows(i).Item("NormativNeto"), ",", ".") & ",0)"
                                    Naredba.CommandText = Upit : Naredba.ExecuteNonQuery()
                                Next
                            End If
                        Else
                            ' Single-row rebuild from the MPRStavke line.
                            Upit = "Insert into MprNorm ( ID, BrStavke, Kolicina, IDArtikla, IDSastojka, Normativ, NC ) " & _
                                   "select n.id,n.BrStavke,n.kolicina,n.IDArtikla,ISNULL(ISNULL(nmt.idsastojka,ndf.idsastojka),0) idSastojka,ISNULL(ISNULL(nmt.NormativNeto,ndf.NormativNeto),0) NormativNeto,0 " & _
                                   "from MPRStavke n inner join MPRGlava rg on n.ID=rg.id " & _
                                   "left join (select ng.idartikla,ng.mt,ns.* from NormS ns inner join NormG ng on ns.idNorm=ng.idNorm where ng.MT<>-1) nmt on n.IDArtikla=nmt.idartikla and nmt.mt=rg.mt " & _
                                   "left join (select ng.idartikla,ng.mt,ns.* from NormS ns inner join NormG ng on ns.idNorm=ng.idNorm where ng.MT=-1) ndf on n.IDArtikla=ndf.idartikla and not exists (select * from NormG where MT=rg.mt and idartikla=n.idartikla) " & _
                                   "where n.ID=" & DataGridView1.Rows(r).Cells("ID").Value & " and n.BrStavke=" & DataGridView1.Rows(r).Cells("BrStavke").Value
                            Naredba.CommandText = Upit : Naredba.ExecuteNonQuery()
                        End If
                    ElseIf DataGridView1.Rows(r).Cells("Vrsta").Value = "R" Then
                        ' R rows use RacuniN, RacuniMenu and RacuniS, with the same steps.
                        Naredba.CommandText = "Delete from RacuniN where ID=" & DataGridView1.Rows(r).Cells("ID").Value & " and BrStavke=" & DataGridView1.Rows(r).Cells("BrStavke").Value
                        Naredba.ExecuteNonQuery()
                        If DataGridView1.Rows(r).Cells("VrstaArtikla").Value = 4 Then
                            ' Same norm choice, reading RacuniMenu.
                            Upit = " select mnu.kolicina,ISNULL(ISNULL(nmt.idsastojka,ndf.idsastojka),0) idSastojka,ISNULL(ISNULL(nmt.NormativNeto,ndf.NormativNeto),0) NormativNeto,ISNULL(ISNULL(nmt.NormativBruto,ndf.NormativBruto),0) NormativBruto from RacuniMenu mnu inner join RacuniG rg on mnu.ID=rg.id " & _
                                   " left join (select ng.idartikla,ng.mt,ns.* from NormS ns inner join NormG ng on ns.idNorm=ng.idNorm where ng.MT<>-1) nmt on mnu.IDArtikla=nmt.idartikla and nmt.mt=rg.mt " & _
                                   " left join (select ng.idartikla,ng.mt,ns.* from NormS ns inner join NormG ng on ns.idNorm=ng.idNorm where ng.MT=-1) ndf on mnu.IDArtikla=ndf.idartikla and not exists (select * from NormG where MT=rg.mt and idartikla=mnu.idartikla) where mnu.ID=" & DataGridView1.Rows(r).Cells("ID").Value & " and mnu.BrStavke=" & DataGridView1.Rows(r).Cells("BrStavke").Value
                            dt = SelectResult(Upit, Nothing, True)
                            If dt.Rows.Count > 0 Then
                                For i = 0 To dt.Rows.Count - 1
                                    ' Quantity is calculated, and the decimal fixed, exactly as
                                    ' for H_Norm.
                                    Upit = " Insert into RacuniN ( ID, BrStavke, Kolicina, IDArtikla, IDSastojka, Normativ, NC ) values ( " & DataGridView1.Rows(r).Cells("ID").Value & "," & DataGridView1.Rows(r).Cells("BrStavke").Value & "," & Replace(DataGridView1.Rows(r).Cells("Kolicina").Value * IIf(dt.Rows(i).Item("Kolicina") < 0, -dt.Rows(i).Item("Kolicina"), dt.Rows(i).Item("Kolicina")), ",", ".") & "," & DataGridView1.Rows(r).Cells("IDArtikla").Value & "," & dt.Rows(i).Item("IDSastojka") & "," & Replace(dt.Rows(i).Item("NormativNeto"), ",", ".") & ",0)"
                                    Naredba.CommandText = Upit : Naredba.ExecuteNonQuery()
                                Next
                            End If
                        Else
                            ' Single-row rebuild from the RacuniS line.
                            Upit = "Insert into RacuniN ( ID, BrStavke, Kolicina, IDArtikla, IDSastojka, Normativ, NC ) " & _
                                           "select n.id,n.BrStavke,n.kolicina,n.IDArtikla,ISNULL(ISNULL(nmt.idsastojka,ndf.idsastojka),0) idSastojka,ISNULL(ISNULL(nmt.NormativNeto,ndf.NormativNeto),0) NormativNeto,0 " & _
                                           "from RacuniS n inner join RacuniG rg on n.ID=rg.id " & _
                                           "left join (select ng.idartikla,ng.mt,ns.* from NormS ns inner join NormG ng on ns.idNorm=ng.idNorm where ng.MT<>-1) nmt on n.IDArtikla=nmt.idartikla and nmt.mt=rg.mt " & _
                                           "left join (select ng.idartikla,ng.mt,ns.* from NormS ns inner join NormG ng on ns.idNorm=ng.idNorm where ng.MT=-1) ndf on n.IDArtikla=ndf.idartikla and not exists (select * from NormG where MT=rg.mt and idartikla=n.idartikla) " & _
                                           "where n.ID=" & DataGridView1.Rows(r).Cells("ID").Value & " and n.BrStavke=" & DataGridView1.Rows(r).Cells("BrStavke").Value
                            Naredba.CommandText = Upit : Naredba.ExecuteNonQuery()
                        End If
                    ElseIf DataGridView1.Rows(r).Cells("Vrsta").Value = "OTP" OrElse DataGridView1.Rows(r).Cells("Vrsta").Value = "OTPR" Then
                        ' Shipment rows have no menu branch. Every ticked OTP or OTPR row is
                        ' rebuilt straight from its OtpremnicaS line.
                        Naredba.CommandText = "Delete from OtpremnicaN where ID=" & DataGridView1.Rows(r).Cells("ID").Value & " and BrStavke=" & DataGridView1.Rows(r).Cells("BrStavke").Value
                        Naredba.ExecuteNonQuery()
                        ' Unlike the other tables, OtpremnicaN stores NormativNetto and
                        ' NormativBrutto separately, each chosen from the specific or default
                        ' norm.
                        Naredba.CommandText = "Insert into OtpremnicaN ( ID, BrStavke, Kolicina, IDArtikla, IDSastojka, NormativNetto,NormativBrutto, NC ) " & _
                                       "select n.id,n.BrStavke,n.kolicina,n.IDArtikla,ISNULL(ISNULL(nmt.idsastojka,ndf.idsastojka),0) idSastojka,ISNULL(ISNULL(nmt.NormativNeto,ndf.NormativNeto),0) NormativNeto,ISNULL(ISNULL(nmt.NormativBruto,ndf.NormativBruto),0) NormativBruto,0 " & _
                                       "from OtpremnicaS n inner join OtpremnicaG rg on n.ID=rg.id " & _
                                       "left join (select ng.idartikla,ng.mt,ns.* from NormS ns inner join NormG ng on ns.idNorm=ng.idNorm where ng.MT<>-1) nmt on n.IDArtikla=nmt.idartikla and nmt.mt=rg.mt " & _
                                       "left join (select ng.idartikla,ng.mt,ns.* from NormS ns inner join NormG ng on ns.idNorm=ng.idNorm where ng.MT=-1) ndf on n.IDArtikla=ndf.idartikla and not exists (select * from NormG where MT=rg.mt and idartikla=n.idartikla) " & _
                                       "where n.ID=" & DataGridView1.Rows(r).Cells("ID").Value & " and n.BrStavke=" & DataGridView1.Rows(r).Cells("BrStavke").Value
                        Naredba.ExecuteNonQuery()
                    End If
                    ' Unticking after success keeps a later run from processing this row again.
                    DataGridView1.Rows(r).Cells("chk").Value = False : Application.DoEvents()
                End If
            Next
            lblIDProg.Text = 0 : lblIDProg.Visible = False
            prog1.Value = 0 : prog1.Visible = False
            ' NC was written as 0 on every inserted row, so the message sends the user on to
            ' update it.
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3604, "AŽURIRANJE USPJEŠNO ZAVRŠENO !") & vbNewLine & vbNewLine & ml_string(3605, "NAKON KREIRANJA NORMATIVA AŽURIRAJTE NC"), ml_string(3606, "AŽURIRANJE NORMATIVA ZA PRODANU ROBU"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ' Hides the progress controls before showing the error, so the form is left usable.
            ' Rows already processed stay unticked.
            lblIDProg.Text = 0 : lblIDProg.Visible = False
            prog1.Value = 0 : prog1.Visible = False
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, ml_string(3607, "GREŠKA PRI AŽURIRANJU NORMATIVA ZA PRODANU ROBU"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Recalculates ProizvodnjaN ingredient rows for the checked grid lines. btnPokreni calls it
    ''' for production mode.
    ''' </summary>
    Private Sub AzurirajProizvodnju()
        ' Handles only rows whose Vrsta is PRO; other ticked rows are skipped and stay ticked.
        ' There is no Try block here, so a failing statement leaves the loop and the progress bar
        ' as they are and raises the exception in btnPokreni_Click.
        If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3603, "AŽURIRANJE NORMATIVA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim Naredba As New SqlClient.SqlCommand("", myConnection)
        prog1.Value = 0 : prog1.Visible = True : prog1.Maximum = DataGridView1.Rows.Count : lblIDProg.Text = 0 : lblIDProg.Visible = True
        Dim Upit As String = "" : Dim dt As DataTable = Nothing
        For r = 0 To DataGridView1.RowCount - 1
            prog1.Value = r
            ' Reset for every row so that one line's value never carries over to the next.
            Dim IDArtiklaZaliha As Long = 0
            If DataGridView1.Rows(r).Cells("chk").Value = True Then
                lblIDProg.Text = DataGridView1.Rows(r).Cells("ID").Value : Application.DoEvents()
                If DataGridView1.Rows(r).Cells("Vrsta").Value = "PRO" Then
                    Naredba.CommandText = "Delete from ProizvodnjaN where ID=" & DataGridView1.Rows(r).Cells("ID").Value & " and BrStavke=" & DataGridView1.Rows(r).Cells("BrStavke").Value : Naredba.ExecuteNonQuery()
                    ' The lookup uses the grid's IDArtikla, which for PRO rows holds
                    ' IDArtiklaUlaz. If there is no Artikli_Dodatno row or its IDArtiklaZaliha is
                    ' 0, the article itself is used. For example, article 50 gives 50 in both
                    ' cases, but gives 77 when its row stores 77.
                    Dim ProvjeraArtiklaZalihe As DataTable = SelectResult("select IDArtiklaZaliha from Artikli_Dodatno where IDArtikla=" & DataGridView1.Rows(r).Cells("IDArtikla").Value, Nothing, True)
                    If ProvjeraArtiklaZalihe.Rows.Count = 0 Then
                        IDArtiklaZaliha = DataGridView1.Rows(r).Cells("IDArtikla").Value
                    ElseIf ProvjeraArtiklaZalihe.Rows(0).Item("IDArtiklaZaliha") = 0 Then
                        IDArtiklaZaliha = DataGridView1.Rows(r).Cells("IDArtikla").Value
                    Else
                        IDArtiklaZaliha = ProvjeraArtiklaZalihe.Rows(0).Item("IDArtiklaZaliha")
                    End If

                    ' Both NormativNetto and NormativBrutto take NormativNeto. The price and tax
                    ' columns start at 0, and the Keub fields default to 0 when the ingredient has
                    ' no Artikli_Dodatno row. IDArtiklaZaliha is written as one constant on every
                    ' inserted row. Because Artikli is inner-joined on the chosen ingredient, a
                    ' line with no norms inserts nothing, unlike the sales path, which writes a
                    ' zero row.
                    Upit = "INSERT INTO ProizvodnjaN (ID,BrStavke,Kolicina,IDArtikla,IDSastojka,NormativNetto,NormativBrutto, NC,MarzaIznos,PDVID,PDVIznos,PDVStopa,MPC,Ambalaza,NazivSastojka,Keub,GrupaKeub,PodgrupaKeub,IDArtiklaZaliha ) " & _
                                                      "select n.IDGlave,n.BrStavke,n.kolicina,n.IDArtikla,ISNULL(ISNULL(nmt.idsastojka,ndf.idsastojka),0) idSastojka,ISNULL(ISNULL(nmt.NormativNeto,ndf.NormativNeto),0) NormativNeto,ISNULL(ISNULL(nmt.NormativNeto,ndf.NormativNeto),0) NormativBruto,0, 0,0,0,0,0,0,Artikli.Naziv,isnull(Artikli_Dodatno.Keub,0) as Keub,isnull(Artikli_Dodatno.GrupaKeub,0) as grupakeub,isnull(Artikli_Dodatno.PodgrupaKeub,0) as PodGrupaKeub," & IDArtiklaZaliha & " " & _
                                                      "from ProizvodnjaS n " & _
                                                      "inner join ProizvodnjaG rg on n.IDGlave=rg.id " & _
                                                      "left join (select ng.idartikla,ng.mt,ns.* from NormS ns inner join NormG ng on ns.idNorm=ng.idNorm where ng.MT<>-1) nmt on n.IDArtikla=nmt.idartikla and nmt.mt=rg.mt " & _
                                                      "left join (select ng.idartikla,ng.mt,ns.* from NormS ns inner join NormG ng on ns.idNorm=ng.idNorm where ng.MT=-1) ndf on n.IDArtikla=ndf.idartikla and not exists (select * from NormG where MT=rg.mt and idartikla=n.idartikla) " & _
                                                      "Left join Artikli_Dodatno on ISNULL(nmt.idsastojka,ndf.idsastojka)=Artikli_Dodatno.IDArtikla " & _
                                                      "inner join Artikli on ISNULL(nmt.idsastojka,ndf.idsastojka)=Artikli.ID " & _
                                                      "where n.IDGlave=" & DataGridView1.Rows(r).Cells("ID").Value & " and n.BrStavke=" & DataGridView1.Rows(r).Cells("BrStavke").Value
                    ' Each row's delete and insert run as separate statements, just as in
                    ' AzurirajProdaju.
                    Naredba.CommandText = Upit : Naredba.ExecuteNonQuery()
                    ' Unticking after success keeps a later run from processing this row again.
                    DataGridView1.Rows(r).Cells("chk").Value = False : Application.DoEvents()
                End If
            End If
        Next
        lblIDProg.Text = 0 : lblIDProg.Visible = False
        prog1.Value = 0 : prog1.Visible = False
        ' As in the sales path, NC was written as 0, so the user is told to update it afterwards.
        DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3604, "AŽURIRANJE USPJEŠNO ZAVRŠENO !") & vbNewLine & vbNewLine & ml_string(3605, "NAKON KREIRANJA NORMATIVA AŽURIRAJTE NC"), ml_string(3606, "AŽURIRANJE NORMATIVA ZA PRODANU ROBU"), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub btnPokreni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPokreni.Click
        ' Same database-settings guard as in btnPrikazi_Click, repeated because the update can be
        ' started without showing the list again.
        If OvaBaza.ImaUdaljeneKonekcije Then
            If OvaBaza.IDDB = DictPostavkeRadaMT(cboMT.SelectedValue).IDDB_MTDB And Not OvaBaza.IsGlavna Then
                If DictPostavkeRadaMT(cboMT.SelectedValue).MT_ULDOK = False Then DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3553, "NA OVOJ BAZI PODATAKA SE NE RADE ULAZI.") & vbNewLine & ml_string(3597, "NE MOŽETE RADITI AŽURIRANJE NORMATIVA ZA PRODANU ROBU"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information) : Exit Sub
            ElseIf OvaBaza.IDDB <> DictPostavkeRadaMT(cboMT.SelectedValue).IDDB_MTDB And OvaBaza.IsGlavna Then
                If DictPostavkeRadaMT(cboMT.SelectedValue).MT_ULDOK = True Then DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3553, "NA OVOJ BAZI PODATAKA SE NE RADE ULAZI.") & vbNewLine & ml_string(3597, "NE MOŽETE RADITI AŽURIRANJE NORMATIVA ZA PRODANU ROBU"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information) : Exit Sub
            End If
        End If

        'AKO POSTOJI LOCK ZA TESKTUALNU OBRADU DATUM POSTAVI NA POSLIJE LOCKA
        Dim plock As Boolean = PostojiLock(dtpDatumOd.Value, cboMT.SelectedValue)
        If plock = True Then
            ' ISNULL(MAX(...), 0) turns "no lock" into 0, which SQL Server converts to 1900-01-01
            ' for a datetime column; the next line compares against exactly that date.
            Dim dtLock As DataTable = SelectResult("Select isnull(MAX(LockDatum),0) as LockDatum from Lock where MT=" & cboMT.SelectedValue, Nothing, True)
            If dtLock.Rows(0).Item("LockDatum") <> DateSerial(1900, 1, 1) Then
                ' Only dtpDatumOd is moved; the grid is not reloaded. The handler then exits, so
                ' the user has to show the list again and restart the update.
                dtpDatumOd.Value = Format(DateAdd(DateInterval.Day, 1, dtLock.Rows(0).Item("LockDatum")), "yyyy-MM-dd 00:00:00")
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3608, "POSLOVNI PERIOD JE ZAKLJUČAN S DATUMOM ") & Format(dtLock.Rows(0).Item("LockDatum"), "dd.MM.yyyy"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information) : Exit Sub
            End If
        End If

        ' Stops before any confirmation when the grid is empty.
        If DataGridView1.RowCount = 0 Then Poruka(ml_string(3609, "NEMA PODATAKA ZA AŽURIRANJE !")) : Exit Sub
        ' Sales and shipment modes go through AzurirajProdaju, production through AzurirajProizvodnju.
        If rbProdaja.Checked OrElse rbOtpremnice.Checked Then
            AzurirajProdaju()
        Else
            ' Every mode other than sales or shipments reaches this branch, and the routine it
            ' calls only acts on PRO rows.
            AzurirajProizvodnju()
        End If
    End Sub

    Private Sub chkSviArtikli_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSviArtikli.CheckedChanged
        ' Ticking clears txtEAN and shows the "all articles" text. nudIDArtikla keeps its value,
        ' but the all-articles queries do not read it.
        If chkSviArtikli.Checked Then
            txtEAN.Clear() : lblNazivArtikla.Text = ml_string(420, "SVI ARTIKLI")
        Else
            lblNazivArtikla.Text = ""
        End If
    End Sub

    Private Sub rbProdaja_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbProdaja.CheckedChanged
        ' A RadioButton raises CheckedChanged both for the button being unchecked and for the one
        ' being checked, so one switch reloads the grid twice. Exceptions from that reload are
        ' discarded here.
        Try

            ' Setting the article to 0 makes a single-article reload filter on ID 0, unless
            ' chkSviArtikli is ticked.
            nudIDArtikla.Value = 0 : lblNazivArtikla.Text = "" : txtEAN.Clear()
            btnPrikazi_Click(sender, e)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub rbProizvodnja_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbProizvodnja.CheckedChanged
        Try
            ' Same reset and reload as the sales button.
            nudIDArtikla.Value = 0 : lblNazivArtikla.Text = "" : txtEAN.Clear()
            btnPrikazi_Click(sender, e)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub rbOtpremnice_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbOtpremnice.CheckedChanged
        Try
            ' Same reset and reload as the sales button.
            nudIDArtikla.Value = 0 : lblNazivArtikla.Text = "" : txtEAN.Clear()
            btnPrikazi_Click(sender, e)
        Catch ex As Exception
        End Try
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The colour comes from postavi_boje. Localizer.Active is a shared DevExpress setting, so
        ' installing MsgBoxLocalizer affects message boxes across the whole application, not just
        ' this form.
        BackColor = postavi_boje(Me) : DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class
