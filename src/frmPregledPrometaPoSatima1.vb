' Shows, for the entry chosen in cboMT, the sum of payment amounts in each daily window of a date
' range, and can print that table as a report. On load the combo is filled from active MT rows and
' the range defaults to the current month. The show button gets one row per calendar day from the
' database. It then runs one SUM query per day, whose window runs from the first time picker on
' that day to the second time picker on the next day, and binds the collected rows to the grid.
' The print button passes that same grid table to the report, with labels and company details as
' parameters.
Imports System.IO.Ports
Imports System.Math
Imports System.Data
Imports Microsoft.VisualBasic
Public Class frmPregledPrometaPoSatima1
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a shared DevExpress setting, so assigning it here changes the
        ' messages of every DevExpress editor in the process, not only this form's.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
    Private Sub frmPregledPrometaPoSatima1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only rows with Aktivan=1 are offered, and ValueMember makes SelectedValue the MT value
        ' that the show button puts into its per-day query.
        Dim dt As DataTable = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 order by MT", Nothing, True)
        cboMT.DataSource = dt
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' Day 1 and DaysInMonth give the first and last day of the current month, so for a 30-day
        ' month the range runs from day 1 to day 30.
        dtpDatumOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        dtpDatumDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month))
    End Sub
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Dim dtTmp As DataTable
        Dim dc1 As DataColumn
        Dim dc2 As DataColumn
        Dim dc3 As DataColumn
        Dim drRow As DataRow
        Dim dt As DataTable
        Dim dt1 As DataTable
        Dim sSQL As String = ""
        Dim i As Long
        poruka_radim(False, "", "")
        Application.DoEvents()
        dt = Nothing
        Try
            dtTmp = New DataTable("dtTmp")
            dc1 = New DataColumn("DatumOd", GetType(Date))
            dc2 = New DataColumn("DatumDo", GetType(Date))
            dc3 = New DataColumn("Iznos", GetType(Decimal))
            dtTmp.Columns.Add(dc1)
            dtTmp.Columns.Add(dc2)
            dtTmp.Columns.Add(dc3)
            ' The batch walks a table variable from the start date to the end date inclusive, so a
            ' one-day range yields one row and an end before the start yields none, which leaves
            ' the grid empty.
            sSQL = " Declare @Days Table (Datum datetime) " & _
                " Declare @CurrentDate datetime " & _
                " Declare @EndDate datetime " & _
                " Set @CurrentDate = '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "'" & _
                " Set @EndDate = '" & Format(dtpDatumDo.Value, "yyyy-MM-dd") & "'" & _
                " While @CurrentDate <= @EndDate " & _
                " Begin " & _
                " Insert Into @Days Values(@CurrentDate) " & _
                " Set @CurrentDate = DateAdd(d,1,@CurrentDate) " & _
                " End " & _
                " Select * From @Days "
            dt = SelectResult(sSQL, Nothing, True)
            If dt.Rows.Count > 0 Then
                For i = 0 To dt.Rows.Count - 1
                    ' The range includes its start and excludes its end, so with equal start and end
                    ' times a sale stamped exactly on the shared boundary is counted in one day only.
                    sSQL = " SELECT SUM(MPRPlacanja.Iznos) AS Iznos FROM MPRGlava INNER JOIN " & _
                        " MPRPlacanja ON MPRGlava.ID = MPRPlacanja.ID " & _
                        " WHERE MPRGlava.MT = " & cboMT.SelectedValue & _
                        " and MPRGlava.Datum >= '" & Format(dt.Rows(i).Item("Datum"), "yyyy-MM-dd " & Format(dtpDatumOdSat1.Value, "HH:mm:ss")) & _
                        "' AND MPRGlava.Datum < '" & Format(DateAdd(DateInterval.Day, 1, CDate(dt.Rows(i).Item("Datum"))), "yyyy-MM-dd " & Format(dtpDatumOdSat2.Value, "HH:mm:ss")) & "'"
                    ' A SUM with no GROUP BY returns exactly one row, holding NULL when no
                    ' payments match, which is why Rows(0) is read without a count check.
                    dt1 = SelectResult(sSQL, Nothing, True)
                    drRow = dtTmp.NewRow
                    ' The formatted text is converted to Date when it is stored in the typed
                    ' column; with times 08:00:00 and 06:00:00, day D gets DatumOd D 08:00 and
                    ' DatumDo D+1 06:00.
                    drRow.Item("DatumOd") = Format(dt.Rows(i).Item("Datum"), "yyyy-MM-dd " & Format(dtpDatumOdSat1.Value, "HH:mm:ss"))
                    drRow.Item("DatumDo") = Format(DateAdd(DateInterval.Day, 1, CDate(dt.Rows(i).Item("Datum"))), "yyyy-MM-dd " & Format(dtpDatumOdSat2.Value, "HH:mm:ss"))
                    If IsDBNull(dt1.Rows(0).Item("Iznos")) Then
                        drRow.Item("Iznos") = 0
                    Else
                        drRow.Item("Iznos") = dt1.Rows(0).Item("Iznos")
                    End If
                    dtTmp.Rows.Add(drRow)
                Next
            End If
            dgvPregledPoSatima1.DataSource = dtTmp
            poruka_radim(True, "", "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            ' i starts at 0 and tracks the row being processed, so a failure inside the loop
            ' reports that day's start time; if the day query itself failed, dt is Nothing and
            ' only the message is shown.
            If dt IsNot Nothing AndAlso i >= 0 AndAlso i < dt.Rows.Count Then
                MsgBox(ex.Message & " " & Format(dt.Rows(i).Item("Datum"), "yyyy-MM-dd " & Format(dtpDatumOdSat1.Value, "HH:mm:ss")))
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        ' A failure in these two calls is swallowed, so building the report still goes ahead.
        Try
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception
        End Try
        Dim rpt As rptPregledPrometaPoSatu1
        Try
            rpt = New rptPregledPrometaPoSatu1
            ' The report binds to the table the grid currently shows, which is the one built by
            ' the last show click.
            rpt.SetDataSource(dgvPregledPoSatima1.DataSource)
            frmCR.CrystalReportViewer1.ReportSource = rpt
            rpt.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            rpt.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            rpt.SetParameterValue("mOdDatuma", ml_string(6636, "Od datuma"))
            rpt.SetParameterValue("mDoDatuma", ml_string(6637, "Do datuma"))
            rpt.SetParameterValue("mIznos", ml_string(633, "Iznos"))
            rpt.SetParameterValue("mUkupno", ml_string(2220, "Ukupno:"))
            rpt.SetParameterValue("NaslovDokumenta", ml_string(6638, "PREGLED PRODAJE PO SATIMA"))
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
            rpt.SetParameterValue("MT", cboMT.Text)
            rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            ' Only the picker dates reach the report, not the hour pickers, so the printed period
            ' shows whole days while each row carries its full window.
            rpt.SetParameterValue("DatumOd", dtpDatumOd.Value)
            rpt.SetParameterValue("DatumDo", dtpDatumDo.Value)
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
