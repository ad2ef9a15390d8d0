' Lets the user assign articles of a chosen cost centre (MT) to sub-stores for reconciliation,
' storing each assignment as an MT, IDSanka and IDArtikla row in PodsankoviArtikli, with IDSanka 0
' shown as the main warehouse. The MT combo drives every query: changing it empties the article
' grid, and the show button loads articles with their current store, together with the store list.
' The user ticks articles in dgv, then clicks a store's Odabir1 cell in dgvSank, which replaces
' the assignment of every ticked article. The Delete key removes assignments, and the print button
' sends the same mapping to a Crystal report. All writes go through the shared myConnection.
Imports System.Data.SqlClient

Public Class frmPodsankoviArtikli

    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub frmPodsankoviArtikli_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Only active cost centres are listed, sorted by name; the bound value is the MT id that
        ' every later query filters on.
        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT where Aktivan=1 order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        ' Val returns 0 for a non-numeric setting, and CLng makes the stored default comparable
        ' with the MT ids. Changing the selection raises SelectedValueChanged, so the article grid
        ' starts empty.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

    End Sub

    Private Sub UcitajSankoveUskladjenja()
        Try
            ' The UNION adds a row with IDSanka 0 named GLAVNO SKLADIŠTE, so the main warehouse
            ' can be picked like any other store. Dodaj reads IDSanka from the selected row of
            ' this grid.
            dgvSank.DataSource = SelectResult("SELECT ID as IDSanka,Naziv as NazivSanka from Podsankovi where MT=" & cboMT.SelectedValue & " UNION SELECT 0 as IDSanka, 'GLAVNO SKLADIŠTE' as NazivSanka from Config order by ID", Nothing, True)
            dgvSank.ClearSelection()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub IsprazniGrid()

        Dim dt As DataTable = Nothing
        ' Unticking the select-all box first, while the old rows are still bound, keeps it from
        ' showing as ticked over the new empty grid.
        chkOdaberiSve.Checked = False

        Try
            ' The condition ID = -1 is meant to return no rows but keep the columns IDArtikla,
            ' NazivArtikla and Sank. The grid therefore keeps its layout while showing nothing.
            dt = SelectResult("Select ID as IDArtikla, Naziv as NazivArtikla, -1 as Sank from Artikli where ID =-1", Nothing, True)
            dgv.DataSource = dt
            dgv.ClearSelection()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub UcitajArtikle()
        Dim dt As DataTable = Nothing

        Try
            ' The derived table x holds one row per article and store pair for this MT. The first
            ' branch takes the store name from Podsankovi, and the second labels IDSanka 0 as
            ' GLAVNO SKLADIŠTE. The right join keeps every article of Vrsta 2, 5, 3, 9 or 96 even
            ' when it has no assignment, and then Sank is null. For example, an article assigned
            ' to two stores appears twice, and an unassigned one appears once with an empty Sank.
            dt = SelectResult(" Select Artikli.ID as IDArtikla,Artikli.Naziv as NazivArtikla,x.Naziv as Sank FROM  " & _
                              "(Select IDArtikla,IDSanka,Podsankovi.Naziv from PodsankoviArtikli  inner join Podsankovi on PodsankoviArtikli.IDSanka=Podsankovi.ID  " & _
                              "where PodsankoviArtikli.MT=" & cboMT.SelectedValue & " group by IDArtikla,IDSanka,Podsankovi.Naziv" & _
                              " union all" & _
                              " Select IDArtikla,IDSanka,'GLAVNO SKLADIŠTE' AS Naziv from PodsankoviArtikli " & _
                              " where PodsankoviArtikli.MT=" & cboMT.SelectedValue & " and PodsankoviArtikli.IDSanka=0" & _
                              " group by IDArtikla,IDSanka)x " & _
                              " right join Artikli on Artikli.ID = x.IDArtikla " & _
                              " where Artikli.Vrsta in (2,5,3,9,96) " & _
                              " order by Artikli.Naziv", Nothing, True)
            dgv.DataSource = dt
            dgv.ClearSelection()
            ' Reloading the store list here also clears any store tick left from the previous
            ' assignment.
            UcitajSankoveUskladjenja()

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4803, "GREŠKA PRI PRIKAZU ARTIKALA") & vbCrLf & vbCrLf & ex.Message, MLString.ml_string(4824, "PODŠANKOVI ARTIKLI"), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    Private Sub btnOdustani_Click(sender As System.Object, e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnPrikazi_Click(sender As System.Object, e As System.EventArgs) Handles btnPrikazi.Click
        UcitajArtikle()
    End Sub

    Private Sub cboMT_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles cboMT.SelectedValueChanged
        ' Switching cost centre empties the grid instead of reloading it, so ticks made under one
        ' MT cannot be written under another until the show button is pressed again.
        IsprazniGrid()
    End Sub

    Private Sub cboSank_SelectedIndexChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub cboSank_SelectedValueChanged(sender As System.Object, e As System.EventArgs)
        IsprazniGrid()
    End Sub

    Private Sub dgv_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick

    End Sub

    ''' <summary>
    ''' Flips the Odabir tick of the first row whose Odabir cell is selected. A click on any other
    ''' column finds no such cell and changes nothing.
    ''' </summary>
    Private Sub dgv_Click(sender As System.Object, e As System.EventArgs) Handles dgv.Click
        Try


            If dgv.RowCount > 0 Then
                For i = 0 To dgv.Rows.Count - 1
                    If dgv.Rows(i).Cells("Odabir").Selected Then
                        ' An Odabir cell that was never set holds Nothing, which compares equal to
                        ' False here, so the first click ticks it.
                        If dgv.Rows(i).Cells("Odabir").Value = False Then
                            dgv.Rows(i).Cells("Odabir").Value = True
                        Else
                            dgv.Rows(i).Cells("Odabir").Value = False
                        End If
                        ' All store ticks are reset, so after the article selection changes, a
                        ' store has to be clicked again.
                        For y = 0 To dgvSank.Rows.Count - 1
                            dgvSank.Rows(y).Cells("Odabir1").Value = False
                        Next
                        Exit For

                    End If
                Next
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Clicking a store's Odabir1 cell assigns every ticked article to that store. Exceptions from
    ''' Dodaj are shown to the user in the Catch below, and the grids are reloaded.
    ''' </summary>
    Private Sub dgvSank_Click(sender As Object, e As System.EventArgs) Handles dgvSank.Click
        Try

            If dgvSank.RowCount > 0 Then
                For i = 0 To dgvSank.Rows.Count - 1

                    If dgvSank.Rows(i).Cells("Odabir1").Selected Then

                        ' Nothing is written unless at least one article is ticked; otherwise the
                        ' user is prompted and the click ends.
                        Dim oznaceniArtikli As Boolean = False
                        For k = 0 To dgv.RowCount - 1
                            If dgv.Rows(k).Cells("Odabir").Value = True Then
                                oznaceniArtikli = True
                                Exit For
                            End If
                        Next

                        If oznaceniArtikli = False Then
                            Poruka(MLString.ml_string(4825, "OZNAČITE ARTIKLE"))
                            Application.DoEvents()
                            Return
                        End If

                        ' All store ticks are cleared first, so only the clicked store ends up
                        ' ticked.
                        For y = 0 To dgvSank.Rows.Count - 1
                            dgvSank.Rows(y).Cells("Odabir1").Value = False

                        Next

                        If dgvSank.Rows(i).Cells("Odabir1").Value = False Then
                            dgvSank.Rows(i).Cells("Odabir1").Value = True
                            ' DoEvents lets the grid repaint the new tick before Dodaj starts its
                            ' database work.
                            Application.DoEvents()
                            Dodaj()
                        End If


                        Exit For
                    End If
                Next
            End If

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, MLString.ml_string(4824, "PODŠANKOVI ARTIKLI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            UcitajArtikle()
        End Try
    End Sub

    ''' <summary>
    ''' For each ticked article, Dodaj deletes all of its rows for this MT and then inserts one row
    ''' for the selected store, so the article is left in that store alone. For example, if article
    ''' 17 sits in stores 3 and 0 under MT 2 and is assigned to store 5, only the row (2, 5, 17)
    ''' remains. Each statement commits on its own, so if one fails, the articles before it stay
    ''' changed, and the caller's Catch reloads the grids.
    ''' </summary>
    Private Sub Dodaj()

        If dgv.RowCount = 0 Then
            Exit Sub
        End If

        Dim cmd As SqlClient.SqlCommand
        Dim Upit As String = ""

        cmd = New SqlClient.SqlCommand("", myConnection)
        For i = 0 To dgv.RowCount - 1

            If dgv.Rows(i).Cells("Odabir").Value = True Then

                Upit = "Delete from PodsankoviArtikli where MT=@MT and IDArtikla=@IDArtikla"
                cmd.CommandText = Upit
                ' One SqlCommand is reused for both statements, so its parameters must be cleared
                ' before each new set is added.
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@MT", cboMT.SelectedValue)
                cmd.Parameters.AddWithValue("@IDArtikla", dgv.Rows(i).Cells("IDArtikla").Value)
                cmd.ExecuteNonQuery()

                Upit = "INSERT INTO PodsankoviArtikli (MT,IDSanka,IDArtikla) Values (@MT,@IDSanka,@IDArtikla)"

                cmd.CommandText = Upit
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@MT", cboMT.SelectedValue)
                ' The target store is taken from the first selected row of dgvSank, not from the
                ' cell that was clicked.
                cmd.Parameters.AddWithValue("@IDSanka", dgvSank.SelectedRows(0).Cells("IDSanka").Value)
                cmd.Parameters.AddWithValue("@IDArtikla", dgv.Rows(i).Cells("IDArtikla").Value)
                cmd.ExecuteNonQuery()
            End If

        Next

        ' Reloading makes the new Sank values visible at once.
        UcitajArtikle()
        UcitajSankoveUskladjenja()

        Poruka(MLString.ml_string(4826, "ARTIKLI USPJEŠNO DODJELJENI SKLADIŠTU ZA USKLAĐENJE"))
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Sets Odabir on every article row to match the box, and returns at once on an empty grid.
    ''' </summary>
    Private Sub chkOdaberiSve_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkOdaberiSve.CheckedChanged

        If dgv.RowCount = 0 Then
            Exit Sub
        End If

        If chkOdaberiSve.Checked Then
            For i = 0 To dgv.Rows.Count - 1

                dgv.Rows(i).Cells("Odabir").Value = True

            Next
        Else
            For i = 0 To dgv.Rows.Count - 1
                dgv.Rows(i).Cells("Odabir").Value = False

            Next

        End If

    End Sub

    Private Sub btnIspis_Click(sender As System.Object, e As System.EventArgs) Handles btnIspis.Click

        Try
            poruka_radim(False, "", "")
            Application.DoEvents()

        Catch ex As Exception
        End Try

        Try
            Dim dt As DataTable = Nothing

            ' This query lists the same pairs as the article load, but only assigned articles, one
            ' row per store and article name, with IDSanka 0 labelled as the main warehouse. Rows
            ' are sorted by store id and then article name, so the report can group them by store.
            dt = SelectResult(" Select Podsankovi.ID as IDSanka,Podsankovi.Naziv as NazivSanka,Artikli.Naziv as NazivArtikla from Podsankovi " & _
                              "inner join PodsankoviArtikli on Podsankovi.ID = PodsankoviArtikli.IDSanka " & _
                              "inner join Artikli on Artikli.ID = PodsankoviArtikli.IDArtikla " & _
                              "where PodsankoviArtikli.MT=" & cboMT.SelectedValue & " group by Podsankovi.ID,Podsankovi.Naziv,Artikli.Naziv" & _
                              " union all" & _
                              " Select 0 as IDSanka,'GLAVNO SKLADIŠTE' as NazivSanka,Artikli.Naziv as NazivArtikla from PodsankoviArtikli" & _
                              " inner join Artikli on Artikli.ID = PodsankoviArtikli.IDArtikla" & _
                              " where PodsankoviArtikli.MT=" & cboMT.SelectedValue & " and PodsankoviArtikli.IDSanka=0" & _
                              " group by Artikli.Naziv" & _
                              " order by Podsankovi.ID,Artikli.Naziv", Nothing, True)

            Dim rpt As New rptPodsankoviArtikli

            rpt.SetDataSource(dt)
            ' The report is shown in the shared frmCR viewer form, which is maximised after the
            ' parameters are set.
            frmCR.CrystalReportViewer1.ReportSource = rpt

            rpt.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
            rpt.SetParameterValue("NaslovDokumenta", MLString.ml_string(6453, "LISTA ARTIKALA ZA USKLAĐENJE PO ŠANKOVIMA"))
            rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rpt.SetParameterValue("Tel", mTelefon)
            rpt.SetParameterValue("Fax", mFax)
            rpt.SetParameterValue("Ziro", mZiro)
            rpt.SetParameterValue("MB", mOIB)

            rpt.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
            rpt.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
            rpt.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
            rpt.SetParameterValue("mMB", MLString.ml_string(15, "OIB:"))

            ' The MT parameter takes the visible cost-centre name, not its id.
            rpt.SetParameterValue("MT", cboMT.Text)

            ' The footer shows the application's major, minor and build numbers, the machine name,
            ' the user and the print time.
            rpt.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()


        Catch ex As Exception

            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, MLString.ml_string(4824, "PODŠANKOVI ARTIKLI"), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    Private Sub dgvSank_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSank.CellContentClick

    End Sub

    ''' <summary>
    ''' Delete removes every assignment of each ticked article under this MT after the user
    ''' confirms, leaving those articles unassigned. Only the ticks count; the row under the cursor
    ''' plays no part.
    ''' </summary>
    Private Sub dgv_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyDown

        If dgv.RowCount = 0 Then
            Exit Sub
        End If
        If e.KeyCode = Keys.Delete Then
            If DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(4827, "BRISANJE SA SKLADIŠTA ZA USKLAĐENJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

            Dim cmd As SqlClient.SqlCommand
            Dim Upit As String = ""

            cmd = New SqlClient.SqlCommand("", myConnection)
            For i = 0 To dgv.RowCount - 1

                If dgv.Rows(i).Cells("Odabir").Value = True Then

                    Upit = "Delete from PodsankoviArtikli where MT=@MT and IDArtikla=@IDArtikla"


                    cmd.CommandText = Upit
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@MT", cboMT.SelectedValue)
                    cmd.Parameters.AddWithValue("@IDArtikla", dgv.Rows(i).Cells("IDArtikla").Value)
                    ' As in Dodaj, each delete commits on its own.
                    cmd.ExecuteNonQuery()
                End If

            Next

            ' Both grids are reloaded, so the removed articles show an empty Sank.
            UcitajArtikle()
            UcitajSankoveUskladjenja()

            Poruka(MLString.ml_string(4828, "ARTIKLI USPJEŠNO OBRISANI SA SKLADIŠTA ZA USKLAĐENJE"))
            Application.DoEvents()

        End If

    End Sub
End Class
