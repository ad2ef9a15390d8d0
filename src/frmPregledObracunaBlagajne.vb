' Shows a cash-register settlement summary for one cost centre (MT) and one Brivovik entry, or all
' of them (-1), over a date range, and prints it through a Crystal report. Loading the form fills
' cboMT, whose value change refills cboKasa. btn_prikaz_Click runs one of two stored procedures,
' keeps the result in _podaci and binds it to the grid. sredi_grid then aligns columns and, for
' the "all" choice, adds an editable payment column and a computed difference column filled from
' uplate_utrska, which CellEndEdit keeps up to date. btnIspis prints from the grid through a temp
' table, while Button1 prints from _podaci.
Imports System.Data.SqlClient

Public Class frmPregledObracunaBlagajne
    ''' <summary>
    ''' Last result of btn_prikaz_Click; stays Nothing until the first display, which Button1 checks
    ''' before printing.
    ''' </summary>
    Dim _podaci As DataTable

    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a shared DevExpress setting, so this swaps the localizer for every
        ' DevExpress editor in the process, not only this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    ''' <summary>
    ''' Order matters here: cboMT must be bound and its ValueMember set before cboKasa can be
    ''' filled, and the dates are set after that.
    ''' </summary>
    Private Sub frmPregledObracunaBlagajne_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ''''''''''''''''''''''''''''''''''''''
        'Napuni cbo sa mt
        ''''''''''''''''''''''''''''''''''''''
        Dim mtcbo As DataTable = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 order by MT", Nothing, True)
        cboMT.DataSource = mtcbo
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' Called directly because binding can raise SelectedValueChanged before ValueMember is
        ' set, when SelectedValue is not yet an MT code; the handler's catch ignores that call, so
        ' this call makes sure cboKasa is filled from the first MT.
        cboMT_SelectedValueChanged(cboMT, EventArgs.Empty)

        ''''''''''''''''''''''''''''''''''''''''
        'Postavi datume
        ''''''''''''''''''''''''''''''''''''''''
        dtpDatumOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        dtpDatumDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month))

        ''''''''''''''''''''''''''''''''''''''''
        'Promijeni boju grida
        ''''''''''''''''''''''''''''''''''''''''
        DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(255, 224, 192)


    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus

    End Sub

    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown

    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus

    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    Private Sub cboMT_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedValueChanged
        Try
            ' The first row, with value -1, means all Brivovik; btn_prikaz_Click and sredi_grid
            ' test for -1. The MT value is joined into the SQL text, and if that fails, the catch
            ' leaves cboKasa as it was.
            Dim kasecbo As DataTable = SelectResult("Select -1 as BrBrivovik, ' SVE BRIVOVIK' as NazivBrivovik union all select BrBrivovik, NazivBrivovik from Brivovik where MT=" & cboMT.SelectedValue & " order by BrBrivovik", Nothing, True)
            cboKasa.DataSource = kasecbo
            cboKasa.DisplayMember = "NazivBrivovik"
            cboKasa.ValueMember = "BrBrivovik"
            ' Only reached after a successful fill, so cboKasa stays as it was if the query fails.
            cboKasa.Enabled = True

        Catch ex As Exception

        End Try
    End Sub

    Private Sub cboKasa_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKasa.GotFocus

    End Sub

    Private Sub cboKasa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKasa.LostFocus

    End Sub

    Private Sub cboKasa_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKasa.SelectedIndexChanged

    End Sub
    'Ispis
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Dim cmd2 As New SqlCommand("", myConnection)
        Dim i, j, n As Integer
        Dim polje As String
        Dim insert As String
        Dim upit As String
        Dim ispis As DataTable

        ' n is the index of the last grid column. Columns 0 and 1 go to z and datum, and columns
        ' 2..n go to the letter columns, so n above 15 would need more than the 14 letters A to N.
        n = DataGridView1.Columns.Count - 1
        If n > 15 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Previše različitih stopa. " & Chr(10) & "Ispis nije moguć !", "Greška", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' kreira privremnu tabelu
        polje = "z int,datum datetime "
        insert = "z ,datum"
        ' Character codes 65 to 78 give the 14 decimal columns A to N, which match the report
        ' parameters of the same names set below.
        For j = 65 To 78
            polje = polje + "," & Chr(j).ToString & " decimal(18,2) "
            insert = insert + "," + Chr(j).ToString
        Next

        ' #ispis is a session temp table on myConnection, so it is created once per print and
        ' dropped in the Finally block.
        cmd2.CommandText = "create table #ispis (" + polje + ")"
        cmd2.ExecuteNonQuery()
        Try

        ' puni ispis
        upit = ""
        ' Builds and runs one INSERT per grid row, always with 16 values: z, datum and the 14
        ' letters.
        For i = 0 To DataGridView1.RowCount - 1
            upit = "insert into #ispis (" + insert + ") values ("
            For j = 0 To 1
                If j = 1 Then
                    upit = upit + "'" + Format(DataGridView1.Rows(i).Cells(j).Value, "yyyy-MM-dd") + "'"
                Else
                    ' Column 0 is written as a bare number, with any comma changed to a dot so SQL
                    ' reads it as a decimal.
                    upit = upit + Replace(DataGridView1.Rows(i).Cells(j).Value, ",", ".")
                End If
                upit = upit & ","
            Next
            ' puni tabelu s podacima
            For j = n To 2 Step -1
                If j = 1 Then
                    upit = upit + "'" + Format(DataGridView1.Rows(i).Cells(j).Value, "yyyy-MM-dd") + "'" + ","
                Else
                    ' Formatted with two decimals, and the locale's comma is changed to a dot so
                    ' SQL Server parses the number.
                    upit = upit + Replace(Format(0 + DataGridView1.Rows(i).Cells(j).Value, "###0.00"), ",", ".") + ","
                End If
            Next

            ' Fills the unused letters with null. With n = 5 this adds 10 nulls, so 2 + 4 + 10 =
            ' 16 values match the 16 columns.
            For j = n + 1 To 15
                upit = upit + "null,"
            Next
            ' Removes the trailing comma left by the last value before closing the list.
            upit = Mid(upit, 1, Len(upit) - 1) + ")"
            cmd2.CommandText = upit
            cmd2.ExecuteNonQuery()

        Next
        ispis = SelectResult("select * from #ispis", Nothing, True)

        Finally
        ' Runs even if an insert fails, so #ispis does not linger on the connection and the next
        ' print can create it again.
        cmd2.CommandText = "drop table #ispis"
        cmd2.ExecuteNonQuery()
        End Try

        ' vrtim Crystal report 
        Try
            Dim rptInfo As New SmartOffice.rpt_pregled_obracuna
            rptInfo.SetDataSource(ispis)
            ' postavljam parametere - stope
            frmCR.CrystalReportViewer1.ReportSource = rptInfo
            Dim x As Integer
            x = 65
            ' Uses the same reverse order as the data loop, so parameter A gets the header of
            ' column n and each label matches its data column.
            For j = n To 2 Step -1
                rptInfo.SetParameterValue(Chr(x), DataGridView1.Columns(j).HeaderText)
                x += 1
            Next
            ' očisti ostale parametere
            For j = n + 1 To 15
                rptInfo.SetParameterValue(Chr(x), "")
                x = x + 1
            Next

            ' postavi ostale parametre
            rptInfo.SetParameterValue("mPeriod", MLString.ml_string(417, "Period:"))
            rptInfo.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
            rptInfo.SetParameterValue("mNaplatnoMjesto", MLString.ml_string(6401, "Naplatno mjesto - kasa:"))
            rptInfo.SetParameterValue("NaslovDokumenta", MLString.ml_string(5047, "PREGLED OBRAČUNA S BLAGAJNE"))
            rptInfo.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rptInfo.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rptInfo.SetParameterValue("Tel", mTelefon)
            rptInfo.SetParameterValue("Fax", mFax)
            rptInfo.SetParameterValue("Ziro", mZiro)
            rptInfo.SetParameterValue("MB", mMB)
            rptInfo.SetParameterValue("OIB", mOIB)
            rptInfo.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
            rptInfo.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
            rptInfo.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
            rptInfo.SetParameterValue("mMB", MLString.ml_string(3393, "MB:"))
            rptInfo.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))
            rptInfo.SetParameterValue("DatumOd", dtpDatumOd.Value)
            rptInfo.SetParameterValue("DatumDo", dtpDatumDo.Value)
            rptInfo.SetParameterValue("MT", cboMT.Text)
            rptInfo.SetParameterValue("Kasa", cboKasa.Text)
            If rbSrepkom.Checked Then
                rptInfo.SetParameterValue("VrstaIspisa", MLString.ml_string(2303, "Pregled s reprezentacijom"))
            Else
                rptInfo.SetParameterValue("VrstaIspisa", MLString.ml_string(2302, "Pregled bez reprezentacije"))
            End If
            ' Footer text with the application version, machine name, user name and print time.
            rptInfo.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            frmCR.WindowState = FormWindowState.Maximized

            frmCR.Show()

        Catch ex As Exception
            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Greška", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub dtpDatumOd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatumOd.ValueChanged

    End Sub

    Private Sub btn_prikaz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_prikaz.Click

        ' Called with False here and with True when loading ends, bracketing the whole load.
        poruka_radim(False, "", "")

        ' obriši kolone uplacen i razlike ako postoje
        Try
            Me.DataGridView1.Columns.Remove("uplaceno")
            Me.DataGridView1.Columns.Remove("razlika")
        Catch ex As Exception
        End Try

        ' konekcija na bazu, napumni podatke s procedurom i prikzi u gridview
        Dim mysqlparams(4) As SqlParameter
        mysqlparams(0) = New SqlParameter("@mt", SqlDbType.VarChar)
        mysqlparams(0).Value = cboMT.SelectedValue.ToString()
        mysqlparams(1) = New SqlParameter("@datum_od", SqlDbType.DateTime)
        ' The start is midnight and the end is 23:59:59, so the whole last day is included.
        mysqlparams(1).Value = Format(Me.dtpDatumOd.Value, "yyyy-MM-dd 00:00:00")
        mysqlparams(2) = New SqlParameter("@datum_do", SqlDbType.DateTime)
        mysqlparams(2).Value = Format(Me.dtpDatumDo.Value, "yyyy-MM-dd 23:59:59")
        mysqlparams(3) = New SqlParameter("@kasa", SqlDbType.Int)
        mysqlparams(3).Value = cboKasa.SelectedValue
        ' 18.03.2013  dodana mogućnost za ispis s reprezentacijom
        mysqlparams(4) = New SqlParameter("@bez_repke", SqlDbType.Int)
        ' @bez_repke is 1 when rbBezRepke is checked and 0 otherwise.
        mysqlparams(4).Value = IIf(rbBezRepke.Checked, 1, 0)
        ' chk_hrana_pice chooses the stored procedure; both get the same five parameters.
        If chk_hrana_pice.Checked Then
            _podaci = SelectFromSP("pregled_obracuna_s_kasa_hrana_pice", mysqlparams, Nothing)
        Else
            _podaci = SelectFromSP("pregled_obracuna_s_kasa", mysqlparams, Nothing)
        End If

        DataGridView1.DataSource = _podaci

        ' obrada grid-a sve brivovik =-1, oduzmem uplacen i razliku 
        sredi_grid()

        ' sakri kolonu s datumom
        Try
            If cboKasa.SelectedValue = -1 Then
                Me.DataGridView1.Columns(0).Visible = False
            Else
                Me.DataGridView1.Columns(0).Visible = True
            End If
            ' 18.03.2013 ne sakrivam dat
            If chk_hrana_pice.Checked Then
                Me.DataGridView1.Columns(0).Visible = False
            Else
                Me.DataGridView1.Columns(0).Visible = True
            End If

        Catch ex As Exception

        End Try

        poruka_radim(True, "", "")
        DataGridView1.ClearSelection()
    End Sub

    ' namjesti format grida i za sve brivovik dodaj mogućnost unosa uplate, odnosno, prenosa uplate novog dana
    Public Sub sredi_grid()
        ' ispravi izgled stoga
        For i As Integer = 0 To DataGridView1.Columns.Count - 1
            ' Columns 0 and 1 are centred, and every value column after them is right-aligned.
            If i > 1 Then
                DataGridView1.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Else
                DataGridView1.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End If
        Next

        ' za sve brivovik dozvoli unos
        If cboKasa.SelectedValue = -1 Then
            ' dodaj kolone za unos
            DataGridView1.Columns.Add("uplaceno", "Uplaćeno")
            DataGridView1.Columns.Add("razlika", "Razlika")
            ' Both DisplayIndex values are set to the last position in turn, so uplaceno ends
            ' second to last and razlika last. Added in that order, razlika also directly follows
            ' uplaceno in Columns, which CellEndEdit relies on.
            DataGridView1.Columns("uplaceno").DisplayIndex = DataGridView1.Columns.Count - 1
            DataGridView1.Columns("razlika").DisplayIndex = DataGridView1.Columns.Count - 1
            DataGridView1.Columns("uplaceno").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridView1.Columns("razlika").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridView1.Columns("uplaceno").ReadOnly = False
            DataGridView1.Columns("razlika").ReadOnly = True

            ' napuni uplaceno s dodatnom tabelom ako već postoji
            Dim myuplate As DataTable = Nothing
            Dim i As Integer
            Dim z As Decimal
            For i = 0 To DataGridView1.Rows.Count - 1

                z = 0
                ' One query per grid row; it reads the active (deleted=0) payment for that row's
                ' date and MT, and only the first row returned is used.
                myuplate = SelectResult("select uplaceno from uplate_utrska where deleted=0 and datum='" & Format(DataGridView1.Rows(i).Cells("dat").Value, "yyyy-MM-dd") & "' and mt=" & cboMT.SelectedValue, Nothing, True)

                If myuplate.Rows.Count > 0 Then
                    DataGridView1.Rows(i).Cells("uplaceno").Value = Format(myuplate.Rows(0)("uplaceno"), "#,##0.00")
                    Try
                        ' virmani is optional; if the column is missing or its value does not
                        ' convert, z stays 0.
                        z = DataGridView1.Rows(i).Cells("virmani").Value
                    Catch ex As Exception

                    End Try
                    ' razlika = brutto - virmani - uplaceno; for example 1000 - 200 - 750 gives
                    ' 50.00.
                    DataGridView1.Rows(i).Cells("razlika").Value = Format(DataGridView1.Rows(i).Cells("brutto").Value - z - myuplate.Rows(0)("uplaceno"), "#,##0.00")
                Else
                    DataGridView1.Rows(i).Cells("uplaceno").Value = Format(0, "#,##0.00")
                    Try
                        z = DataGridView1.Rows(i).Cells("virmani").Value
                    Catch ex As Exception

                    End Try
                    ' With no stored payment, razlika is just brutto less virmani.
                    DataGridView1.Rows(i).Cells("razlika").Value = Format(DataGridView1.Rows(i).Cells("brutto").Value - z, "#,##0.00")
                End If

            Next


        End If

    End Sub

    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit

        ' na promjenu red updatiraj
        Try
            ' Any edited cell is reformatted in place to "#,##0.00" before the difference is
            ' worked out.
            DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(0 + DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, "#,##0.00")
            ' The difference is recomputed from brutto less transfers and the just-entered amount, which was
            ' reformatted to "#,##0.00" on the line above.
            Dim z As Decimal = 0
            Try
                z = DataGridView1.Rows(e.RowIndex).Cells("virmani").Value
            Catch
            End Try
            ' Writes to the column just after the edited one, which for uplaceno is razlika, given
            ' the order in which sredi_grid added them.
            DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex + 1).Value = Format(0 + DataGridView1.Rows(e.RowIndex).Cells("brutto").Value - z - DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, "#,##0.00")
            ' snimi uplatu
            Dim myinsertcmd As New SqlCommand("", myConnection)
            ' Marks earlier rows for this MT and date as deleted, then inserts the new amount, so
            ' the sredi_grid lookup finds just one active payment per MT and date.
            myinsertcmd.CommandText = "update uplate_utrska set deleted=1 where mt=@mt and datum=@datum; " & _
                "insert into uplate_utrska (mt,datum,uplaceno,user_unosa,datum_unosa,deleted ) " & _
                "values (@mt,@datum,@uplaceno,@user_unosa,getdate(),0)"
            myinsertcmd.Parameters.AddWithValue("@mt", cboMT.SelectedValue)
            myinsertcmd.Parameters.AddWithValue("@datum", Format(DataGridView1.Rows(e.RowIndex).Cells("dat").Value, "yyyy-MM-dd"))
            ' The amount goes in as text with a dot as decimal separator and two decimals.
            myinsertcmd.Parameters.AddWithValue("@uplaceno", Replace(Format(0 + DataGridView1.Rows(e.RowIndex).Cells("uplaceno").Value, "###.00"), ",", "."))
            myinsertcmd.Parameters.AddWithValue("@user_unosa", gUserID)
            myinsertcmd.ExecuteNonQuery()


        Catch ex As Exception
            ' Errors are shown only when uplaceno was edited; failures from other columns pass
            ' silently.
            If DataGridView1.Columns(e.ColumnIndex).Name = "uplaceno" Then DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Greška", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Needs btn_prikaz_Click to have run first; otherwise the click does nothing.
        If _podaci Is Nothing Then Exit Sub
        Dim j As Integer
        j = _podaci.Columns.Count - 1
        ' Same 15-column limit as btnIspis, so the data fits the letter parameters A to N.
        If j > 15 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Previše različitih stopa. " & Chr(10) & "Ispis nije moguć !", "Greška", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim rptInfo As SmartOffice.rpt_pregled_obracuna
        ' Builds the report from _podaci rather than the grid, so the grid-only uplaceno and
        ' razlika columns are not included.
        rptInfo = ispis_obracuna_s_blagajne(_podaci, dtpDatumOd.Value, dtpDatumDo.Value, cboMT.Text, cboKasa.Text, rbSrepkom.Checked)
        frmCR.CrystalReportViewer1.ReportSource = rptInfo

        frmCR.WindowState = FormWindowState.Maximized
        frmCR.Show()
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub
End Class
