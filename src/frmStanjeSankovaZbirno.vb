' Shows, for one MT and year, each article's counted quantity from a closed inventory of the main
' store and of up to five further Sank slots side by side, and can print that grid. On open, the
' form fills the MT list and sets the current year. btnPrikaziSankove then finds which Sank values
' have closed InventuraSankG records in that year and fills the slot controls. btnPrikazi builds
' the grid from whichever slots are visible and ticked. Control state is shared between these
' handlers: a slot's label Visible flag marks it in use, its Tag holds the Sank number and its
' combo holds the chosen InventuraSankG ID. btnIspis reads the same state to show or collapse each
' slot in rptStanjeSankovaZbirno.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Public Class frmStanjeSankovaZbirno

    ''' <summary>
    ''' Relies on btnPrikaziSankove having set up the slots first. With every slot hidden, each
    ''' branch filters on -1, so the grid only shows rows that happen to match -1.
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Dim dt As DataTable = Nothing
        Try
            ' Each of the six union branches puts its count (Popis) in its own StanjeN column and
            ' zero in the other five, and the outer group by sums them into one row per department
            ' and article. An article counted 3 in the main store and 2 in slot 1 comes out as
            ' Stanje0 = 3, Stanje1 = 2, Uk = 5. The aliases must match the grid columns'
            ' DataPropertyName and the fields the printed report reads. A hidden or unticked slot
            ' filters on -1 for Sank or ID instead of being dropped, so the statement always has
            ' six branches. A hidden slot can still hold a ticked box and an old data source from
            ' an earlier load, and only its Sank = -1 filter keeps it out. The main-store branch
            ' uses Sank = 0 only while lblStanje0 is visible, and -1 otherwise.
            dt = SelectResult(" Select x.IDOdjela,x.OdjelNaziv,x.IDArtikla,x.Naziv, " & _
     "sum(x.Stanje0) as Stanje0,sum(x.Stanje1) as Stanje1, " & _
     "sum(x.Stanje2) as Stanje2,sum(x.Stanje3) as Stanje3, " & _
     "sum(x.Stanje4) as Stanje4,sum(x.Stanje5) as Stanje5, " & _
     "SUM(x.Stanje0+x.Stanje1+x.Stanje2+x.Stanje3+x.Stanje4+x.Stanje5) as Uk " & _
     "from (" & _
     "Select Odjeli.ID as IDOdjela,Odjeli.Naziv as OdjelNaziv,InventuraSankS.IDArtikla,Artikli.Naziv,InventuraSankS.Popis as Stanje0, " & _
     "0 as Stanje1,0 as Stanje2,0 as Stanje3,0 as Stanje4,0 as Stanje5 from InventuraSankS " & _
     "inner join InventuraSankG on InventuraSankG.ID = InventuraSankS.ID " & _
     "inner join Artikli on Artikli.ID = InventuraSankS.IDArtikla " & _
     "inner join Odjeli on Odjeli.ID = Artikli.Odjel " & _
     "where InventuraSankG.MT=" & cboMT.SelectedValue & " and InventuraSankG.Sank=" & IIf(lblStanje0.Visible, 0, -1) & _
     " and InventuraSankG.ID=" & IIf(chk0.Checked, cboSank0.SelectedValue, -1) & _
     " union all" & _
     " Select Odjeli.ID as IDOdjela,Odjeli.Naziv as OdjelNaziv,InventuraSankS.IDArtikla,Artikli.Naziv,0 as Stanje0," & _
     " InventuraSankS.Popis as Stanje1,0 as Stanje2,0 as Stanje3,0 as Stanje4,0 as Stanje5 from InventuraSankS" & _
     " inner join InventuraSankG on InventuraSankG.ID = InventuraSankS.ID" & _
     " inner join Artikli on Artikli.ID = InventuraSankS.IDArtikla" & _
     " inner join Odjeli on Odjeli.ID = Artikli.Odjel" & _
     " where InventuraSankG.MT=" & cboMT.SelectedValue & " and InventuraSankG.Sank=" & IIf(lbl1.Visible, lbl1.Tag, -1) & _
     " and InventuraSankG.ID=" & IIf(chk1.Checked, cbo1.SelectedValue, -1) & _
     " union all" & _
     " Select Odjeli.ID as IDOdjela,Odjeli.Naziv as OdjelNaziv,InventuraSankS.IDArtikla,Artikli.Naziv,0 as Stanje0," & _
     " 0 as Stanje1,InventuraSankS.Popis as Stanje2,0 as Stanje3,0 as Stanje4,0 as Stanje5 from InventuraSankS" & _
     " inner join InventuraSankG on InventuraSankG.ID = InventuraSankS.ID" & _
     " inner join Artikli on Artikli.ID = InventuraSankS.IDArtikla" & _
     " inner join Odjeli on Odjeli.ID = Artikli.Odjel" & _
     " where InventuraSankG.MT=" & cboMT.SelectedValue & " and InventuraSankG.Sank=" & IIf(lbl2.Visible, lbl2.Tag, -1) & _
     " and InventuraSankG.ID=" & IIf(chk2.Checked, cbo2.SelectedValue, -1) & _
     " union all" & _
     " Select Odjeli.ID as IDOdjela,Odjeli.Naziv as OdjelNaziv,InventuraSankS.IDArtikla,Artikli.Naziv,0 as Stanje0," & _
     " 0 as Stanje1,0 as Stanje2,InventuraSankS.Popis as Stanje3,0 as Stanje4,0 as Stanje5 from InventuraSankS" & _
     " inner join InventuraSankG on InventuraSankG.ID = InventuraSankS.ID" & _
     " inner join Artikli on Artikli.ID = InventuraSankS.IDArtikla" & _
     " inner join Odjeli on Odjeli.ID = Artikli.Odjel" & _
     " where InventuraSankG.MT=" & cboMT.SelectedValue & " and InventuraSankG.Sank=" & IIf(lbl3.Visible, lbl3.Tag, -1) & _
     " and InventuraSankG.ID=" & IIf(chk3.Checked, cbo3.SelectedValue, -1) & _
     " union all" & _
     " Select Odjeli.ID as IDOdjela,Odjeli.Naziv as OdjelNaziv,InventuraSankS.IDArtikla,Artikli.Naziv,0 as Stanje0," & _
     " 0 as Stanje1,0 as Stanje2,0 as Stanje3,InventuraSankS.Popis as Stanje4,0 as Stanje5 from InventuraSankS" & _
     " inner join InventuraSankG on InventuraSankG.ID = InventuraSankS.ID" & _
     " inner join Artikli on Artikli.ID = InventuraSankS.IDArtikla" & _
     " inner join Odjeli on Odjeli.ID = Artikli.Odjel" & _
     " where InventuraSankG.MT=" & cboMT.SelectedValue & " and InventuraSankG.Sank=" & IIf(lbl4.Visible, lbl4.Tag, -1) & _
     " and InventuraSankG.ID=" & IIf(chk4.Checked, cbo4.SelectedValue, -1) & _
     " union all" & _
     " Select Odjeli.ID as IDOdjela,Odjeli.Naziv as OdjelNaziv,InventuraSankS.IDArtikla,Artikli.Naziv,0 as Stanje0," & _
     " 0 as Stanje1,0 as Stanje2,0 as Stanje3,0 as Stanje4,InventuraSankS.Popis as Stanje5 from InventuraSankS" & _
     " inner join InventuraSankG on InventuraSankG.ID = InventuraSankS.ID" & _
     " inner join Artikli on Artikli.ID = InventuraSankS.IDArtikla" & _
     " inner join Odjeli on Odjeli.ID = Artikli.Odjel" & _
     " where InventuraSankG.MT=" & cboMT.SelectedValue & " and InventuraSankG.Sank=" & IIf(lbl5.Visible, lbl5.Tag, -1) & _
     " and InventuraSankG.ID=" & IIf(chk5.Checked, cbo5.SelectedValue, -1) & _
     ")x" & _
     " group by x.IDOdjela,x.OdjelNaziv,x.IDArtikla,x.Naziv" & _
     " order by x.IDOdjela,x.Naziv", Nothing, True)
            ' btnIspis hands this same DataSource to the report, so what is bound here is exactly
            ' what gets printed.
            dgv.DataSource = dt
            ' Clears the selection the grid makes on binding, so no row starts out highlighted.
            dgv.ClearSelection()
        Catch ex As Exception
            ' If SelectResult throws before the assignment above, dgv keeps the rows from the
            ' previous load.
            XtraMessageBox.Show(ml_string(5684, "GREŠKA PRI PRIKAZU STANJA ŠANKOVA") & vbCrLf & vbCrLf & ex.Message, ml_string(5699, "STANJE ŠANKOVA ZBIRNO"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the slot controls for the chosen MT and year. Hiding every slot first makes the
    ''' allocation below start again from slot 1.
    ''' </summary>
    Private Sub btnPrikaziSankove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikaziSankove.Click
        SakrijSankove()

        Dim dt As DataTable = Nothing
        Dim dtSank As DataTable = Nothing
        Try
            ' Returns one row per Sank with a closed inventory in the year. For year Y, DatumZaklj
            ' runs from Y-01-01 00:00:00 through Y-12-31 23:59:59. The order by Sank puts 0, the
            ' main store, first, and the other Sank values take slots in ascending order. The left
            ' join keeps Sank values that have no Podsankovi row.
            dt = SelectResult(" Select InventuraSankG.Sank,Podsankovi.Naziv from InventuraSankG" & _
                                " left join Podsankovi on Podsankovi.ID = InventuraSankG.Sank" & _
                                " where InventuraSankG.MT=" & cboMT.SelectedValue & _
                                " and DatumZaklj between '" & Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd 00:00:00") & "' and '" & Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "'" & _
                                " group by Sank,Naziv" & _
                                " order by Sank", Nothing, True)
            ' No closed inventory in that year: every slot stays hidden, so a later btnPrikazi
            ' sends -1 in all six branches.
            If dt.Rows.Count = 0 Then
                SakrijSankove()
                Exit Sub
            End If

            ' For example, Sank values 0, 3 and 7 put the main store in cboSank0, Sank 3 in slot 1
            ' and Sank 7 in slot 2, and leave slots 3 to 5 hidden.
            For r As Integer = 0 To dt.Rows.Count - 1
                If dt.Rows(r).Item("Sank") = 0 Then
                    ' Lists the main store's closed inventories in the year, newest DatumZaklj
                    ' first, so the combo's first entry is the latest closing. Its ID is the value
                    ' btnPrikazi filters InventuraSankG.ID on.
                    dtSank = SelectResult("Select ID,DatumZaklj from InventuraSankG where MT=" & cboMT.SelectedValue & " and Sank=0" & _
                                    " and DatumZaklj between '" & Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd 00:00:00") & "' and '" & Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' order by DatumZaklj desc", Nothing, True)
                    If dtSank.Rows.Count > 0 Then
                        cboSank0.DataSource = dtSank
                        cboSank0.ValueMember = "ID"
                        cboSank0.DisplayMember = "DatumZaklj"
                        lblStanje0.Visible = True
                        cboSank0.Visible = True
                        chk0.Visible = True
                        ' Ticking the box makes btnPrikazi include this slot unless the user
                        ' unticks it.
                        chk0.Checked = True
                    End If
                Else
                    ' Same listing as for the main store, but for this row's Sank, with the same
                    ' year range.
                    dtSank = SelectResult("Select ID,DatumZaklj from InventuraSankG where MT=" & cboMT.SelectedValue & " and Sank=" & dt.Rows(r).Item("Sank") & _
                                   " and DatumZaklj between '" & Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd 00:00:00") & "' and '" & Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' order by DatumZaklj desc", Nothing, True)
                    If dtSank.Rows.Count > 0 Then
                        ' This Sank goes to the first slot whose label is still hidden. Because
                        ' SakrijSankove ran at the start, slots fill in order 1 to 5. A sixth
                        ' non-zero Sank matches no branch and is left out without any message.
                        If lbl1.Visible = False Then
                            cbo1.DataSource = dtSank
                            cbo1.ValueMember = "ID"
                            cbo1.DisplayMember = "DatumZaklj"
                            ' The Tag keeps the Sank number, which btnPrikazi uses in this slot's
                            ' Sank filter.
                            lbl1.Tag = dt.Rows(r).Item("Sank")
                            lbl1.Text = dt.Rows(r).Item("Naziv")
                            lbl1.Visible = True
                            cbo1.Visible = True
                            chk1.Visible = True
                            chk1.Checked = True
                            ' Gives the grid column the Sank name. The report takes the name
                            ' separately, from lbl1.Text.
                            dgv.Columns.Item("Stanje1").HeaderText = dt.Rows(r).Item("Naziv")
                        ElseIf lbl2.Visible = False Then
                            cbo2.DataSource = dtSank
                            cbo2.ValueMember = "ID"
                            cbo2.DisplayMember = "DatumZaklj"
                            lbl2.Tag = dt.Rows(r).Item("Sank")
                            lbl2.Text = dt.Rows(r).Item("Naziv")
                            lbl2.Visible = True
                            cbo2.Visible = True
                            chk2.Visible = True
                            chk2.Checked = True
                            dgv.Columns.Item("Stanje2").HeaderText = dt.Rows(r).Item("Naziv")
                        ElseIf lbl3.Visible = False Then
                            cbo3.DataSource = dtSank
                            cbo3.ValueMember = "ID"
                            cbo3.DisplayMember = "DatumZaklj"
                            lbl3.Tag = dt.Rows(r).Item("Sank")
                            lbl3.Text = dt.Rows(r).Item("Naziv")
                            lbl3.Visible = True
                            cbo3.Visible = True
                            chk3.Visible = True
                            chk3.Checked = True
                            dgv.Columns.Item("Stanje3").HeaderText = dt.Rows(r).Item("Naziv")
                        ElseIf lbl4.Visible = False Then
                            cbo4.DataSource = dtSank
                            cbo4.ValueMember = "ID"
                            cbo4.DisplayMember = "DatumZaklj"
                            lbl4.Tag = dt.Rows(r).Item("Sank")
                            lbl4.Text = dt.Rows(r).Item("Naziv")
                            lbl4.Visible = True
                            cbo4.Visible = True
                            chk4.Visible = True
                            chk4.Checked = True
                            dgv.Columns.Item("Stanje4").HeaderText = dt.Rows(r).Item("Naziv")
                        ElseIf lbl5.Visible = False Then
                            cbo5.DataSource = dtSank
                            cbo5.ValueMember = "ID"
                            cbo5.DisplayMember = "DatumZaklj"
                            lbl5.Tag = dt.Rows(r).Item("Sank")
                            lbl5.Text = dt.Rows(r).Item("Naziv")
                            lbl5.Visible = True
                            cbo5.Visible = True
                            chk5.Visible = True
                            chk5.Checked = True
                            dgv.Columns.Item("Stanje5").HeaderText = dt.Rows(r).Item("Naziv")
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ' Any failure while loading either query ends the loop. Slots already filled stay
            ' visible, and later ones stay hidden.
            XtraMessageBox.Show(ml_string(5700, "GREŠKA PRI UČITAVANJU DATUMA INVENTURE") & vbCrLf & vbCrLf & ex.Message, ml_string(5699, "STANJE ŠANKOVA ZBIRNO"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Only visibility is reset. Checkboxes, Tags, label Texts and grid column headers keep their
    ''' values from the previous load. Visibility alone decides whether btnPrikaziSankove treats a
    ''' slot as free and whether btnPrikazi and btnIspis include it.
    ''' </summary>
    Private Sub SakrijSankove()
        lblStanje0.Visible = False
        cboSank0.Visible = False
        chk0.Visible = False
        lbl1.Visible = False
        cbo1.Visible = False
        chk1.Visible = False
        lbl2.Visible = False
        cbo2.Visible = False
        chk2.Visible = False
        lbl3.Visible = False
        cbo3.Visible = False
        chk3.Visible = False
        lbl4.Visible = False
        cbo4.Visible = False
        chk4.Visible = False
        lbl5.Visible = False
        cbo5.Visible = False
        chk5.Visible = False
    End Sub

    Private Sub frmStanjeSankovaZbirno_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only active MT rows are listed. The combo's value is the MT key that every query on this
        ' form concatenates into its SQL.
        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT where Aktivan=1 order by NazivMT", Nothing, True) : cboMT.DisplayMember = "NazivMT" : cboMT.ValueMember = "MT"
        ' Preselects the stored default MT. Val turns a missing or non-numeric setting into 0, and
        ' the CLng result is assigned as SelectedValue.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        ' Defaults the year to the current one. btnPrikaziSankove turns it into a 1 January to 31
        ' December range.
        nudGodina.Value = Year(Date.Now)
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        ' With no rows in the grid there is nothing to print, so no report is built.
        If dgv.RowCount = 0 Then Exit Sub
        Try
            ' poruka_radim is called with False here and with True in the error path below.
            ' DoEvents lets the form repaint before the report work starts. Any exception from
            ' these two calls is ignored, so printing still goes ahead.
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception
        End Try
        Try
            Dim rptInv As New rptStanjeSankovaZbirno
            ' The report reads the grid's DataTable directly, so its fields depend on the column
            ' aliases produced in btnPrikazi.
            rptInv.SetDataSource(dgv.DataSource)
            ' frmCR is used as a single viewer form, and this assignment replaces whatever report
            ' it showed before.
            frmCR.CrystalReportViewer1.ReportSource = rptInv

            ' Caption parameters come from ml_string with a text number and a default, so the
            ' printed labels follow the program's text table.
            rptInv.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            rptInv.SetParameterValue("mDatumIspisa", ml_string(6369, "Datum ispisa:"))
            rptInv.SetParameterValue("mNazivArtikla", ml_string(120, "Naziv artikla"))
            rptInv.SetParameterValue("mGlavnoSkl", ml_string(6807, "Glavno skl."))
            rptInv.SetParameterValue("mUkupno", ml_string(2063, "Ukupno"))
            rptInv.SetParameterValue("NaslovDokumenta", ml_string(5699, "STANJE ŠANKOVA ZBIRNO"))

            ' Header block built from the program-wide user details. Note that the MB parameter
            ' receives mOIB.
            rptInv.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rptInv.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rptInv.SetParameterValue("Tel", mTelefon)
            rptInv.SetParameterValue("Fax", mFax)
            rptInv.SetParameterValue("Ziro", mZiro)
            rptInv.SetParameterValue("MB", mOIB)
            rptInv.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            rptInv.SetParameterValue("mFax", ml_string(23, "Fax:"))
            rptInv.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            rptInv.SetParameterValue("mMB", ml_string(15, "OIB:"))
            rptInv.SetParameterValue("MT", cboMT.Text)
            ' Every slot sets the same parameter names whether it is shown or not. A shown slot
            ' gets width 2220 for its name object and 1610 for its date object. A hidden slot gets
            ' width 0, so its header collapses, and Date.Now fills its date parameter. Skl0 is
            ' always the literal "Glavno skladište", not an ml_string text.
            If lblStanje0.Visible Then
                rptInv.SetParameterValue("Skl0", "Glavno skladište")
                rptInv.SetParameterValue("DatumInv0", cboSank0.Text)
                rptInv.Section1.ReportObjects.Item("Skl0").Width = 2220
                rptInv.Section1.ReportObjects.Item("DatumInv0").Width = 1610
            Else
                rptInv.SetParameterValue("Skl0", "Glavno skladište")
                rptInv.SetParameterValue("DatumInv0", Date.Now)
                rptInv.Section1.ReportObjects.Item("Skl0").Width = 0
                rptInv.Section1.ReportObjects.Item("DatumInv0").Width = 0
            End If
            ' For slots 1 to 5, the Stanje parameter gets the Sank name when the slot is shown and
            ' an empty string when it is hidden. Skl still receives lbl.Text in both cases. For a
            ' hidden slot that can be a name left from an earlier load, but its object then has
            ' width 0.
            If lbl1.Visible Then
                rptInv.SetParameterValue("Stanje1", lbl1.Text)
                rptInv.SetParameterValue("Skl1", lbl1.Text)
                rptInv.SetParameterValue("DatumInv1", cbo1.Text)
                rptInv.Section1.ReportObjects.Item("Skl1").Width = 2220
                rptInv.Section1.ReportObjects.Item("DatumInv1").Width = 1610
            Else
                rptInv.SetParameterValue("Stanje1", "")
                rptInv.SetParameterValue("Skl1", lbl1.Text)
                rptInv.SetParameterValue("DatumInv1", Date.Now)
                rptInv.Section1.ReportObjects.Item("Skl1").Width = 0
                rptInv.Section1.ReportObjects.Item("DatumInv1").Width = 0
            End If
            If lbl2.Visible Then
                rptInv.SetParameterValue("Stanje2", lbl2.Text)
                rptInv.SetParameterValue("Skl2", lbl2.Text)
                rptInv.SetParameterValue("DatumInv2", cbo2.Text)
                rptInv.Section1.ReportObjects.Item("Skl2").Width = 2220
                rptInv.Section1.ReportObjects.Item("DatumInv2").Width = 1610
            Else
                rptInv.SetParameterValue("Stanje2", "")
                rptInv.SetParameterValue("Skl2", lbl2.Text)
                rptInv.SetParameterValue("DatumInv2", Date.Now)
                rptInv.Section1.ReportObjects.Item("Skl2").Width = 0
                rptInv.Section1.ReportObjects.Item("DatumInv2").Width = 0
            End If
            If lbl3.Visible Then
                rptInv.SetParameterValue("Stanje3", lbl3.Text)
                rptInv.SetParameterValue("Skl3", lbl3.Text)
                rptInv.SetParameterValue("DatumInv3", cbo3.Text)
                rptInv.Section1.ReportObjects.Item("Skl3").Width = 2220
                rptInv.Section1.ReportObjects.Item("DatumInv3").Width = 1610
            Else
                rptInv.SetParameterValue("Stanje3", "")
                rptInv.SetParameterValue("Skl3", lbl3.Text)
                rptInv.SetParameterValue("DatumInv3", Date.Now)
                rptInv.Section1.ReportObjects.Item("Skl3").Width = 0
                rptInv.Section1.ReportObjects.Item("DatumInv3").Width = 0
            End If
            If lbl4.Visible Then
                rptInv.SetParameterValue("Stanje4", lbl4.Text)
                rptInv.SetParameterValue("Skl4", lbl4.Text)
                rptInv.SetParameterValue("DatumInv4", cbo4.Text)
                rptInv.Section1.ReportObjects.Item("Skl4").Width = 2220
                rptInv.Section1.ReportObjects.Item("DatumInv4").Width = 1610
            Else
                rptInv.SetParameterValue("Stanje4", "")
                rptInv.SetParameterValue("Skl4", lbl4.Text)
                rptInv.SetParameterValue("DatumInv4", Date.Now)
                rptInv.Section1.ReportObjects.Item("Skl4").Width = 0
                rptInv.Section1.ReportObjects.Item("DatumInv4").Width = 0
            End If
            If lbl5.Visible Then
                rptInv.SetParameterValue("Stanje5", lbl5.Text)
                rptInv.SetParameterValue("Skl5", lbl5.Text)
                rptInv.SetParameterValue("DatumInv5", cbo5.Text)
                rptInv.Section1.ReportObjects.Item("Skl5").Width = 2220
                rptInv.Section1.ReportObjects.Item("DatumInv5").Width = 1610
            Else
                rptInv.SetParameterValue("Stanje5", "")
                rptInv.SetParameterValue("Skl5", lbl5.Text)
                rptInv.SetParameterValue("DatumInv5", Date.Now)
                rptInv.Section1.ReportObjects.Item("Skl5").Width = 0
                rptInv.Section1.ReportObjects.Item("DatumInv5").Width = 0
            End If
            ' Footer text is the ml_string label, then the application version as
            ' Major.Minor.Build, the machine name, the current user name and the print time as
            ' dd.MM.yyyy HH:mm:ss.
            rptInv.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & _
                                                 My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & _
                                                 My.Computer.Name & ", " & My.User.Name & ", " & Format(DateTime.Now, "dd.MM.yyyy HH:mm:ss"))
            ' The viewer is shown only after every parameter and width is set. A failure anywhere
            ' above skips showing it and goes to the catch block.
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
        Catch ex As Exception
            ' Calls poruka_radim with True before reporting the error, the counterpart of the
            ' False call made before building.
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ex.Message, ml_string(5699, "STANJE ŠANKOVA ZBIRNO"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the designer controls, then takes the background colour from postavi_boje(Me).
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)

        ' Localizer.Active is a shared setting, so assigning MsgBoxLocalizer here affects every
        ' DevExpress editor in the program, not only this form. The assignment is repeated each
        ' time the form is created.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

End Class
