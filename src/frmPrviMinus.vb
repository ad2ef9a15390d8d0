' Lets the user pick an active cost centre, a date range and an article kind, runs the
' PrviMinMaxMin stored procedure and shows its rows in the grid, then prints those rows as a
' Crystal report. The three private fields are written on load and after each successful query,
' and the print handler reads them, so the report header describes the rows on screen rather than
' whatever the controls show now.
Imports System.Data.SqlClient
Public Class frmPrviMinus

    ''' <summary>
    ''' Snapshot of the cost-centre text and dates behind the grid's current rows, read only by the
    ''' print handler.
    ''' </summary>
    Private mUcitaniMT As String = ""
    Private mUcitanDatumOd As Date
    Private mUcitanDatumDo As Date

    Private Sub frmPrviMinus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dt As DataTable

        dt = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 order by MT", Nothing, True)
        cboMT.DataSource = dt
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        ' Preselects the cost centre saved under the Bratenex/OM/DefMT setting, read as a number
        ' with "0" when nothing is stored.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        dtpDatumOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        ' The range ends on the month's last day, so in a 30-day month DaysInMonth gives 30 and
        ' the range runs from the 1st to the 30th.
        dtpDatumDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, (Date.DaysInMonth(Date.Now.Year, Date.Now.Month))) + " 23:59:59"
        ' Seeds the snapshot from the defaults so printing before any query still has header
        ' values.
        mUcitaniMT = cboMT.Text
        mUcitanDatumOd = dtpDatumOd.Value
        mUcitanDatumDo = dtpDatumDo.Value

    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click

        Me.Close()
    End Sub

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Dim r As DataTable = Nothing

        Dim datum As Date
        Dim StrSql As String = ""
        Dim Kolicina As Decimal = 0
        Dim dokument As String
        Dim Iznos As Decimal = 0
        Dim nStr As Object() = New Object(4) {}
        Dim rdg As DataTable = Nothing
        Dim NazivArtikla As String = ""

        Dim ukupnaKolicina As Decimal = 0

        ' Rows are removed from the last index down so each removal leaves the remaining indexes
        ' valid.
        For i As Integer = dgv.Rows.Count - 1 To 0 Step -1

            dgv.Rows.Remove(dgv.Rows(i))
        Next

        ' Lets the cleared grid and the progress bar repaint before the blocking database call.
        My.Application.DoEvents()
        Me.ProgressBar1.Visible = True

        datum = dtpDatumOd.Value
        dokument = ""

        Dim Ds As DataTable = Nothing
        Dim TV As DataTable = New DataTable    'objekt za sastavljanje tabele-------
        Dim C1 As DataColumn
        Dim C2 As DataColumn
        Dim C3 As DataColumn
        Dim C4 As DataColumn
        C1 = New DataColumn("Naziv", GetType(String))
        C2 = New DataColumn("Datum", GetType(Date))
        C3 = New DataColumn("Dokument", GetType(String))
        C4 = New DataColumn("Kolicina", GetType(Decimal))
        TV.Columns.Add(C1)
        TV.Columns.Add(C2)
        TV.Columns.Add(C3)
        TV.Columns.Add(C4)

        Try
            Dim sqlPar(6) As SqlParameter
            Dim cmd As SqlCommand = New SqlCommand

            sqlPar(0) = New SqlParameter("@MT", SqlDbType.Int)
            sqlPar(0).Value = cboMT.SelectedValue

            sqlPar(1) = New SqlParameter("@dateStart", SqlDbType.DateTime)
            ' Both bounds are sent as whole-day strings, so any time on the pickers is dropped,
            ' e.g. a start of 14:15 goes out as 00:00:00 and an end of 08:00 as 23:59:59.
            sqlPar(1).Value = Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00")
            sqlPar(2) = New SqlParameter("@dateEnd", SqlDbType.DateTime)
            sqlPar(2).Value = Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59")

            sqlPar(3) = New SqlParameter("@VrstaSkladista", SqlDbType.NVarChar)
            sqlPar(3).Value = "U"

            sqlPar(4) = New SqlParameter("@IDArtikla", SqlDbType.BigInt)
            sqlPar(4).Value = 0

            sqlPar(5) = New SqlParameter("@odjel", SqlDbType.BigInt)
            sqlPar(5).Value = 0
            sqlPar(6) = New SqlParameter("@VrstaArt", SqlDbType.Int)
            ' 1 when rbHrana is checked, 2 when rbPice is, otherwise 0.
            sqlPar(6).Value = If(rbHrana.Checked, 1, If(rbPice.Checked, 2, 0))

            Dim dtArt As DataTable = Nothing

            ' The procedure's result table is bound to the grid as is, so its columns decide what
            ' the grid and the report show.
            dtArt = SelectFromSP("PrviMinMaxMin", sqlPar, Nothing)
            dgv.DataSource = dtArt
            ' The snapshot is updated only after the query succeeds, so a failure keeps the values
            ' of the previous load.
            mUcitaniMT = cboMT.Text
            mUcitanDatumOd = dtpDatumOd.Value
            mUcitanDatumDo = dtpDatumDo.Value
            Me.ProgressBar1.Visible = False

        Catch ex As Exception
            ' On failure the grid stays empty from the clearing above, and the message shows the
            ' exception text.
            Me.ProgressBar1.Visible = False

            CMessageBox.Show(ex.Message, ml_string(3382, "GREŠKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try

    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Dim rpt As New rptPregledPrvogMinusa

        ' Rows come from the last loaded query, and the cost centre and dates below are the ones
        ' that query used.
        rpt.SetDataSource(dgv.DataSource)

        ' The report is attached to the shared viewer form before its parameters are set, and the
        ' form is shown last.
        frmCR.CrystalReportViewer1.ReportSource = rpt
        rpt.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
        rpt.SetParameterValue("mPeriod", ml_string(417, "Period:"))
        rpt.SetParameterValue("mNazivArtikla", ml_string(120, "Naziv artikla"))
        rpt.SetParameterValue("mDokument", ml_string(1484, "Dokument"))
        rpt.SetParameterValue("mMaxMinus", ml_string(6764, "Maksimalni minus"))

        rpt.SetParameterValue("NaslovDokumenta", ml_string(6641, "PREGLED PRVOG ODLASKA U MINUS"))
        rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
        rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
        rpt.SetParameterValue("Tel", mTelefon)
        rpt.SetParameterValue("Fax", mFax)
        rpt.SetParameterValue("Ziro", mZiro)
        rpt.SetParameterValue("MB", mOIB)
        rpt.SetParameterValue("mTel", ml_string(89, "Telefon:"))
        rpt.SetParameterValue("mFax", ml_string(23, "Fax:"))
        rpt.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
        rpt.SetParameterValue("mMB", ml_string(15, "OIB:"))
        rpt.SetParameterValue("MT", mUcitaniMT)
        ' Footer built from the major, minor and build version numbers, the machine name, the user
        ' name and the current time.
        rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & _
                                CStr(My.Application.Info.Version.Major) & "." & _
                                 CStr(My.Application.Info.Version.Minor) & "." & _
                                CStr(My.Application.Info.Version.Build) & ", " & _
                                  My.Computer.Name & ", " & _
                                My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
        ' The dates come from the snapshot, not the pickers, so changing the pickers after loading
        ' does not change the printed period.
        rpt.SetParameterValue("DatumOd", mUcitanDatumOd)
        rpt.SetParameterValue("DatumDo", mUcitanDatumDo)

        frmCR.WindowState = FormWindowState.Maximized
        frmCR.Show()
    End Sub

End Class
