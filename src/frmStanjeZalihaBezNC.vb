''' <summary>
''' Form that reports article stock balances up to a chosen day, filtered by warehouse kind ("T" for
''' rbTrgovina, "U" otherwise), cost centre, department, optionally one article, and the
''' chkHrana/chkPice flags. Load fills the cost-centre and department lists, and Shown picks the
''' warehouse kind from a saved setting. The article checkbox, the EAN box and the lookup form leave
''' the chosen article ID in nudIDArtikla, with 0 meaning all articles. btnPrikazi_Click reads these
''' controls and runs the StanjeBezNC stored procedure, either once or once per cost centre, then
''' binds the result to dgv, which PostaviGrid formats. btnIspis_Click passes whatever the grid
''' holds to a Crystal report.
''' </summary>
Public Class frmStanjeZalihaBezNC


    ''' <summary>
    ''' Builds the stock view. For a single cost centre it calls StanjeBezNC once; for all cost
    ''' centres it calls it per cost centre and merges the results in a temp table. poruka_radim is
    ''' called with False before the work and with True after it, on both the success and the error
    ''' path. DoEvents lets the form repaint before the queries block the UI thread.
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        poruka_radim(False, "", "")
        Application.DoEvents()
        Dim rst As SqlClient.SqlCommand
        Dim rstD As System.Data.DataTable = Nothing
        Dim rstCount As Long, SQL As String, SQLUnos = "", SQLUnosUlaza = "", SQLUnosIzlaza = "", SQLDio = "", rstTemp As String = ""
        rst = New SqlClient.SqlCommand("", myConnection)
        Dim IDOdjela As Long, VrstaSkladista As String, strSQL_Temp As SqlClient.SqlCommand
        Dim hrana_pice As Integer
        Dim sp As System.Data.SqlClient.SqlParameter()
        Dim rstT As System.Data.DataTable

        IDOdjela = 0
        strSQL_Temp = New SqlClient.SqlCommand("", myConnection)
        Try
            ' The "_SVI ODJELI" entry has ID -1, and any value not above zero is sent to the
            ' procedure as 0.
            If cboOdjeli.SelectedValue > 0 Then
                IDOdjela = cboOdjeli.SelectedValue
            Else
                IDOdjela = 0
            End If

            ' The same choice decides which article kinds the EAN lookup accepts.
            If rbTrgovina.Checked = True Then
                VrstaSkladista = "T"
            Else
                VrstaSkladista = "U"
            End If

            hrana_pice = 3
            ' Flag passed to the procedure: 1 when only chkHrana is checked, 2 when only chkPice
            ' is checked, and 3 when both or neither are checked.
            If chkHrana.Checked = True And chkPice.Checked = False Then
                hrana_pice = 1
            ElseIf chkHrana.Checked = False And chkPice.Checked = True Then
                hrana_pice = 2
            Else
                hrana_pice = 3
            End If

            ' A positive value means one cost centre was picked. The "SVA MJESTA TROŠKA" entry has
            ' value 0 and leads to the per-cost-centre loop below.
            If cboMT.SelectedValue > 0 Then
                sp = New SqlClient.SqlParameter(6) {}
                Dim rstT1 As New SqlClient.SqlCommand
                sp(0) = New SqlClient.SqlParameter("@MT", SqlDbType.Int)
                sp(0).Value = cboMT.SelectedValue
                sp(1) = New SqlClient.SqlParameter("@dateEnd", SqlDbType.DateTime)
                ' The end is passed as the last second of the chosen day, so movements at any time
                ' on that day fall inside the range.
                sp(1).Value = Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59")
                sp(2) = New SqlClient.SqlParameter("@VrstaSkladista", SqlDbType.NVarChar)
                sp(2).Value = VrstaSkladista
                sp(3) = New SqlClient.SqlParameter("@IDArtikla", SqlDbType.BigInt)
                ' This is 0 when no single article has been chosen.
                sp(3).Value = nudIDArtikla.Value
                sp(4) = New SqlClient.SqlParameter("@odjel", SqlDbType.BigInt)
                sp(4).Value = IDOdjela
                sp(5) = New SqlClient.SqlParameter("@tip", SqlDbType.Int)
                sp(5).Value = mStanjeArtikala
                sp(6) = New SqlClient.SqlParameter("@hrana_pice", SqlDbType.Int)
                sp(6).Value = hrana_pice

                rstD = Nothing
                rstD = SelectFromSP("StanjeBezNC", sp, Nothing)

                dgv.DataSource = rstD
                PostaviGrid()

            Else

                ' Every row of MT is read here with no Aktivan filter, so the loop also covers
                ' cost centres that the combo list does not offer.
                rstT = SelectResult("select MT from MT", Nothing, True)
                ' A local temp table exists only in the session of the connection that created it,
                ' which is why the inserts below also run on myConnection. It collects the rows of
                ' all cost centres before they are summed.
                SQL = "CREATE TABLE #TempZalihe ( IDArtikla bigint,  Saldo decimal(18,5), UkUlaz Decimal(18,5), UkIzlaz Decimal(18,5), id_inv_U bigint, datum_inv_U DateTime, id_inv_T bigint, datum_inv_T DateTime, NazivArtikla nvarchar(100) , Vrsta int, Odjel int, OdjelNaziv nvarchar(100) ) "
                strSQL_Temp.CommandText = SQL
                strSQL_Temp.ExecuteNonQuery()

                ' There is one procedure call per cost centre. Date, warehouse kind, article,
                ' department and flag stay the same; only @MT changes.
                For i = 0 To rstT.Rows.Count - 1
                    sp = New SqlClient.SqlParameter(6) {}
                    Dim rstT1 As New SqlClient.SqlCommand("", myConnection)
                    sp(0) = New SqlClient.SqlParameter("@MT", SqlDbType.Int)
                    sp(0).Value = rstT.Rows(i).Item("MT")
                    sp(1) = New SqlClient.SqlParameter("@dateEnd", SqlDbType.DateTime)
                    sp(1).Value = Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59")
                    sp(2) = New SqlClient.SqlParameter("@VrstaSkladista", SqlDbType.NVarChar)
                    sp(2).Value = VrstaSkladista
                    sp(3) = New SqlClient.SqlParameter("@IDArtikla", SqlDbType.BigInt)
                    sp(3).Value = nudIDArtikla.Value
                    sp(4) = New SqlClient.SqlParameter("@odjel", SqlDbType.BigInt)
                    sp(4).Value = IDOdjela
                    sp(5) = New SqlClient.SqlParameter("@tip", SqlDbType.Int)
                    sp(5).Value = mStanjeArtikala
                    sp(6) = New SqlClient.SqlParameter("@hrana_pice", SqlDbType.Int)
                    sp(6).Value = hrana_pice

                    Dim rst1 As System.Data.DataTable = Nothing
                    rst1 = SelectFromSP("StanjeBezNC", sp, Nothing)

                    For j = 0 To rst1.Rows.Count - 1
                        ' Values are inlined as text. Replace swaps a comma decimal separator for
                        ' a dot so SQL reads the literal as a number, e.g. 12,5 becomes 12.5.
                        ' Dates are written as yyyy-MM-dd and single quotes in names are doubled.
                        SQL = "INSERT INTO #TempZalihe (IDArtikla,Saldo,UkUlaz,UkIzlaz,id_inv_U,datum_inv_U,id_inv_T,datum_inv_T,NazivArtikla,Vrsta,Odjel,OdjelNaziv) VALUES (" & rst1.Rows(j).Item("IDArtikla") & "," & Replace(rst1.Rows(j).Item("Saldo"), ",", ".") & "," & Replace(rst1.Rows(j).Item("UkUlaz"), ",", ".") & "," & Replace(rst1.Rows(j).Item("UkIzlaz"), ",", ".") & "," & rst1.Rows(j).Item("id_inv_U") & ",'" & Format(rst1.Rows(j).Item("datum_inv_U"), "yyyy-MM-dd") & "'," & rst1.Rows(j).Item("id_inv_T") & ",'" & Format(rst1.Rows(j).Item("datum_inv_T"), "yyyy-MM-dd") & "','" & Replace(rst1.Rows(j).Item("NazivArtikla"), "'", "''") & "'," & rst1.Rows(j).Item("Vrsta") & "," & rst1.Rows(j).Item("Odjel") & ",'" & Replace(rst1.Rows(j).Item("OdjelNaziv"), "'", "''") & "')"
                        rstT1.CommandText = SQL
                        rstT1.ExecuteNonQuery()
                    Next

                Next
                ' Rows from different cost centres merge when article ID, name, kind and
                ' department all match. Quantities are summed, and the highest inventory ID and
                ' latest date are kept. For example, an article with Saldo 5 in one cost centre
                ' and 3 in another becomes one row with 8. isnull turns an all-null sum into 0.
                rstD = SelectResult("select IDArtikla, isnull(sum(Saldo),0) as Saldo, isnull(sum(UkUlaz),0) as UkUlaz, isnull(sum(UkIzlaz),0) as UkIzlaz, isnull(max(id_inv_U),0) as id_inv_u, max(datum_inv_u) as datum_inv_u, isnull(max(id_inv_T),0) as id_inv_T, max(datum_inv_T) as datum_inv_T, NazivArtikla, Vrsta, Odjel, OdjelNaziv from #TempZalihe group by IDArtikla, NazivArtikla, Vrsta, Odjel, OdjelNaziv order by NazivArtikla", Nothing, True)
                dgv.DataSource = rstD

                ' The table is dropped as soon as the merged result has been read, so a later
                ' click can create it again in the same session.
                strSQL_Temp.CommandText = "Drop TABLE #TempZalihe "
                strSQL_Temp.ExecuteNonQuery()
                PostaviGrid()
            End If

            poruka_radim(True, "", "")
        Catch ex As Exception
            ' The drop is retried here because an error after creation would leave the table in
            ' the session, and the next CREATE TABLE would then fail. When the error came before
            ' creation, or from the single-cost-centre branch, the drop itself fails and that
            ' failure is ignored.
            Try
                strSQL_Temp.CommandText = "Drop TABLE #TempZalihe "
                strSQL_Temp.ExecuteNonQuery()
            Catch ex1 As Exception
            End Try
            poruka_radim(True, "", "")
            ' Message text and caption are looked up in MLString by number, with the given text as
            ' the default.
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(5709, "GREŠKA PRI PRIKAZU TRENUTNE ZALIHE") & vbNewLine & vbNewLine & ex.Message, MLString.ml_string(5710, "IZRAČUN ZALIHE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Fills both filter lists, applies the saved default cost centre, selects all departments and
    ''' sets the date to today.
    ''' </summary>
    Private Sub frmStanjeBezNC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim rst As System.Data.DataTable

        ' The leading space in the name of the 0 row sorts it ahead of the real names, so "all
        ' cost centres" is the first item.
        rst = SelectResult("SELECT 0 as MT, ' SVA MJESTA TROŠKA ' as NazivMT UNION ALL SELECT MT,NazivMT from MT where Aktivan=1 order by NazivMT", Nothing, True)
        cboMT.DataSource = rst
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The default cost centre comes from the saved settings. Val turns a missing or
        ' non-numeric value into 0, which selects the "all" entry.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        ' The -1 row is selected from Odjeli itself, so it is produced only when at least one
        ' department exists. UNION removes its repeats, and ordering by ID puts it first. With no
        ' departments the list stays empty and the else branch disables it.
        cboOdjeli.DataSource = SelectResult("Select ID,Naziv from Odjeli UNION SELECT -1 as ID, '_SVI ODJELI' as Naziv from Odjeli order by ID", Nothing, True)
        cboOdjeli.DisplayMember = "Naziv"
        cboOdjeli.ValueMember = "ID"
        If cboOdjeli.Items.Count > 0 Then
            cboOdjeli.SelectedValue = -1
            cboOdjeli.Enabled = True
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(5711, "UNESITE ODJELE !"), MLString.ml_string(5712, "PREGLED ZALIHE NA DAN"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            cboOdjeli.Enabled = False
        End If

        dtpDatumDo.Value = Date.Now

    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows a Crystal report of the rows the grid currently holds, with captions from MLString and
    ''' the company details held in shared variables.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click

        Try
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception
        End Try

        Try
            Dim dt11 As New System.Data.DataTable
            Dim rpt As New rptIzracunZalihaRobni
            ' The report is bound to whatever the grid currently holds. Any error in this block
            ' closes the busy message and shows the error.
            rpt.SetDataSource(dgv.DataSource)
            frmCR.CrystalReportViewer1.ReportSource = rpt

            rpt.SetParameterValue("NaslovDokumenta", MLString.ml_string(6810, "STANJE ZALIHA NA DAN"))
            rpt.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
            rpt.SetParameterValue("mDatum", MLString.ml_string(96, "Datum:"))
            rpt.SetParameterValue("mNazivArtikla", MLString.ml_string(120, "Naziv artikla"))
            rpt.SetParameterValue("mZaliha", MLString.ml_string(379, "Zaliha"))
            rpt.SetParameterValue("mNC", MLString.ml_string(117, "NC"))
            rpt.SetParameterValue("mMPC", MLString.ml_string(118, "MPC"))
            rpt.SetParameterValue("mIznos", MLString.ml_string(633, "Iznos"))
            rpt.SetParameterValue("mUkupnoOdjel", "")
            rpt.SetParameterValue("mSveukupno", "")
            rpt.SetParameterValue("MT", cboMT.Text)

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

            ' Footer text: the application's major.minor.build version, machine name, user name
            ' and current time.
            rpt.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

            rpt.SetParameterValue("MT", cboMT.Text)
            rpt.SetParameterValue("Datum", dtpDatumDo.Value)

            ' frmCR is shown maximised, with the new report as its source.
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            Poruka(MLString.ml_string(3334, "GREŠKA - ") & ex.Message)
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
    ''' Switches between one-article and all-articles mode. In one-article mode the department
    ''' filter is forced to -1 and disabled. The article ID is reset to 0 until an EAN or the lookup
    ''' sets it. The cost-centre list gets an "_SVA MJESTA TROŠKA" entry with value 0, which the
    ''' UNION with MT produces only when MT has rows.
    ''' </summary>
    Private Sub chkArtikl_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkArtikl.CheckedChanged

        If chkArtikl.Checked = True Then
            txtEAN.Enabled = True
            lblNazivArtikla.Text = ""
            nudIDArtikla.Value = 0
            cboOdjeli.SelectedValue = -1
            cboOdjeli.Enabled = False

            txtEAN.Clear()

            Dim rst As System.Data.DataTable
            rst = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT 0 as MT, '_SVA MJESTA TROŠKA' as NazivMT from MT order by NazivMT", Nothing, True)
            cboMT.DataSource = rst
            cboMT.DisplayMember = "NazivMT"
            cboMT.ValueMember = "MT"
            cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

            txtEAN.Focus()
        Else
            txtEAN.Enabled = False
            lblNazivArtikla.Text = MLString.ml_string(420, "SVI ARTIKLI")
            cboOdjeli.Enabled = True
            txtEAN.Clear()
            nudIDArtikla.Value = 0

            Dim rst As System.Data.DataTable
            rst = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 order by NazivMT", Nothing, True)
            cboMT.DataSource = rst
            cboMT.DisplayMember = "NazivMT"
            cboMT.ValueMember = "MT"
            cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        End If

    End Sub

    Private Sub txtEAN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.GotFocus
        ' Selecting the whole text on focus lets a new scan or typed code replace the old one.
        txtEAN.Select(0, Len(txtEAN.Text))
    End Sub

    ''' <summary>
    ''' Enter resolves the article. A typed code is looked up in EAN, while an empty box opens the
    ''' frmFindPLU lookup. Both paths allow only Vrsta 9 or 96 when rbTrgovina is checked and 2 or 3
    ''' otherwise, so an article of the other warehouse kind is reported as unknown.
    ''' </summary>
    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown

        Dim rst As System.Data.DataTable
        If e.KeyCode = Keys.Enter Then
            lblNazivArtikla.Text = ""
            If txtEAN.Text <> "" Then
                Try
                    If rbTrgovina.Checked = True Then
                        ' Quotes in the typed code are doubled before it is inlined, so A'1
                        ' becomes A''1.
                        rst = SelectResult("Select * from EAN INNER JOIN Artikli on EAN.IDArtikla=Artikli.ID where EAN.EAN='" & Replace(txtEAN.Text, "'", "''") & "' and ( Artikli.Vrsta = 9 or Artikli.Vrsta = 96 )", Nothing, True)
                    Else
                        rst = SelectResult("Select * from EAN INNER JOIN Artikli on EAN.IDArtikla=Artikli.ID where EAN.EAN='" & Replace(txtEAN.Text, "'", "''") & "' and (Artikli.Vrsta=2 or Artikli.Vrsta=3)", Nothing, True)
                    End If
                    If rst.Rows.Count = 0 Then
                        rst = Nothing
                        Poruka(MLString.ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                        Exit Sub
                    End If
                    ' When several rows match, the article ID of the first row is used.
                    nudIDArtikla.Value = rst.Rows(0).Item("IDArtikla")
                    PostaviArtikl(nudIDArtikla.Value)
                Catch ex As Exception
                    Poruka(MLString.ml_string(3334, "GREŠKA - ") & ex.Message)
                End Try
            Else
                If rbTrgovina.Checked = True Then    'PLU
                    frmFindPLU.nud0.Value = 9
                    frmFindPLU.nud1.Value = 96
                    frmFindPLU.nud2.Value = 999
                    frmFindPLU.nud3.Value = 999
                    frmFindPLU.nud4.Value = 999
                    frmFindPLU.nud5.Value = 999
                    nudIDArtikla.Value = frmFindPLU.FindPLU(9, 96, 999, 0, 999, 999, 999, 0, False, 999, Nothing)
                Else    'UGO
                    frmFindPLU.nud0.Value = 2
                    frmFindPLU.nud1.Value = 3
                    frmFindPLU.nud2.Value = 999
                    frmFindPLU.nud3.Value = 999
                    frmFindPLU.nud4.Value = 999
                    frmFindPLU.nud5.Value = 999
                    nudIDArtikla.Value = frmFindPLU.FindPLU(2, 3, 999, 0, 999, 999, 999, 0, False, 999, Nothing)
                End If
                ' The lookup returns 0 when nothing was chosen. The name label then stays cleared
                ' and the ID stays 0.
                If nudIDArtikla.Value = 0 Then
                    Exit Sub
                End If
                PostaviArtikl(nudIDArtikla.Value)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the name and EAN of the article whose ID is in nudIDArtikla. The EAN flagged GlavniEAN
    ''' wins; without one the first EAN row is used, and with no EAN rows the text box keeps its
    ''' text. On success a Tab keystroke moves focus to the next control; on an error only the
    ''' message is shown.
    ''' </summary>
    Private Sub PostaviArtikl(ByVal ID As Long)

        Dim rst1 As System.Data.DataTable
        Dim rst As System.Data.DataTable
        Dim bPostoji As Boolean

        Try
            rst = SelectResult("Select * From Artikli where ID=" & nudIDArtikla.Value, Nothing, True)
            ' Rows(0) throws when no article has that ID, which leads to the catch below.
            lblNazivArtikla.Text = rst.Rows(0).Item("Naziv")

            bPostoji = False
            rst1 = SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value, Nothing, True)
            If rst1.Rows.Count > 0 Then
                For i = 0 To rst1.Rows.Count - 1
                    If rst1.Rows(i).Item("GlavniEAN") = True Then
                        txtEAN.Text = rst1.Rows(i).Item("EAN")
                        bPostoji = True
                        Exit For
                    Else
                        bPostoji = False
                    End If
                Next
                If bPostoji = False Then
                    txtEAN.Text = rst1.Rows(0).Item("EAN")
                End If
            End If
            rst1 = Nothing
            rst = Nothing
        Catch ex As Exception
            Poruka(MLString.ml_string(3334, "GREŠKA - ") & ex.Message)
            Exit Sub
        End Try

        SendKeys.Send(vbTab)

    End Sub

    Private Sub txtEAN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.LostFocus

    End Sub

    Private Sub txtEAN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged

    End Sub

    ''' <summary>
    ''' Changing the warehouse kind changes which article kinds are valid, so the chosen article is
    ''' dropped and the ID reset to 0. The EAN box stays enabled only in one-article mode.
    ''' </summary>
    Private Sub rbTrgovina_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbTrgovina.CheckedChanged
        txtEAN.Enabled = chkArtikl.Checked
        txtEAN.Clear()
        If chkArtikl.Checked = True Then
            lblNazivArtikla.Text = ""
        Else
            lblNazivArtikla.Text = MLString.ml_string(420, "SVI ARTIKLI")
        End If
        nudIDArtikla.Value = 0
    End Sub

    ''' <summary>
    ''' Only NazivArtikla and Saldo stay visible, in that order. The other columns are hidden but
    ''' remain in the bound table that the report receives. Saldo shows three decimals and displays
    ''' null as 0. Errors are swallowed, for example when the bound table lacks one of the named
    ''' columns.
    ''' </summary>
    Private Sub PostaviGrid()
        Try
            dgv.Columns("NazivArtikla").Width = 668
            dgv.Columns("Saldo").Width = 100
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

            If rbTrgovina.Checked = True Then
                dgv.Columns("NazivArtikla").Width = 865
            Else
                dgv.Columns("NazivArtikla").Width = 865
            End If

            dgv.Columns("NazivArtikla").DisplayIndex = 0
            dgv.Columns("Saldo").DisplayIndex = 1

            dgv.Columns("NazivArtikla").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgv.Columns("Saldo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            dgv.Columns("Saldo").DefaultCellStyle.Format = "N3"
            dgv.Columns("Saldo").DefaultCellStyle.NullValue = 0

            dgv.Columns("NazivArtikla").HeaderText = "Naziv artikla"
            dgv.Columns("Saldo").HeaderText = "Zaliha"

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

            dgv.ClearSelection()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same reset as for rbTrgovina, for the other warehouse kind.
    ''' </summary>
    Private Sub rbUgo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbUgo.CheckedChanged
        txtEAN.Enabled = chkArtikl.Checked
        txtEAN.Clear()
        If chkArtikl.Checked = True Then
            lblNazivArtikla.Text = ""
        Else
            lblNazivArtikla.Text = MLString.ml_string(420, "SVI ARTIKLI")
        End If
        nudIDArtikla.Value = 0
    End Sub

    Private Sub dgv_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick

    End Sub

    ''' <summary>
    ''' Formatting runs again on every rebinding, so it also applies whenever btnPrikazi_Click sets
    ''' DataSource.
    ''' </summary>
    Private Sub dgv_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgv.DataBindingComplete
        PostaviGrid()
    End Sub

    Private Sub frmStanjeZalihaIzr_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' A saved DefApp of "0" or "2" selects rbTrgovina, and any other value selects rbUgo.
        ' Checking the button runs its CheckedChanged reset whenever the state changes.
        If GetSetting("Bratenex", "OM", "DefApp", "0") = "0" Or GetSetting("Bratenex", "OM", "DefApp", "0") = "2" Then rbTrgovina.Checked = True Else rbUgo.Checked = True
    End Sub

    ''' <summary>
    ''' After building the controls, the constructor sets the back colour from postavi_boje and
    ''' installs MsgBoxLocalizer as the active DevExpress localizer. That localizer is a
    ''' process-wide setting, not one limited to this form.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
