' Lists pending records from the database in the grid dgv1 and lets the user print or delete them.
' lblStatus.Text serves as shared mode state: the inventory button sets it to "Inventura", both
' order buttons set it to "Narudzbe", and the grid-click, select-all, print and delete handlers
' act only in "Narudzbe" mode. The order views add an unbound "Odabir" checkbox column. The click
' and select-all handlers toggle it, and the delete handler reads it to choose which orders to
' remove; the inventory view removes it. Printing takes the ID, date and cost-centre text of the
' first selected row into a report shown on frmCR.
Partial Public Class frmPristigliPodaciLorraren
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Shows inventory headers with LorrarenStatus 0. The inner join to InventuraS plus the GROUP
    ''' BY on header fields means each header appears once, and only if it has at least one
    ''' InventuraS row. The delete button is hidden because the delete handler only handles orders.
    ''' </summary>
    Private Sub btnInventure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInventure.Click
        lblStatus.Text = "Inventura"
        btnBrisanje.Visible = False 'sakrijem gumb za brisanje narudzbenica

        Try
            Dim inventura As DataTable
            chkOznaciSve.Visible = False

            ' izbrišem kolonu "Odabir"
            For i = 0 To dgv1.Columns.Count - 1
                ' The checkbox column is unbound, so it would survive the DataSource change below;
                ' it is removed so the inventory view has no selection column. Exit For is
                ' required because the loop bound was fixed on entry, and continuing after a
                ' removal would index past the end.
                If dgv1.Columns(i).Name = "Odabir" Then
                    dgv1.Columns.Remove("Odabir")
                    Exit For
                End If
            Next

            ' poruka_radim is called with False before the query and with True afterwards on both
            ' the success and the error path, so every False call is matched.
            poruka_radim(False, "", "")
            ' DoEvents processes pending window messages so the form repaints before the blocking
            ' query runs.
            Application.DoEvents()

            inventura = SelectResult("select InventuraG.ID, InventuraG.Datum, MT.MT, MT.NazivMT + ' ( INVENTURA S BLAGAJNE )' as 'Mjesto troška', InventuraG.BrInventure as 'Broj' from " & _
                                      "InventuraG inner join InventuraS on InventuraG.ID=InventuraS.ID inner join MT on InventuraG.MT=MT.MT where InventuraG.LorrarenStatus = 0 group by InventuraG.ID," & _
                                      "InventuraG.Datum, MT.MT, MT.NazivMT,InventuraG.BrInventure order by InventuraG.Datum", Nothing, True)

            ' sirina stupaca
            dgv1.DataSource = inventura
            ' These names must match the aliases in the query above; an unknown name throws, and
            ' the catch reports it as a display error.
            dgv1.Columns("ID").Width = 114
            dgv1.Columns("Datum").Width = 150
            dgv1.Columns("MT").Width = 50
            dgv1.Columns("Mjesto troška").Width = 504
            dgv1.Columns("Broj").Width = 150


            ' poravnanje u stupcima
            dgv1.Columns("ID").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv1.Columns("Datum").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv1.Columns("MT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgv1.Columns("Mjesto troška").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgv1.Columns("Broj").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            dgv1.ClearSelection() '' bez selektiranog retka zbog estetike

            ' kretanje po tablici prema dole ako je tablica dovoljno velika
            If dgv1.RowCount > 1 Then dgv1.FirstDisplayedScrollingRowIndex = dgv1.RowCount - 1
            ' Only the local reference is dropped; the grid keeps the table as its DataSource.
            inventura = Nothing
            poruka_radim(True, "", "")

        Catch ex As Exception
            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3303, "GREŠKA PRI PRIKAZU !"), ml_string(4029, "INVENTURA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub dgv1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellContentClick

    End Sub

    ''' <summary>
    ''' In order mode, a grid click shows the print button and flips the Odabir tick of the first
    ''' selected row; in any other mode it hides the print button. A click that leaves no row
    ''' selected changes nothing.
    ''' </summary>
    Private Sub dgv1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgv1.Click

        If lblStatus.Text = "Narudzbe" Then
            If dgv1.RowCount > 0 AndAlso dgv1.SelectedRows.Count > 0 Then
                btnIspis.Visible = True

                ' A freshly bound row's unbound cell holds Nothing, which does not compare equal
                ' to True, so the first click on such a row goes to the Else branch and ticks it.
                If dgv1.SelectedRows(0).Cells("Odabir").Value = True Then
                    dgv1.SelectedRows(0).Cells("Odabir").Value = False
                Else
                    dgv1.SelectedRows(0).Cells("Odabir").Value = True
                End If

            End If
        Else
            btnIspis.Visible = False
        End If

    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click

        Dim maska As DataTable = Nothing

        ' Errors from the busy-state call and DoEvents are swallowed, so printing proceeds even if
        ' they fail.
        Try
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception
            'ne treba ništa
        End Try

        Try
            If lblStatus.Text = "Narudzbe" Then
                ' Loads the lines of the order in the first selected row, in BrStavke order, with
                ' article external ID, department and quantity. If no row is selected,
                ' SelectedRows(0) throws, and the catch below only restores the busy state, so no
                ' message appears.
                maska = SelectResult(" Select Artikli.VanjskiID,Artikli.Odjel,Odjeli.Naziv as NazivOdjela,Artikli.Naziv,NarucivanjeS.Kolicina from Artikli inner join Odjeli on Artikli.Odjel = Odjeli.ID inner join NarucivanjeS on NarucivanjeS.IDArtikla = Artikli.ID where NarucivanjeS.IDGlave =" & dgv1.SelectedRows(0).Cells("ID").Value & " order by NarucivanjeS.BrStavke", Nothing, True)
                ' ispis narudzbe
                Dim izvjesce As New rptNarucivanje
                izvjesce.SetDataSource(maska)
                frmCR.CrystalReportViewer1.ReportSource = izvjesce

                ' Label parameters are localized through ml_string; the second argument is the
                ' text shown in the code for each label.
                izvjesce.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
                izvjesce.SetParameterValue("mDatum", ml_string(96, "Datum:"))
                izvjesce.SetParameterValue("mSifraArtikla", ml_string(843, "Šifra artikla"))
                izvjesce.SetParameterValue("mNazivArtikla", ml_string(120, "Naziv artikla"))
                izvjesce.SetParameterValue("mKolicina", ml_string(446, "Količina"))
                izvjesce.SetParameterValue("NaslovDokumenta", ml_string(4662, "NARUDŽBA"))
                ' Company details come from the variables mNazivKorisnika, mAdresaKorisnika,
                ' mTelefon, mFax, mZiro and mOIB; the MB parameter receives mOIB.
                izvjesce.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                izvjesce.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                izvjesce.SetParameterValue("Tel", mTelefon)
                izvjesce.SetParameterValue("Fax", mFax)
                izvjesce.SetParameterValue("Ziro", mZiro)
                izvjesce.SetParameterValue("MB", mOIB)
                izvjesce.SetParameterValue("mTel", ml_string(89, "Telefon:"))
                izvjesce.SetParameterValue("mFax", ml_string(23, "Fax:"))
                izvjesce.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                izvjesce.SetParameterValue("mMB", ml_string(15, "OIB:"))
                ' text desno dolje
                izvjesce.SetParameterValue("MT", dgv1.SelectedRows(0).Cells("Mjesto troška").Value)
                ' Builds a footer from the ml_string text followed by major.minor.build, computer
                ' name, user name and the current time. For example, version 3.2.15 gives
                ' "...3.2.15, <computer>, <user>, " followed by the time as dd.MM.yyyy HH:mm:ss.
                izvjesce.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now(), "dd.MM.yyyy HH:mm:ss"))
                izvjesce.SetParameterValue("Datum", dgv1.SelectedRows(0).Cells("Datum").Value)
                ' The viewer form is maximized and shown only after all parameters are set, so it
                ' never displays a half-filled report.
                frmCR.WindowState = FormWindowState.Maximized
                frmCR.Show()

            End If

            poruka_radim(True, "", "")

        Catch ex As Exception
            poruka_radim(True, "", "")
        End Try


    End Sub

    ''' <summary>
    ''' In order mode, sets every row's Odabir to the checkbox state and swaps the caption to match.
    ''' With an empty grid, neither the ticks nor the caption change, so the caption can disagree
    ''' with the check state.
    ''' </summary>
    Private Sub chkOznaciSve_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOznaciSve.CheckedChanged

        If lblStatus.Text = "Narudzbe" Then
            If chkOznaciSve.Checked = True Then
                If dgv1.RowCount > 0 Then
                    chkOznaciSve.Text = "Odznači sve dokumente"
                    For i = 0 To dgv1.RowCount - 1
                        dgv1.Rows(i).Cells("Odabir").Value = True
                    Next
                End If
            Else
                If dgv1.RowCount > 0 Then
                    chkOznaciSve.Text = "Označi sve dokumente"
                    For i = 0 To dgv1.RowCount - 1
                        dgv1.Rows(i).Cells("Odabir").Value = False
                    Next
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Deletes every ticked order in "Narudzbe" mode after two confirmations: Yes on the first and
    ''' anything but No on the second. It then calls btnNarudzbe_Click with the same arguments to
    ''' reload the grid.
    ''' </summary>
    Private Sub btnBrisanje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisanje.Click

        Dim mUpit As String = ""
        ' One command on the shared myConnection is reused for every row. It is not opened here,
        ' so the connection must already be open when ExecuteNonQuery runs.
        Dim myCommand As New SqlClient.SqlCommand("", myConnection)

        If lblStatus.Text = "Narudzbe" Then
            ' provjera odabira
            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4661, "BRISANJE NARUDŽBE") & vbCrLf & vbCrLf & ml_string(5490, "JESTE LI SIGURNI"), ml_string(3412, "BRISANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4661, "BRISANJE NARUDŽBE") & vbCrLf & vbCrLf & ml_string(5491, "JESTE LI STVARNO SIGURNI"), ml_string(3412, "BRISANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
                ' Rows are checked by their Odabir tick, not by grid selection, so rows ticked
                ' through the select-all checkbox are deleted even if not selected.
                For i = 0 To dgv1.Rows.Count - 1
                    If dgv1.Rows(i).Cells("Odabir").Value = True Then
                        ' The lines in NarucivanjeS are deleted before their header in
                        ' NarucivanjeG, in one batch that uses the same @ID for both statements.
                        mUpit = "DELETE FROM NarucivanjeS where IDGlave=@ID" & ";" & "DELETE FROM NarucivanjeG where ID=@ID"
                        myCommand.CommandText = mUpit
                        ' Parameters are cleared because the command is reused; without this, a
                        ' second row would add a second @ID parameter to the command.
                        myCommand.Parameters.Clear()
                        myCommand.Parameters.AddWithValue("@ID", dgv1.Rows(i).Cells("ID").Value)
                        ' Each order is deleted by its own call with no enclosing transaction, so
                        ' orders processed before a failing call stay deleted.
                        myCommand.ExecuteNonQuery()
                    End If
                Next

                ' reload maske
                btnNarudzbe_Click(sender, e)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Lists closed, unsent orders (Zakljuceno = 1, LorrarenStatus = 0) whose Napomena contains
    ''' "101", and switches the form to order mode. For example, a Napomena of "1010" qualifies
    ''' because CHARINDEX finds "101" anywhere in the text.
    ''' </summary>
    Private Sub btnNarudzbe101_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNarudzbe101.Click

        lblStatus.Text = "Narudzbe" 'ovo je važno zbog btnPrijenos
        btnBrisanje.Visible = True 'vratim gumb za brisanje na

        Try
            Dim narudzbe As DataTable
            ' Clearing DataSource first drops the previously bound columns. Only an existing
            ' unbound Odabir column remains, and the loop below checks for it.
            dgv1.DataSource = Nothing
            chkOznaciSve.Visible = True

            poruka_radim(False, "", "")
            Application.DoEvents()

            ' Both halves need LorrarenStatus = 0 and Zakljuceno = 1. The first lists orders with
            ' no LorrarenBroj and shows Broj, the second shows LorrarenBroj as Broj. The ORDER BY
            ' applies to the whole union.
            narudzbe = SelectResult(" select NarucivanjeG.ID, NarucivanjeG.Datum, MT.MT, MT.NazivMT + ' - ' + case when LEN(NarucivanjeG.Napomena)=0 then '???' else NarucivanjeG.Napomena end as 'Mjesto troška', NarucivanjeG.Broj from NarucivanjeG " & _
                                    " inner join MT on NarucivanjeG.MT = MT.MT " & _
                                    " where NarucivanjeG.LorrarenStatus = 0 and NarucivanjeG.Zakljuceno = 1 " & _
                                    " and NarucivanjeG.LorrarenBroj = '' " & _
                                    " and CHARINDEX('101',NarucivanjeG.Napomena) <> 0 union all " & _
                                    " select NarucivanjeG.ID, NarucivanjeG.Datum, MT.MT, MT.NazivMT + ' - ' + case when LEN(NarucivanjeG.Napomena)=0 then '???' else NarucivanjeG.Napomena end as 'Mjesto troška', NarucivanjeG.LorrarenBroj as Broj from NarucivanjeG " & _
                                    " inner join MT on NarucivanjeG.MT = MT.MT " & _
                                    " where NarucivanjeG.LorrarenStatus = 0 and NarucivanjeG.Zakljuceno = 1 " & _
                                    " and NarucivanjeG.LorrarenBroj <> '' and CHARINDEX('101',NarucivanjeG.Napomena) <> 0 ORDER BY NarucivanjeG.Datum,MT.MT", Nothing, True)

            ' ne smiju se dodati dvije kolone "Odabir"
            Dim os As Boolean = False
            ' Two loads in a row would otherwise add a second Odabir column, and the name lookups
            ' on "Odabir" elsewhere expect exactly one.
            For i = 0 To dgv1.Columns.Count - 1
                If dgv1.Columns(i).Name = "Odabir" Then
                    os = True
                    Exit For
                End If
            Next

            ' checkboxovi
            ' dodam kolonu
            If os = False Then
                ' The column is unbound, so its ticks exist only in the grid rows and are lost
                ' whenever the grid is rebound.
                Dim check As New DataGridViewCheckBoxColumn()
                check.Name = "Odabir"
                check.HeaderText = "..."
                check.Width = 30
                dgv1.Columns.Add(check)
                dgv1.Columns("Odabir").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgv1.Columns("Odabir").SortMode = DataGridViewColumnSortMode.NotSortable
            End If

            ' sirina stupaca
            dgv1.DataSource = narudzbe
            ' The names below must match the query aliases; "Broj" comes from Broj in one half of
            ' the union and from LorrarenBroj in the other.
            dgv1.Columns("ID").Width = 100
            dgv1.Columns("Datum").Width = 100
            dgv1.Columns("MT").Width = 100
            dgv1.Columns("Mjesto troška").Width = 538
            dgv1.Columns("Broj").Width = 100

            ' poravnanje u stupcima
            dgv1.Columns("ID").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv1.Columns("Datum").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv1.Columns("MT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgv1.Columns("Mjesto troška").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgv1.Columns("Broj").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' zabranim sortanje, jedino po odabiru artikala
            dgv1.Columns("ID").SortMode = DataGridViewColumnSortMode.NotSortable
            ' With every bound column unsortable, the row order stays the query's Datum, MT order.
            dgv1.Columns("Datum").SortMode = DataGridViewColumnSortMode.NotSortable
            dgv1.Columns("MT").SortMode = DataGridViewColumnSortMode.NotSortable
            dgv1.Columns("Mjesto troška").SortMode = DataGridViewColumnSortMode.NotSortable
            dgv1.Columns("Broj").SortMode = DataGridViewColumnSortMode.NotSortable

            ' The grid starts with no selected row, so dgv1_Click acts on a row only once the user
            ' has selected one.
            dgv1.ClearSelection() '' bez selektiranog retka zbog estetike

            ' kretanje po tablici prema dole ako je tablica dovoljno velika
            If dgv1.RowCount > 1 Then dgv1.FirstDisplayedScrollingRowIndex = dgv1.RowCount - 1

            ' Only the local reference is released; the grid still holds the table.
            narudzbe = Nothing

            poruka_radim(True, "", "")

        Catch ex As Exception
            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3303, "GREŠKA PRI PRIKAZU !"), ml_string(5489, "NARUDŽBE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Same view as the 101 button, but keeps orders whose Napomena contains neither "100" nor
    ''' "101". ISNULL makes a NULL Napomena count as containing neither, so such orders are kept.
    ''' For example, "2100" is excluded because it contains "100", while "10-1" is kept.
    ''' </summary>
    Private Sub btnNarudzbeOstalo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNarudzbeOstalo.Click

        lblStatus.Text = "Narudzbe" 'ovo je važno zbog btnPrijenos
        btnBrisanje.Visible = True 'vratim gumb za brisanje na

        Try
            Dim narudzbe As DataTable
            dgv1.DataSource = Nothing
            chkOznaciSve.Visible = True

            poruka_radim(False, "", "")
            Application.DoEvents()

            narudzbe = SelectResult(" select NarucivanjeG.ID, NarucivanjeG.Datum, MT.MT, MT.NazivMT + ' - ' + case when LEN(NarucivanjeG.Napomena)=0 then '???' else NarucivanjeG.Napomena end as 'Mjesto troška', NarucivanjeG.Broj from NarucivanjeG " & _
                                    " inner join MT on NarucivanjeG.MT = MT.MT " & _
                                    " where NarucivanjeG.LorrarenStatus = 0 and NarucivanjeG.Zakljuceno = 1 " & _
                                    " and NarucivanjeG.LorrarenBroj = '' " & _
                                    " and CHARINDEX('100',ISNULL(NarucivanjeG.Napomena,'')) = 0 and CHARINDEX('101',ISNULL(NarucivanjeG.Napomena,'')) = 0 union all " & _
                                    " select NarucivanjeG.ID, NarucivanjeG.Datum, MT.MT, MT.NazivMT + ' - ' + case when LEN(NarucivanjeG.Napomena)=0 then '???' else NarucivanjeG.Napomena end as 'Mjesto troška', NarucivanjeG.LorrarenBroj as Broj from NarucivanjeG " & _
                                    " inner join MT on NarucivanjeG.MT = MT.MT " & _
                                    " where NarucivanjeG.LorrarenStatus = 0 and NarucivanjeG.Zakljuceno = 1 " & _
                                    " and NarucivanjeG.LorrarenBroj <> '' and CHARINDEX('100',ISNULL(NarucivanjeG.Napomena,'')) = 0 and CHARINDEX('101',ISNULL(NarucivanjeG.Napomena,'')) = 0 ORDER BY NarucivanjeG.Datum,MT.MT", Nothing, True)

            ' ne smiju se dodati dvije kolone "Odabir"
            Dim os As Boolean = False
            For i = 0 To dgv1.Columns.Count - 1
                If dgv1.Columns(i).Name = "Odabir" Then
                    os = True
                    Exit For
                End If
            Next

            ' checkboxovi
            ' dodam kolonu
            If os = False Then
                Dim check As New DataGridViewCheckBoxColumn()
                check.Name = "Odabir"
                check.HeaderText = "..."
                check.Width = 30
                dgv1.Columns.Add(check)
                dgv1.Columns("Odabir").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgv1.Columns("Odabir").SortMode = DataGridViewColumnSortMode.NotSortable
            End If

            ' sirina stupaca
            dgv1.DataSource = narudzbe
            dgv1.Columns("ID").Width = 100
            dgv1.Columns("Datum").Width = 100
            dgv1.Columns("MT").Width = 100
            dgv1.Columns("Mjesto troška").Width = 538
            dgv1.Columns("Broj").Width = 100

            ' poravnanje u stupcima
            dgv1.Columns("ID").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv1.Columns("Datum").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv1.Columns("MT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgv1.Columns("Mjesto troška").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgv1.Columns("Broj").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' zabranim sortanje, jedino po odabiru artikala
            dgv1.Columns("ID").SortMode = DataGridViewColumnSortMode.NotSortable
            dgv1.Columns("Datum").SortMode = DataGridViewColumnSortMode.NotSortable
            dgv1.Columns("MT").SortMode = DataGridViewColumnSortMode.NotSortable
            dgv1.Columns("Mjesto troška").SortMode = DataGridViewColumnSortMode.NotSortable
            dgv1.Columns("Broj").SortMode = DataGridViewColumnSortMode.NotSortable

            dgv1.ClearSelection() '' bez selektiranog retka zbog estetike

            ' kretanje po tablici prema dole ako je tablica dovoljno velika
            If dgv1.RowCount > 1 Then dgv1.FirstDisplayedScrollingRowIndex = dgv1.RowCount - 1

            narudzbe = Nothing

            poruka_radim(True, "", "")

        Catch ex As Exception
            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3303, "GREŠKA PRI PRIKAZU !"), ml_string(5489, "NARUDŽBE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Controls must exist before postavi_boje receives the form, so InitializeComponent runs
    ''' first.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a static DevExpress setting, so this localizer applies to all
        ' XtraMessageBox dialogs in the application from now on, not only to this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub
End Class
