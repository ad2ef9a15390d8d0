''' <summary>
''' Shows payment totals for one MT or for all of them over a date range, and prints them as a
''' Crystal report. Load fills the MT combo and sets the range to the current month.
''' btnPrikazi_Click builds two SQL queries from the combo and the date pickers. It binds totals per
''' payment type to dgvFinPregled and a per-day breakdown to dgvFinPregled2, then records the
''' selection in the mIspis fields. btnIspis_Click reads both grids' data sources and those fields,
''' so a print reflects the last Show rather than the current control values, and poruka_radim is
''' called with False before and True after each long step.
''' </summary>
Public Class frmPregledFin2
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' mIspisMT, mIspisOd and mIspisDo hold the MT caption and range that belong to the data in the
    ''' grids. They are set on Load and after each successful Show, and only btnIspis_Click reads
    ''' them, for the report header.
    ''' </summary>
    Private mIspisMT As String = ""
    Private mIspisOd As Date
    Private mIspisDo As Date
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a static DevExpress setting, so this assignment changes editor
        ' strings for every DevExpress control in the process, not only this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

    Private Sub frmPregledFin2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim tblRadJedUlaz As DataTable
        ' The UNION adds a pseudo-row with MT 0 for the "all" choice. UNION removes duplicates, so
        ' the constant row produced once per MT row collapses to a single entry. If MT has no
        ' rows, the "all" entry is missing too. ORDER BY MT puts 0 ahead of any positive MT.
        tblRadJedUlaz = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT 0 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT order by MT", Nothing, True)
        cboMT.DataSource = tblRadJedUlaz
        cboMT.DisplayMember = "NazivMT"
        ' With this ValueMember, SelectedValue is the numeric MT that btnPrikazi_Click compares
        ' with 0 and splices into its queries.
        cboMT.ValueMember = "MT"

        ' The default range is the whole current month. For a 30-day month, DaysInMonth returns
        ' 30, so dtpDo lands on the 30th.
        dtpOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        dtpDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month))
        ' These captured values let a print made before any Show still fill the header with the
        ' combo's initial caption and the default month.
        mIspisMT = cboMT.Text
        mIspisOd = dtpOd.Value
        mIspisDo = dtpDo.Value
    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click

        Try
            ' This Try only raises the busy indicator, and a failure there is swallowed so
            ' printing still goes ahead. DoEvents lets the indicator paint before the report work
            ' blocks the UI thread.
            poruka_radim(False, "", "")
            System.Windows.Forms.Application.DoEvents()

        Catch ex As Exception

        End Try

        Try
            Dim rpt As New rptPregledFin2
            ' Both grids are filled only by btnPrikazi_Click. The data printed is from the last
            ' Show, and MT, DatumOd and DatumDo below are the values that Show used.
            rpt.SetDataSource(dgvFinPregled.DataSource)
            ' The subreport name must match the one defined inside rptPregledFin2, and it receives
            ' the typed per-day table.
            rpt.Subreports("subrptFinPoDanima").SetDataSource(dgvFinPregled2.DataSource)

            ' The old report is disposed only after the viewer points at the new one, so the
            ' viewer never holds a disposed report and each print releases the previous report.
            Dim stariRpt As IDisposable = TryCast(frmCR.CrystalReportViewer1.ReportSource, IDisposable)
            frmCR.CrystalReportViewer1.ReportSource = rpt
            If stariRpt IsNot Nothing Then stariRpt.Dispose()

            ' Caption parameters go through ml_string with an id and a default text.
            rpt.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            rpt.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            rpt.SetParameterValue("mVrstaPlacanja", ml_string(1977, "Vrsta plaćanja"))
            rpt.SetParameterValue("mIznos", ml_string(633, "Iznos"))
            rpt.SetParameterValue("NaslovDokumenta", ml_string(5061, "FINANCIJSKI PREGLED REALIZACIJE"))
            ' The subreport heading parameter is passed as an empty string.
            rpt.SetParameterValue("mRekapitulacijaPoDanima", "")

            ' The company header comes from module-level values shared with the rest of the
            ' program.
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

            ' Footer format: the caption, then major.minor.build of the running assembly, the
            ' machine name, the user name and the current time as dd.MM.yyyy HH:mm:ss, joined by
            ' commas.
            rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now(), "dd.MM.yyyy HH:mm:ss"))

            rpt.SetParameterValue("MT", mIspisMT)
            rpt.SetParameterValue("DatumOd", mIspisOd)
            rpt.SetParameterValue("DatumDo", mIspisDo)

            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")

        Catch ex As Exception
            ' On any failure the indicator is lowered first, then the raw exception text is shown.
            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, ml_string(4989, "Financijski pregled realizacije"), MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try
    End Sub

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click

        Dim sSQL As String = ""

        Try
            poruka_radim(False, "", "")
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception

        End Try


        Try
            ' SelectedValue 0 is the "all" pseudo-row from Load. That branch drops the MT filter,
            ' and Aktivan = 1 still excludes inactive MTs. The other branch adds an MT equality
            ' filter to both halves.
            If cboMT.SelectedValue = 0 Then
                ' Retail payments are summed per payment type, plus one wholesale row. The bounds
                ' run from midnight of dtpOd's day to 23:59:59 of dtpDo's day, so the end day
                ' counts whatever time the picker holds. Only wholesale documents with
                ' Zakljuceno=1 and storno=0 count. Each item adds
                ' Kolicina*(VPC-RabatIznos+PDVIznos), for example 2*(10-1+2.25)=22.50. That half
                ' has no GROUP BY, so it always yields one row, with a NULL amount when nothing
                ' matches.
                sSQL = " SELECT VrstePlacanja.Naziv as NazivPlacanja, SUM(MPRPlacanja.Iznos) AS IznosPlacanja " & _
                " FROM MPRGlava" & _
                " INNER JOIN  MPRPlacanja ON MPRGlava.ID = MPRPlacanja.ID  " & _
                " INNER JOIN  VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID  " & _
                " INNER JOIN MT on MPRGlava.MT=MT.MT " & _
                " WHERE MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                " and MT.Aktivan = 1 " & _
                " GROUP BY VrstePlacanja.Naziv" & _
                " UNION ALL" & _
                " Select 'PRIJENOS VELEPRODAJA' as NazivPlacanja," & _
                " SUM(VprStavke.Kolicina*(VprStavke.VPC-VprStavke.RabatIznos+VprStavke.PDVIznos)) AS IznosPlacanja" & _
                " FROM VprGlava" & _
                " INNER JOIN  VprStavke ON VprGlava.ID = VprStavke.ID" & _
                " INNER JOIN MT on VprGlava.MT=MT.MT" & _
                " WHERE VPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                " and VPRGlava.Zakljuceno=1 and VPRGlava.storno=0" & _
                " and MT.Aktivan = 1 "

            Else

                ' This builds the same two-part summary as the "all" branch, with both halves
                ' limited to the selected MT.
                sSQL = " SELECT VrstePlacanja.Naziv as NazivPlacanja, SUM(MPRPlacanja.Iznos) AS IznosPlacanja " & _
                " FROM MPRGlava" & _
                " INNER JOIN  MPRPlacanja ON MPRGlava.ID = MPRPlacanja.ID  " & _
                " INNER JOIN  VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID  " & _
                " INNER JOIN MT on MPRGlava.MT=MT.MT " & _
                " WHERE MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                " and MT.Aktivan = 1 " & _
                " AND MPRGlava.MT=" & cboMT.SelectedValue & _
                " GROUP BY VrstePlacanja.Naziv" & _
                " UNION ALL" & _
                " Select 'PRIJENOS VELEPRODAJA' as NazivPlacanja," & _
                " SUM(VPRStavke.Kolicina*(VPRStavke.VPC-VPRStavke.RabatIznos+VPRStavke.PDVIznos)) AS IznosPlacanja" & _
                " FROM VPRGlava" & _
                " INNER JOIN  VPRStavke ON VPRGlava.ID = VPRStavke.ID" & _
                " INNER JOIN MT on VPRGlava.MT=MT.MT" & _
                " WHERE VPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                " and VPRGlava.Zakljuceno=1 and VPRGlava.storno=0" & _
                " and MT.Aktivan = 1 " & _
                " AND VPRGlava.MT=" & cboMT.SelectedValue
            End If

            Dim tblFinPregled As DataTable
            tblFinPregled = SelectResult(sSQL, Nothing, True)

            ' The NULL wholesale amount from an empty period reaches this grid unchanged.
            dgvFinPregled.DataSource = tblFinPregled

            '======PO DANIMA=======
            If cboMT.SelectedValue = 0 Then

                ' The inner query groups by the full Datum, date and time, but outputs CONVERT
                ' style 120 cut to 10 characters, which is yyyy-mm-dd. The outer query groups
                ' again by that string, so same-day rows merge. For example, cash of 100 at 09:00
                ' and 50 at 14:00 become one row of 150. The wholesale half is grouped by Datum,
                ' so days without wholesale give no row.
                sSQL = " Select a.datum, a.NazivPlacanja,sum(a.IznosPlacanja) AS IznosPlacanja " & _
                 " from (SELECT CONVERT(VARCHAR(10), MPRGlava.Datum, 120)as Datum, VrstePlacanja.Naziv as NazivPlacanja, " & _
                 " SUM(MPRPlacanja.Iznos) AS IznosPlacanja " & _
                 " FROM MPRGlava " & _
                 " INNER JOIN  MPRPlacanja ON MPRGlava.ID = MPRPlacanja.ID " & _
                 " INNER JOIN VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                 " inner join MT on MPRGlava.MT=MT.MT " & _
                 " WHERE MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                 " and MT.Aktivan = 1 " & _
                 " GROUP BY MPRGlava.Datum,VrstePlacanja.Naziv " & _
                " UNION ALL" & _
                " SELECT CONVERT(VARCHAR(10), VPRGlava.Datum, 120)as Datum, 'PRIJENOS VELEPRODAJA' as NazivPlacanja," & _
                " SUM(VPRStavke.Kolicina*(VPRStavke.VPC-VPRStavke.RabatIznos+VPRStavke.PDVIznos)) AS IznosPlacanja" & _
                " FROM VPRGlava" & _
                " INNER JOIN  VPRStavke ON VPRGlava.ID = VPRStavke.ID" & _
                " inner join MT on VPRGlava.MT=MT.MT" & _
                " WHERE VPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                " and MT.Aktivan = 1 " & _
                " and VPRGlava.Zakljuceno=1 and VPRGlava.storno=0" & _
                " GROUP BY VPRGlava.Datum)a " & _
                " group by a.datum,a.NazivPlacanja "

            Else

                ' This builds the same per-day query as the "all" branch, with the MT filter on
                ' both inner halves.
                sSQL = " Select a.datum, a.NazivPlacanja,sum(a.IznosPlacanja) AS IznosPlacanja " & _
                 " from (SELECT CONVERT(VARCHAR(10), MPRGlava.Datum, 120)as Datum, VrstePlacanja.Naziv as NazivPlacanja, " & _
                 " SUM(MPRPlacanja.Iznos) AS IznosPlacanja " & _
                 " FROM MPRGlava " & _
                 " INNER JOIN  MPRPlacanja ON MPRGlava.ID = MPRPlacanja.ID " & _
                 " INNER JOIN VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                 " inner join MT on MPRGlava.MT=MT.MT " & _
                 " WHERE MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                 " and MT.Aktivan = 1 " & _
                " AND MPRGlava.MT=" & cboMT.SelectedValue & _
                " GROUP BY MPRGlava.Datum,VrstePlacanja.Naziv" & _
                " UNION ALL" & _
                " SELECT CONVERT(VARCHAR(10), VPRGlava.Datum, 120)as Datum, 'PRIJENOS VELEPRODAJA' as NazivPlacanja," & _
                " SUM(VPRStavke.Kolicina*(VPRStavke.VPC-VPRStavke.RabatIznos+VPRStavke.PDVIznos)) AS IznosPlacanja" & _
                " FROM VPRGlava" & _
                " INNER JOIN  VPRStavke ON VPRGlava.ID = VPRStavke.ID" & _
                " inner join MT on VPRGlava.MT=MT.MT" & _
                " WHERE VPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                " and MT.Aktivan = 1 " & _
                " AND VPRGlava.MT=" & cboMT.SelectedValue & _
                " and VPRGlava.Zakljuceno=1 and VPRGlava.storno=0" & _
                " GROUP BY VPRGlava.Datum)a " & _
                " group by a.datum,a.NazivPlacanja "

            End If

            Dim tblFinPregled2 As DataTable
            tblFinPregled2 = SelectResult(sSQL, Nothing, True)

            ' Rows are copied into a typed table so the subreport gets a Date column and a Decimal
            ' column instead of the query's string date.
            Dim dt As New DataTable
            Dim column As DataColumn
            Dim row As DataRow

            column = New DataColumn("Datum", GetType(Date))
            dt.Columns.Add(column)
            column = New DataColumn("NazivPlacanja", GetType(String))
            dt.Columns.Add(column)
            column = New DataColumn("IznosPlacanja", GetType(Decimal))
            dt.Columns.Add(column)

            If tblFinPregled2.Rows.Count > 0 Then
                Dim i As Integer
                For i = 0 To tblFinPregled2.Rows.Count - 1
                    row = dt.NewRow
                    row("Datum") = tblFinPregled2.Rows(i)("Datum")
                    row("NazivPlacanja") = tblFinPregled2.Rows(i)("NazivPlacanja")
                    ' A NULL sum becomes 0 so the Decimal column always holds a number.
                    If IsDBNull(tblFinPregled2.Rows(i)("IznosPlacanja")) Then
                        row("IznosPlacanja") = 0
                    Else
                        row("IznosPlacanja") = tblFinPregled2.Rows(i)("IznosPlacanja")
                    End If

                    dt.Rows.Add(row)
                Next
            End If

            dgvFinPregled2.DataSource = dt
            ' The selection is captured only after both grids are bound, so a failed query leaves
            ' the previous print header in place.
            mIspisMT = cboMT.Text
            mIspisOd = dtpOd.Value
            mIspisDo = dtpDo.Value

            poruka_radim(True, "", "")

        Catch ex As Exception
            poruka_radim(True, "", "")
            ' This path shows a fixed localized message instead of the exception text, unlike the
            ' print handler.
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4988, "Greška pri prikazu financijskog pregleda realizacije."), ml_string(4989, "Financijski pregled realizacije"), MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        ' Closing the form discards the grids and the captured selection.
        Me.Close()
    End Sub
End Class
