' Computes stock on hand up to a chosen day, for one cost centre, department or article, or for
' all articles, and shows it in a grid with a money total. The work is done by the stored
' procedure StanjeiNCnaDanNew. Load and Shown fill the lists and pick the warehouse kind from
' saved settings. The article checkbox, EAN box and radio buttons keep nudIDArtikla in step with
' the user's choice. The print button builds its report from the rows already bound to the grid,
' so Prikazi has to run first; the zero-balance filter is applied to that grid copy, not to the
' query. PostaviGrid expects the procedure to return a fixed set of column names.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Public Class frmStanjeZalihaIzr

    ''' <summary>
    ''' poruka_radim is called with False before the work and with True on both the success and the
    ''' error path, so the two calls stay paired. DoEvents lets the form repaint before the blocking
    ''' database call.
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        poruka_radim(False, "", "")
        Application.DoEvents()

        Dim tablica As DataTable = Nothing
        Dim MT As String = ""
        Dim Artikl As String = ""
        Dim inDatumDo As DateTime
        Dim inVrstaSKL As String = ""
        Dim dbCom As New SqlCommand("", myConnection)
        Dim inDaneDatum As Boolean
        Dim inDaneMT As Boolean
        Dim inDaneArtikl As Boolean
        Dim inDaneOdjel As Boolean
        Dim inDaneVrsta As Boolean
        Dim inDaneTip As Boolean
        Dim Odjel As Int64 = 0

        Try
            ' The department list holds -1 for all departments. Any value that is not positive is
            ' sent as 0, so -1 becomes @odjel = 0.
            If cboOdjeli.SelectedValue > 0 Then
                Odjel = cboOdjeli.SelectedValue
            Else
                Odjel = 0
            End If

            ' "T" is sent when rbTrgovina is checked and "U" otherwise; the same radio pair
            ' decides the article types in the EAN search and whether the MPC column is shown.
            If rbTrgovina.Checked Then
                inVrstaSKL = "T"
            Else
                inVrstaSKL = "U"
            End If

            Dim in_type_hrana_pice = 3
            ' Only food checked gives 1 and only drinks checked gives 2. Both or neither give 3,
            ' so clearing both boxes does not yield an empty filter.
            If chkHrana.Checked And Not chkPice.Checked Then
                in_type_hrana_pice = 1
            ElseIf Not chkHrana.Checked And chkPice.Checked Then
                in_type_hrana_pice = 2
            Else
                in_type_hrana_pice = 3
            End If

            ' Dim params(9) gives ten slots, 0 through 9, and each one is filled below; adding a
            ' parameter means enlarging this bound.
            Dim params(9) As SqlParameter
            Dim cmd As New SqlCommand

            params(0) = New SqlParameter("@MT", SqlDbType.Int)
            params(0).Value = cboMT.SelectedValue

            params(1) = New SqlParameter("@dateEnd", SqlDbType.DateTime)
            ' The value is passed as text ending in 23:59:59, so a day picked at 10:15 still
            ' includes everything booked later that day.
            params(1).Value = Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59")

            params(2) = New SqlParameter("@VrstaSkladista", SqlDbType.NVarChar)
            params(2).Value = inVrstaSKL

            params(3) = New SqlParameter("@IDArtikla", SqlDbType.BigInt)
            ' This is 0 when no single article is picked, because the checkbox, radio and EAN
            ' handlers reset it to 0.
            params(3).Value = nudIDArtikla.Value

            params(4) = New SqlParameter("@odjel", SqlDbType.BigInt)
            params(4).Value = Odjel

            params(5) = New SqlParameter("@dateStart", SqlDbType.DateTime)
            ' The start is 1 January of the end date's year, so the procedure works over the year
            ' up to the chosen day.
            params(5).Value = DateSerial(Year(dtpDatumDo.Value), 1, 1)

            params(6) = New SqlParameter("@tip", SqlDbType.Int)
            params(6).Value = mStanjeArtikala

            params(7) = New SqlParameter("@tip_nc", SqlDbType.Int)
            params(7).Value = mVrstaNC

            params(8) = New SqlParameter("@hrana_pice", SqlDbType.Int)
            params(8).Value = in_type_hrana_pice

            params(9) = New SqlParameter("@bez_ambalaze", SqlDbType.Int)
            ' The checkbox is turned into 1 or 0 for the Int parameter.
            params(9).Value = IIf(chk_bez_ambalaze.Checked, 1, 0)

            Dim dt As DataTable = Nothing

            ' A Nothing result is treated as a failure: the grid is cleared and an error box is
            ' shown instead of throwing.
            dt = SelectFromSP("StanjeiNCnaDanNew", params, Nothing)

            If Not dt Is Nothing Then
                ' Binding also raises DataBindingComplete, which calls PostaviGrid, so the layout
                ' is applied twice; both calls set the same values.
                dgv.DataSource = dt
                PostaviGrid()
            Else
                dgv.DataSource = Nothing
                XtraMessageBox.Show(ml_string(5709, "GREŠKA PRI PRIKAZU TRENUTNE ZALIHE"), ml_string(5710, "IZRAČUN ZALIHE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            ' The total is summed from the Iznos cell of every bound grid row, hidden or not.
            ' After a failed call the grid is empty and the total becomes 0.
            Dim dblUkupno As Decimal
            dblUkupno = 0
            If dgv.Rows.Count > 0 Then
                For x = 0 To dgv.Rows.Count - 1
                    dblUkupno = dblUkupno + dgv.Rows(x).Cells("Iznos").Value
                Next
            End If
            nudUkupno.Value = dblUkupno

            poruka_radim(True, "", "")

        Catch ex As Exception
            ' The busy indicator is cleared first so the error box is not left behind it.
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ml_string(5709, "GREŠKA PRI PRIKAZU TRENUTNE ZALIHE") & vbCrLf & vbCrLf & ex.Message, ml_string(5710, "IZRAČUN ZALIHE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub frmStanjeZalihaIzr_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim tablica As DataTable

        ' Only active cost centres are listed, sorted by name; the "all cost centres" entry is
        ' added only when article mode is switched on.
        tablica = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 order by NazivMT", Nothing, True)
        cboMT.DataSource = tablica
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The default cost centre comes from the per-user VB settings under "Bratenex"/"OM", with
        ' "0" when none is saved.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        ' The UNION adds a -1 "_SVI ODJELI" row. Ordering by ID puts it ahead of every department
        ' whose ID is not negative.
        cboOdjeli.DataSource = SelectResult("Select ID,Naziv from Odjeli UNION SELECT -1 as ID, '_SVI ODJELI' as Naziv order by ID", Nothing, True)
        cboOdjeli.DisplayMember = "Naziv"
        cboOdjeli.ValueMember = "ID"
        If cboOdjeli.Items.Count > 0 Then
            ' Selecting -1 chooses all departments, which btnPrikazi sends as 0.
            cboOdjeli.SelectedValue = -1
            cboOdjeli.Enabled = True
        Else
            XtraMessageBox.Show(ml_string(5711, "UNESITE ODJELE !"), _
                                ml_string(5712, "PREGLED ZALIHE NA DAN"), _
                                 MessageBoxButtons.OK, _
                                 MessageBoxIcon.Information _
                                )
            cboOdjeli.Enabled = False
        End If

        ' The form opens on today's date, with financial columns shown and zero balances included
        ' in the print.
        dtpDatumDo.Value = Date.Now
        chkFinPodaci.Checked = True
        chkZalihaNula.Checked = True
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click

        ' Any error from the busy indicator is ignored here so that printing still goes ahead.
        Try
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception

        End Try

        Try
            Dim r As New rptIzracunZalihaRobni

                ' When zero balances are excluded, a new table is built from the grid, keeping
                ' only rows whose Saldo is not 0 (negative balances stay). Otherwise the grid's
                ' own DataTable is given to the report unchanged.
                If Not chkZalihaNula.Checked Then
                    Dim t As New DataTable
                    If Not chkZalihaNula.Checked Then
                        ' These column names and types must match both the grid columns read below
                        ' and the fields the report uses.
                        Dim c2 As New DataColumn("NazivArtikla", GetType(String))
                        Dim c3 As New DataColumn("NC", GetType(Decimal))
                        Dim c4 As New DataColumn("MPC", GetType(Decimal))
                        Dim c7 As New DataColumn("Saldo", GetType(Decimal))
                        Dim c6 As New DataColumn("Iznos", GetType(Decimal))
                        Dim c1 As New DataColumn("IDArtikla", GetType(Int64))
                        Dim cc1 As New DataColumn("UkUlaz", GetType(Decimal))
                        Dim cc2 As New DataColumn("UkIzlaz", GetType(Decimal))
                        Dim cc3 As New DataColumn("id_inv_u", GetType(Int64))
                        Dim c33 As New DataColumn("datum_inv_u", GetType(DateTime))
                        Dim cc4 As New DataColumn("id_inv_T", GetType(Int64))
                        Dim c34 As New DataColumn("datum_inv_T", GetType(DateTime))
                        Dim c35 As New DataColumn("Vrsta", GetType(Int32))
                        Dim c36 As New DataColumn("Odjel", GetType(Int64))
                        Dim c37 As New DataColumn("OdjelNaziv", GetType(String))


                        t.Columns.Add(c2)
                        t.Columns.Add(c3)
                        t.Columns.Add(c4)
                        t.Columns.Add(c7)
                        t.Columns.Add(c6)
                        t.Columns.Add(c1)
                        t.Columns.Add(cc1)
                        t.Columns.Add(cc2)
                        t.Columns.Add(cc3)
                        t.Columns.Add(c33)
                        t.Columns.Add(cc4)
                        t.Columns.Add(c34)
                        t.Columns.Add(c35)
                        t.Columns.Add(c36)
                        t.Columns.Add(c37)


                        Dim tr As DataRow
                        For j = 0 To dgv.Rows.Count - 1
                            ' The Saldo cell is compared late-bound, so the grid value is
                            ' converted before it is compared with 0.
                            If dgv.Rows(j).Cells("Saldo").Value <> 0 Then

                                tr = t.NewRow
                                tr("NazivArtikla") = dgv.Rows(j).Cells("NazivArtikla").Value
                                tr("NC") = dgv.Rows(j).Cells("NC").Value
                                tr("MPC") = dgv.Rows(j).Cells("MPC").Value
                                tr("Saldo") = dgv.Rows(j).Cells("Saldo").Value
                                tr("Iznos") = dgv.Rows(j).Cells("Iznos").Value
                                tr("IDArtikla") = dgv.Rows(j).Cells("IDArtikla").Value
                                tr("UkUlaz") = dgv.Rows(j).Cells("UkUlaz").Value
                                tr("UkIzlaz") = dgv.Rows(j).Cells("UkIzlaz").Value
                                tr("id_inv_u") = dgv.Rows(j).Cells("id_inv_u").Value
                                tr("datum_inv_u") = dgv.Rows(j).Cells("datum_inv_u").Value
                                tr("id_inv_T") = dgv.Rows(j).Cells("id_inv_T").Value
                                tr("datum_inv_T") = dgv.Rows(j).Cells("datum_inv_T").Value
                                tr("Vrsta") = dgv.Rows(j).Cells("Vrsta").Value
                                tr("Odjel") = dgv.Rows(j).Cells("Odjel").Value
                                tr("OdjelNaziv") = dgv.Rows(j).Cells("OdjelNaziv").Value


                                t.Rows.Add(tr)
                            End If
                        Next
                    End If
                    r.SetDataSource(t)
                Else
                    ' This is the same DataTable that btnPrikazi bound, so the print shows exactly
                    ' what is on screen.
                    r.SetDataSource(dgv.DataSource)
                End If

                frmCR.CrystalReportViewer1.ReportSource = r
                ' Each caption comes from ml_string by its number, with the given text as the
                ' default. The report's parameter names must match these strings exactly.
                r.SetParameterValue("NaslovDokumenta", ml_string(6810, "STANJE ZALIHA NA DAN"))

                r.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))

                r.SetParameterValue("mDatum", ml_string(96, "Datum:"))

                r.SetParameterValue("mNazivArtikla", ml_string(120, "Naziv artikla"))
                r.SetParameterValue("mZaliha", ml_string(379, "Zaliha"))
                r.SetParameterValue("mNC", ml_string(117, "NC"))
                r.SetParameterValue("mMPC", ml_string(118, "MPC"))
                r.SetParameterValue("mIznos", ml_string(633, "Iznos"))
                r.SetParameterValue("mUkupnoOdjel", ml_string(6811, "Ukupno odjel:"))
                r.SetParameterValue("mSveukupno", ml_string(6538, "Sveukupno:"))

                ' The cost centre is printed from the combo's display text, not from its ID.
                r.SetParameterValue("MT", cboMT.Text)
                r.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                r.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                r.SetParameterValue("Tel", mTelefon)
                r.SetParameterValue("Fax", mFax)
                r.SetParameterValue("Ziro", mZiro)
                r.SetParameterValue("MB", mOIB)

                r.SetParameterValue("mTel", ml_string(89, "Telefon:"))
                r.SetParameterValue("mFax", ml_string(23, "Fax:"))
                r.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                r.SetParameterValue("mMB", ml_string(15, "OIB:"))
                ' The footer combines the version as Major.Minor.Build, the machine name, the
                ' Windows user name and the current timestamp.
                r.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

                r.SetParameterValue("MT", cboMT.Text)

                r.SetParameterValue("Datum", dtpDatumDo.Value)

                ' Columns are hidden by setting their width to 0 and restored to 925. MPC is
                ' hidden for the "U" warehouse kind, matching the grid.
                If rbUgo.Checked Then
                    r.Section2.ReportObjects("txtMPC").Width = 0
                    r.Section3.ReportObjects("MPC1").Width = 0
                Else
                    r.Section2.ReportObjects("txtMPC").Width = 925
                    r.Section3.ReportObjects("MPC1").Width = 925
                End If

                ' This block runs after the MPC choice above, so turning off financial data always
                ' hides MPC as well, along with NC, Iznos, the department totals and the grand
                ' totals.
                If Not chkFinPodaci.Checked Then
                    r.Section2.ReportObjects("txtNC").Width = 0
                    r.Section3.ReportObjects("NC1").Width = 0
                    r.Section2.ReportObjects("txtMPC").Width = 0
                    r.Section3.ReportObjects("MPC1").Width = 0
                    r.Section2.ReportObjects("txtIznos").Width = 0
                    r.Section3.ReportObjects("Iznos1").Width = 0
                    r.Section2.ReportObjects("txtOdjelIznos").Width = 0
                    r.Section3.ReportObjects("RTotal01").Width = 0
                    r.Section2.ReportObjects("txtSveukupnoIznos").Width = 0
                    r.Section3.ReportObjects("SumofIznos1").Width = 0
                End If

                frmCR.WindowState = FormWindowState.Maximized
                ' The busy indicator is cleared before the viewer is shown, so it does not cover
                ' the report window.
                poruka_radim(True, "", "")
                frmCR.Show()

        Catch ex As Exception
            poruka_radim(True, "", "")
            Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try

    End Sub

    Private Sub lblNazivArtikla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus

    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus

    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    Private Sub cboOdjeli_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOdjeli.GotFocus

    End Sub

    Private Sub cboOdjeli_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOdjeli.LostFocus

    End Sub

    Private Sub cboOdjeli_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOdjeli.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Article mode disables the department list and forces it to all departments (-1). It also
    ''' rebinds the cost-centre list with an extra 0 "_SVA MJESTA TROŠKA" row. Leaving article mode
    ''' rebinds the list without that row. Both branches then reapply the saved default cost centre.
    ''' </summary>
    Private Sub chkArtikl_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkArtikl.CheckedChanged
        If chkArtikl.Checked = True Then
            txtEAN.Enabled = True
            lblNazivArtikla.Text = ""
            nudIDArtikla.Value = 0
            cboOdjeli.SelectedValue = -1
            cboOdjeli.Enabled = False
            txtEAN.Clear()

            Dim tablica As DataTable = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT 0 as MT, '_SVA MJESTA TROŠKA' as NazivMT from MT order by NazivMT", Nothing, True)
            cboMT.DataSource = tablica
            cboMT.DisplayMember = "NazivMT"
            cboMT.ValueMember = "MT"
            cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
            ' Focus goes to the EAN box so the user can type a code or press Enter on an empty box
            ' to open the search.
            txtEAN.Focus()
        Else
            txtEAN.Enabled = False
            lblNazivArtikla.Text = "SVI ARTIKLI"
            cboOdjeli.Enabled = True
            txtEAN.Clear()
            nudIDArtikla.Value = 0
            Dim tablica As DataTable = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 order by NazivMT", Nothing, True)
            cboMT.DataSource = tablica
            cboMT.DisplayMember = "NazivMT"
            cboMT.ValueMember = "MT"
            cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        End If

    End Sub

    Private Sub txtEAN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.GotFocus
        ' All text is selected on focus, so a scanned or typed code replaces the old one.
        txtEAN.Select(0, Len(txtEAN.Text))
    End Sub

    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        ' With text in the box, the code is looked up by exact EAN. The article types allowed
        ' depend on the warehouse kind: 9 or 96 for "T", and 2 or 3 otherwise. Single quotes are
        ' doubled before the text goes into the SQL.
        If e.KeyCode = Keys.Enter Then
            Dim tablica As DataTable
            lblNazivArtikla.Text = ""
            If txtEAN.Text <> "" Then
                Try
                    If rbTrgovina.Checked Then
                        tablica = SelectResult("Select * from EAN " & _
                                        "INNER JOIN Artikli on EAN.IDArtikla=Artikli.ID " & _
                                        "where EAN.EAN='" & txtEAN.Text.Replace("'", "''") & "' and ( Artikli.Vrsta = 9 or Artikli.Vrsta = 96 )", Nothing, True)
                    Else
                        tablica = SelectResult("Select * from EAN " & _
                                        "INNER JOIN Artikli on EAN.IDArtikla=Artikli.ID " & _
                                        "where EAN.EAN='" & txtEAN.Text.Replace("'", "''") & "' and (Artikli.Vrsta=2 or Artikli.Vrsta=3)", Nothing, True)

                    End If

                    ' When no code matches, the label stays empty and nudIDArtikla keeps its
                    ' previous value.
                    If tablica.Rows.Count = 0 Then
                        tablica = Nothing
                        Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                        Exit Sub
                    Else
                        ' If several rows match, the first one's IDArtikla is used.
                        nudIDArtikla.Value = tablica.Rows(0).Item("IDArtikla")
                        PostaviArtikl(nudIDArtikla.Value)
                    End If
                Catch ex As Exception
                    Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
                End Try
            Else
                ' With an empty box, the search form opens, preset to the same type pair as the
                ' EAN lookup and 999 in the other slots. Its returned ID is stored, and 0 means
                ' nothing was picked.
                If rbTrgovina.Checked = True Then
                    frmFindPLU.nud0.Value = 9
                    frmFindPLU.nud1.Value = 96
                    frmFindPLU.nud2.Value = 999
                    frmFindPLU.nud3.Value = 999
                    frmFindPLU.nud4.Value = 999
                    frmFindPLU.nud5.Value = 999
                    nudIDArtikla.Value = frmFindPLU.FindPLU(9, 96, 999, 0L, 999, 999, 999, 0L, False, 999, Nothing)
                Else
                    frmFindPLU.nud0.Value = 2
                    frmFindPLU.nud1.Value = 3
                    frmFindPLU.nud2.Value = 999
                    frmFindPLU.nud3.Value = 999
                    frmFindPLU.nud4.Value = 999
                    frmFindPLU.nud5.Value = 999
                    nudIDArtikla.Value = frmFindPLU.FindPLU(2, 3, 999, 0L, 999, 999, 999, 0L, False, 999, Nothing)
                End If

                If nudIDArtikla.Value = 0 Then
                    Exit Sub
                Else
                    PostaviArtikl(nudIDArtikla.Value)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Both callers set nudIDArtikla.Value just before calling, and the queries below read that
    ''' control.
    ''' </summary>
    Private Sub PostaviArtikl(ByVal ID As Int64)
        Try

            Dim tablica As DataTable = SelectResult("Select * From Artikli where ID=" & nudIDArtikla.Value, Nothing, True)
            ' Row 0 is read directly, so this step relies on the article ID existing.
            lblNazivArtikla.Text = tablica.Rows(0).Item("Naziv")

            Dim pom2 As Boolean = False
            Dim tablica2 As DataTable = SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value, Nothing, True)
            ' The EAN marked GlavniEAN is preferred. If, for example, an article has three codes
            ' and none is marked main, the first row's code is shown.
            If tablica2.Rows.Count > 0 Then
                For r As Integer = 0 To tablica2.Rows.Count - 1
                    If tablica2.Rows(r).Item("GlavniEAN") = True Then
                        txtEAN.Text = tablica2.Rows(r).Item("EAN")
                        pom2 = True
                        Exit For
                    Else
                        pom2 = False
                    End If
                Next
                If pom2 = False Then
                    txtEAN.Text = tablica2.Rows(0).Item("EAN")
                End If
            End If
            tablica2 = Nothing

            tablica = Nothing

        Catch ex As Exception
            Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
            Exit Sub
        End Try

        ' Tab moves focus to the next control, but only on success; the Catch block exits first.
        SendKeys.Send(vbTab)
    End Sub

    Private Sub txtEAN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.LostFocus

    End Sub

    Private Sub txtEAN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged

    End Sub

    ''' <summary>
    ''' Changing the warehouse kind changes which article types are allowed, so any picked article
    ''' is dropped and the ID returns to 0.
    ''' </summary>
    Private Sub rbTrgovina_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbTrgovina.CheckedChanged
        txtEAN.Enabled = chkArtikl.Checked
        txtEAN.Clear()
        If chkArtikl.Checked = True Then
            lblNazivArtikla.Text = ""
        Else
            lblNazivArtikla.Text = ml_string(420, "SVI ARTIKLI")
        End If
        nudIDArtikla.Value = 0
    End Sub

    ''' <summary>
    ''' Every column is looked up by name. The procedure's result must therefore contain all of
    ''' these columns, including the hidden ones such as uk_ulaz_fin, ean and prosulnc.
    ''' </summary>
    Private Sub PostaviGrid()
        dgv.Columns("NazivArtikla").Width = 668
        dgv.Columns("NC").Width = 100
        dgv.Columns("MPC").Width = 100
        dgv.Columns("Saldo").Width = 100
        dgv.Columns("Iznos").Width = 100
        dgv.Columns("IDArtikla").Width = 60
        dgv.Columns("UkUlaz").Width = 60
        dgv.Columns("UkIzlaz").Width = 60
        dgv.Columns("id_inv_u").Width = 60
        dgv.Columns("datum_inv_u").Width = 60
        dgv.Columns("id_inv_T").Width = 60
        dgv.Columns("datum_inv_T").Width = 60
        dgv.Columns("Vrsta").Width = 60
        dgv.Columns("Odjel").Width = 60
        dgv.Columns("OdjelNaziv").Width = 60

        ' For the "T" kind the name column is 100 narrower, leaving room for the visible MPC
        ' column.
        If rbTrgovina.Checked Then
            dgv.Columns("NazivArtikla").Width = 568
            dgv.Columns("MPC").Visible = True
        Else
            dgv.Columns("NazivArtikla").Width = 668
            dgv.Columns("MPC").Visible = False
        End If

        ' The display order becomes name, Saldo, NC, MPC, Iznos, whatever order the procedure
        ' returns them in.
        dgv.Columns("NazivArtikla").DisplayIndex = 0
        dgv.Columns("NC").DisplayIndex = 2
        dgv.Columns("MPC").DisplayIndex = 3
        dgv.Columns("Saldo").DisplayIndex = 1
        dgv.Columns("Iznos").DisplayIndex = 4

        'poravnavnje u ćeliji
        dgv.Columns("NazivArtikla").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgv.Columns("NC").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgv.Columns("MPC").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgv.Columns("Saldo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgv.Columns("Iznos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        'formatiranje brojeva
        dgv.Columns("NC").DefaultCellStyle.Format = "N3"
        dgv.Columns("MPC").DefaultCellStyle.Format = "N2"
        dgv.Columns("Saldo").DefaultCellStyle.Format = "N3"
        dgv.Columns("Iznos").DefaultCellStyle.Format = "N2"
        dgv.Columns("NC").DefaultCellStyle.NullValue = 0
        dgv.Columns("MPC").DefaultCellStyle.NullValue = 0
        dgv.Columns("Saldo").DefaultCellStyle.NullValue = 0
        dgv.Columns("Iznos").DefaultCellStyle.NullValue = 0

        ' Headers are fixed text here rather than taken from ml_string.
        dgv.Columns("NazivArtikla").HeaderText = "Naziv artikla"
        dgv.Columns("NC").HeaderText = "NC"
        dgv.Columns("MPC").HeaderText = "MPC"
        dgv.Columns("Saldo").HeaderText = "Zaliha"
        dgv.Columns("Iznos").HeaderText = "Iznos"

        dgv.Columns("IDArtikla").Visible = False
        dgv.Columns("UkUlaz").Visible = False
        dgv.Columns("UkIzlaz").Visible = False
        dgv.Columns("id_inv_u").Visible = False
        dgv.Columns("datum_inv_u").Visible = False
        dgv.Columns("id_inv_T").Visible = False
        dgv.Columns("datum_inv_T").Visible = False
        dgv.Columns("Vrsta").Visible = False
        dgv.Columns("Odjel").Visible = False
        dgv.Columns("OdjelNaziv").Visible = False
        dgv.Columns("uk_ulaz_fin").Visible = False
        dgv.Columns("uk_izlaz_fin").Visible = False
        dgv.Columns("ean").Visible = False
        dgv.Columns("porez").Visible = False
        dgv.Columns("ambalaza").Visible = False
        dgv.Columns("pdv_p").Visible = False
        dgv.Columns("sifra").Visible = False
        dgv.Columns("prosulnc").Visible = False

        dgv.ClearSelection()
    End Sub
    ''' <summary>
    ''' Does the same reset as rbTrgovina_CheckedChanged, so switching in either direction clears
    ''' the picked article.
    ''' </summary>
    Private Sub rbUgo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbUgo.CheckedChanged
        txtEAN.Enabled = chkArtikl.Checked
        txtEAN.Clear()
        If chkArtikl.Checked = True Then
            lblNazivArtikla.Text = ""
        Else
            lblNazivArtikla.Text = ml_string(420, "SVI ARTIKLI")
        End If
        nudIDArtikla.Value = 0
    End Sub

    Private Sub dgv_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick

    End Sub

    Private Sub dgv_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgv.DataBindingComplete
        ' Every rebind of the grid, including the one in btnPrikazi, reapplies the layout.
        PostaviGrid()
    End Sub

    Private Sub frmStanjeZalihaIzr_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' A saved DefApp of "0" or "2" selects the "T" kind, and any other value selects "U".
        ' Setting the radio raises its CheckedChanged handler, which resets the article choice.
        If GetSetting("Bratenex", "OM", "DefApp", "0") = "0" Or GetSetting("Bratenex", "OM", "DefApp", "0") = "2" Then
            rbTrgovina.Checked = True
        Else
            rbUgo.Checked = True
        End If
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = mod_style.postavi_boje(Me)

        ' Localizer.Active is set on the DevExpress class, not on this form instance, so
        ' MsgBoxLocalizer is in force wherever that localizer is read.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer

    End Sub

End Class
