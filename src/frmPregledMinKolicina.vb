' Shows each article's minimum quantity against its current stock for one cost centre, lets the
' user edit the minimum in the grid and save it, and prints the grid as a report. Load fills the
' cost-centre combo. An EAN typed in txtEAN, or an article picked in frmFindPLU, puts the article
' id in nudIDArtikla, and PostaviArtikl checks it. btnPrikazi passes the combo, the article and
' the radio buttons to a stored procedure and fills dgv. btnIspis copies dgv's rows into a report
' table. CellBeginEdit keeps the old cell text so CellEndEdit can put it back if the save fails.
Imports DevExpress.XtraEditors

Public Class frmPregledMinKolicina

    ''' <summary>
    ''' One slot per grid column (indexes 0 to 8, in dgv's column order); it is refilled and reused
    ''' for every row btnPrikazi adds.
    ''' </summary>
    Private PodaciGrid(8) As Object

    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        ' Localizer.Active is shared, so this changes the message texts of every DevExpress editor
        ' in the application, not only this form's.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub frmPregledMinKolicina_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim dt As DataTable

        ' Only active cost centres are offered, ordered by their code; the code is the combo's
        ' value and the name is what the user sees.
        dt = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 order by MT", Nothing, True)

        cboMT.DataSource = dt
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        ' Preselects the default cost centre kept in the user's settings; with no saved value Val
        ' gives 0.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))


    End Sub


    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
        ' Selecting all of the text on focus means typing replaces the current entry instead of
        ' adding to it.
        Me.cboMT.Select(0, Len(Me.cboMT.Text))


    End Sub

    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        ' Enter moves focus to the next control, the same as Tab.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(ControlChars.Tab)
    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus

    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    Private Sub txtEAN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.GotFocus
        Me.txtEAN.SelectAll()
    End Sub

    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The name is cleared first, so a failed lookup never leaves the previous article's
            ' name on screen.
            Me.lblNazivArtikla.Text = ""
            If txtEAN.Text <> "" Then
                Dim dt As DataTable
                Try
                    ' Apostrophes are doubled so that one in the input cannot end the SQL string
                    ' literal.
                    dt = SelectResult("Select * from EAN where EAN='" & Replace(txtEAN.Text, "'", "''") & "'", Nothing, True)
                    If dt.Rows.Count = 0 Then
                        dt = Nothing
                        Poruka(MLString.ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                        Exit Sub
                    Else
                        ' Only the first matching row is used. PostaviArtikl reads the id from
                        ' nudIDArtikla, not from its argument, so the control has to be set before
                        ' the call.
                        Me.nudIDArtikla.Value = dt.Rows(0)("IDArtikla")
                        Me.PostaviArtikl(Me.nudIDArtikla.Value)
                    End If


                Catch ex As Exception
                    Poruka(MLString.ml_string(3334, "GREŠKA - ") & ex.Message)
                End Try
            Else
                ' An empty EAN opens the article search instead. The search form's fields are
                ' preset to the same values that are passed to FindPLU.
                frmFindPLU.nud0.Value = 2
                frmFindPLU.nud1.Value = 3
                frmFindPLU.nud2.Value = 93
                frmFindPLU.nud3.Value = 9
                frmFindPLU.nud4.Value = 96
                frmFindPLU.nud5.Value = 999
                Me.nudIDArtikla.Value = frmFindPLU.FindPLU(2, 3, 93, 0, 9, 96, 999, 0, False, 999, Nothing)
                ' FindPLU returning 0 means nothing was picked, so the form is left as it is.
                If Me.nudIDArtikla.Value = 0 Then Exit Sub
                PostaviArtikl(Me.nudIDArtikla.Value)
                Exit Sub
            End If

        End If
    End Sub

    Private Sub PostaviArtikl(ByVal ID As Int64)

        Try


            Dim dt, dt2 As DataTable
            Dim i As Integer
            ' If no article has this id, Rows(0) throws and the Catch below shows the error.
            dt = SelectResult("Select * From Artikli where ID=" & Me.nudIDArtikla.Value, Nothing, True)
            Me.lblNazivArtikla.Text = dt.Rows(0)("Naziv")

            ' Only Vrsta values 2, 3, 93, 9 and 96 are accepted. Any other type shows a message,
            ' clears the name and sends focus back to the EAN box for a new entry.
            If dt.Rows(0)("Vrsta") <> 2 And dt.Rows(0)("Vrsta") <> 3 And dt.Rows(0)("Vrsta") <> 93 And dt.Rows(0)("Vrsta") <> 9 And dt.Rows(0)("Vrsta") <> 96 Then
                XtraMessageBox.Show(MLString.ml_string(5018, "ODABRANA JE KRIVA VRSTA ARTIKLA !"), MLString.ml_string(5019, "PREGLED MIN KOLIČINA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                lblNazivArtikla.Text = ""
                txtEAN.SelectAll()
                txtEAN.Focus()
                Exit Sub
            End If

            ' Shows the article's main EAN in txtEAN. For example, with rows A (not main) and B
            ' (GlavniEAN true), B is shown. With no main row the first row is used, and with no
            ' EAN rows txtEAN is left unchanged.
            Dim PostojiGlavni As Boolean = False
            dt2 = SelectResult("Select * from EAN where IDArtikla=" & Me.nudIDArtikla.Value, Nothing, True)
            If dt2.Rows.Count > 0 Then
                For i = 0 To dt2.Rows.Count - 1
                    If dt2.Rows(i)("GlavniEAN") = True Then
                        txtEAN.Text = dt2.Rows(i)("EAN")
                        PostojiGlavni = True
                        Exit For
                    Else
                        PostojiGlavni = False
                    End If
                Next
                If PostojiGlavni = False Then
                    txtEAN.Text = dt2.Rows(0)("EAN")
                End If
            End If
            dt2 = Nothing


            dt = Nothing

        Catch ex As Exception
            Poruka(MLString.ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try

    End Sub

    Private Sub txtEAN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.LostFocus
    End Sub

    Private Sub chkSviArtikli_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSviArtikli.CheckedChanged
        ' "All articles" turns off EAN entry and sets the id to 0. Both branches clear the EAN and
        ' the name, so a choice made earlier never carries over.
        If chkSviArtikli.Checked Then
            txtEAN.Enabled = False
            nudIDArtikla.Value = 0
        Else
            txtEAN.Enabled = True
        End If
        txtEAN.Clear()
        lblNazivArtikla.Text = ""
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click

        ' poruka_radim(False, ...) starts the wait message and poruka_radim(True, ...) ends it. It
        ' is ended on both the success path and the error path, and DoEvents lets it draw before
        ' the query runs.
        poruka_radim(False, "", "")
        Application.DoEvents()
        Dim cmm As New SqlClient.SqlCommand("", myConnection)
        cmm.CommandTimeout = 0
        Try

            Dim prms(3) As SqlClient.SqlParameter
            Dim cmd As New SqlClient.SqlCommand
            prms(0) = New SqlClient.SqlParameter("@MT", SqlDbType.Int)
            prms(0).Value = Me.cboMT.SelectedValue
            prms(1) = New SqlClient.SqlParameter("@dateEnd", SqlDbType.DateTime)
            ' The end date is the current moment, so stock is read as of the time the button is
            ' pressed.
            prms(1).Value = Format(DateTime.Now, "yyyy-MM-dd HH:mm:ss")
            prms(2) = New SqlClient.SqlParameter("@IDArtikla", SqlDbType.BigInt)
            ' 0 asks for all articles; otherwise the chosen article's id is sent.
            prms(2).Value = IIf(Me.chkSviArtikli.Checked, 0, Me.nudIDArtikla.Value)
            prms(3) = New SqlClient.SqlParameter("@status", SqlDbType.Int)
            ' Status is 1 when "show all" is checked and 2 otherwise.
            prms(3).Value = IIf(Me.rbPrikaziSve.Checked, 1, 2)


            Dim dt As DataTable = Nothing
            dt = SelectFromSP("PregledMinKolicine", prms, Nothing)

            ' The grid is cleared before it is filled, so pressing the button again replaces the
            ' rows instead of adding to them.
            Me.dgv.Rows.Clear()

            Dim i As Integer
            For i = 0 To dt.Rows.Count - 1

                PodaciGrid(0) = dt.Rows(i)("MT")
                PodaciGrid(1) = dt.Rows(i)("NazivMT")
                PodaciGrid(2) = dt.Rows(i)("OdjelID")
                PodaciGrid(3) = dt.Rows(i)("OdjelNaziv")
                PodaciGrid(4) = dt.Rows(i)("IDArtikla")
                PodaciGrid(5) = dt.Rows(i)("NazivArtikla")
                PodaciGrid(6) = dt.Rows(i)("MinKolicina")
                PodaciGrid(7) = dt.Rows(i)("Stanje")
                PodaciGrid(8) = dt.Rows(i)("Razlika")

                Me.dgv.Rows.Add(PodaciGrid)
                ' DoEvents on every row keeps the window responding while large results are added.
                Application.DoEvents()
            Next
            dgv.Refresh()
            ' Scrolls to the last row once there is more than one. Setting CurrentCell to Nothing
            ' leaves no cell selected.
            If dgv.RowCount > 1 Then
                dgv.FirstDisplayedScrollingRowIndex = dgv.RowCount - 1
            End If
            dgv.CurrentCell = Nothing

            poruka_radim(True, "", "")

        Catch ex As Exception
            ' On an error the wait message is still closed; rows added before the failure stay in
            ' the grid.
            poruka_radim(True, "", "")
            XtraMessageBox.Show(MLString.ml_string(5020, "GREŠKA PRI PRIKAZU MIN KOLIČINA") & vbCrLf & vbCrLf & ex.Message, MLString.ml_string(5021, "MIN KOLIČINE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click

        ' The report reads a table with fixed column types. Each grid cell value is converted to
        ' its column's type when the row is built, and a value that cannot be converted throws
        ' into the Catch at the end.
        Dim dtIspis As New DataTable
        Dim colMT As New DataColumn("MT", GetType(Int32))
        Dim colNazivMT As New DataColumn("NazivMT", GetType(String))
        Dim colOdjelID As New DataColumn("OdjelID", GetType(Int64))
        Dim colOdjeNaziv As New DataColumn("OdjelNaziv", GetType(String))
        Dim colIDArtikla As New DataColumn("IDArtikla", GetType(Int64))
        Dim colNazivArtikla As New DataColumn("NazivArtikla", GetType(String))
        Dim colMinKolicina As New DataColumn("MinKolicina", GetType(Double))
        Dim colStanje As New DataColumn("Stanje", GetType(Double))
        Dim colRazlika As New DataColumn("Razlika", GetType(Double))

        dtIspis.Columns.Add(colMT)
        dtIspis.Columns.Add(colNazivMT)
        dtIspis.Columns.Add(colOdjelID)
        dtIspis.Columns.Add(colOdjeNaziv)
        dtIspis.Columns.Add(colIDArtikla)
        dtIspis.Columns.Add(colNazivArtikla)
        dtIspis.Columns.Add(colMinKolicina)
        dtIspis.Columns.Add(colStanje)
        dtIspis.Columns.Add(colRazlika)

        ' The wait message has its own Try, so a failure there does not stop the printing.
        Try
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception

        End Try

        Try
            Dim rptMinKoli As rptPregledMinKolicina
            Dim dr As DataRow
            Dim i As Integer
            ' The report is built from what the grid shows now, including edited minimums, not
            ' from a new query.
            For i = 0 To Me.dgv.Rows.Count - 1
                dr = dtIspis.NewRow()
                dr("MT") = dgv.Rows(i).Cells("MT").Value
                dr("NazivMT") = dgv.Rows(i).Cells("NazivMT").Value
                dr("OdjelID") = dgv.Rows(i).Cells("OdjelID").Value
                dr("OdjelNaziv") = dgv.Rows(i).Cells("OdjelNaziv").Value
                dr("IDArtikla") = dgv.Rows(i).Cells("IDArtikla").Value
                dr("NazivArtikla") = dgv.Rows(i).Cells("NazivArtikla").Value
                dr("MinKolicina") = dgv.Rows(i).Cells("MinKolicina").Value
                dr("Stanje") = dgv.Rows(i).Cells("Stanje").Value
                dr("Razlika") = dgv.Rows(i).Cells("Razlika").Value
                dtIspis.Rows.Add(dr)
            Next


            rptMinKoli = New rptPregledMinKolicina

            ' The data source is set before the report goes to the viewer and before its
            ' parameters are filled. Each label parameter gets a translated text, with the given
            ' default as fallback.
            rptMinKoli.SetDataSource(dtIspis)
            frmCR.CrystalReportViewer1.ReportSource = rptMinKoli
            rptMinKoli.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
            rptMinKoli.SetParameterValue("mDatum", MLString.ml_string(96, "Datum:"))
            rptMinKoli.SetParameterValue("mNazivArtikla", MLString.ml_string(120, "Naziv artikla"))
            rptMinKoli.SetParameterValue("mMinKolicina", MLString.ml_string(2047, "Min količina"))
            rptMinKoli.SetParameterValue("mStanje", MLString.ml_string(2048, "Stanje"))
            rptMinKoli.SetParameterValue("mRazlika", MLString.ml_string(1512, "Razlika"))

            rptMinKoli.SetParameterValue("NaslovDokumenta", MLString.ml_string(6539, "MINIMALNE KOLIČINE"))

            rptMinKoli.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rptMinKoli.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rptMinKoli.SetParameterValue("Tel", mTelefon)
            rptMinKoli.SetParameterValue("Fax", mFax)
            rptMinKoli.SetParameterValue("Ziro", mZiro)
            rptMinKoli.SetParameterValue("MB", mMB)
            rptMinKoli.SetParameterValue("OIB", mOIB)
            rptMinKoli.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
            rptMinKoli.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
            rptMinKoli.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
            rptMinKoli.SetParameterValue("mMB", MLString.ml_string(3393, "MB:"))
            rptMinKoli.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))
            rptMinKoli.SetParameterValue("MT", cboMT.Text)
            ' The article line reads "SVI ARTIKLI" when all articles are selected; otherwise it
            ' shows the current name label.
            rptMinKoli.SetParameterValue("Artikl", IIf(chkSviArtikli.Checked, MLString.ml_string(420, "SVI ARTIKLI"), Me.lblNazivArtikla.Text))
            rptMinKoli.SetParameterValue("DatumDo", Format(DateTime.Now, "dd.MM.yyyy HH:mm"))

            ' The footer lists the application's major.minor.build version, the computer name, the
            ' user name and the print time.
            rptMinKoli.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(DateTime.Now, "dd.MM.yyyy HH:mm:ss"))

            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")

        Catch ex As Exception
            poruka_radim(True, "", "")
            Poruka(MLString.ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try

    End Sub

    Private mCellPodaci As String
    Private Sub dgv_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgv.CellBeginEdit
        Try
            ' Keeps the cell's old value as text so CellEndEdit can restore it. An empty cell
            ' makes ToString throw; the error is ignored, and mCellPodaci then keeps whatever it
            ' held before.
            mCellPodaci = dgv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString
        Catch ex As Exception

        End Try

    End Sub

    Private Sub dgv_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellEndEdit
        ' myConnection must already be open, or ExecuteNonQuery throws and the Catch restores the
        ' cell.
        Dim cmm As New SqlClient.SqlCommand("", myConnection)
        cmm.CommandTimeout = 0

        ' Only column 6, the minimum quantity, is saved; edits in any other column are not written
        ' to the database.
        If e.ColumnIndex = 6 Then
            ' The old difference is kept so it can be put back if the save fails.
            Dim mRazlika As Object = dgv.Rows(e.RowIndex).Cells("Razlika").Value
            Try

                ' Adding 0 turns the typed text into a number, shown with three decimals. For
                ' example, with stock 12 and a new minimum of 5, the cell shows 5.000 and the
                ' difference becomes 7.000.
                dgv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(0 + dgv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, "#,##0.000")
                dgv.Rows(e.RowIndex).Cells("Razlika").Value = Format(0 + dgv.Rows(e.RowIndex).Cells("Stanje").Value - dgv.Rows(e.RowIndex).Cells("MinKolicina").Value, "#,##0.000")

                ' Deleting before inserting replaces any existing minimum for this cost centre and
                ' article, and leaves only the new row for that pair.
                cmm.CommandText = " DELETE FROM MinKolicine where MT=@MT and IDArtikla=@IDArtikla; " & _
                                  " INSERT INTO MinKolicine (MT,IDArtikla,MinKolicina) Values (@MT,@IDArtikla,@MinKolicina)"
                ' The cost centre comes from the row's MT column, not from the combo as it is now.
                cmm.Parameters.AddWithValue("@MT", dgv.Rows(e.RowIndex).Cells("MT").Value)
                cmm.Parameters.AddWithValue("@IDArtikla", dgv.Rows(e.RowIndex).Cells("IDArtikla").Value)
                ' CDbl turns the formatted text back into a number for the parameter.
                cmm.Parameters.AddWithValue("@MinKolicina", CDbl(dgv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value))
                cmm.ExecuteNonQuery()

            Catch ex As Exception
                ' If the save fails, the old text goes back into the cell: left empty if it was
                ' empty, otherwise shown again with three decimals. The old difference is restored
                ' as well.
                dgv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = If(mCellPodaci = "", mCellPodaci, Format(0 + CDbl(mCellPodaci), "#,##0.000"))
                dgv.Rows(e.RowIndex).Cells("Razlika").Value = mRazlika
            End Try
        End If

    End Sub
End Class
