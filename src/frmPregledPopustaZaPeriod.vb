' Builds a per-cost-centre summary of retail discounts over a date range, shows it in a grid and
' prints it as a report. Load fills the cost-centre combo, including a 0 row for all centres, and
' defaults the range to the current month. btnPrikazi runs the aggregate query, binds the result
' to the grid and records the centre text and dates that produced it. btnIspis then hands that
' same table and those recorded values to the report. It therefore expects btnPrikazi to have run
' first.
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmPregledPopustaZaPeriod

    ''' <summary>
    ''' These hold the centre name and dates from the last successful load, so report headings match
    ''' the grid even if the controls have changed since.
    ''' </summary>
    Private mPrikazMT As String = ""
    Private mPrikazOd As Date
    Private mPrikazDo As Date

    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
    Private Sub frmPregledPopustaZaPeriod_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The UNION adds one row with MT 0 for all centres, collapsing the constant rows emitted
        ' per MT row into one. If the MT table is empty, that row does not appear either.
        Dim dt As DataTable = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT 0 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT order by MT", Nothing, True)
        cboMT.DataSource = dt
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        ' Defaults to the whole current month, for example the 1st to the 30th in a 30-day month.
        dtpOd.Value = DateSerial(Now.Year, Now.Month, 1)
        dtpDo.Value = DateSerial(Now.Year, Now.Month, Date.DaysInMonth(Now.Year, Now.Month))

    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus

    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus

    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Try
            ' Paired with the True calls on both the success and error paths below. Its own Try
            ' keeps a failure here from stopping the report.
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception
        End Try

        Try

            Dim f As New rptPregledPopustaZaPeriod
            ' The report reuses the table btnPrikazi last loaded instead of querying again. Centre
            ' and dates below are the ones that table was loaded for.
            f.SetDataSource(dgv.DataSource)
            frmCR.CrystalReportViewer1.ReportSource = f

            ' Each caption comes from ml_string with an id and a fallback text.
            f.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            f.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            f.SetParameterValue("mMTCol", ml_string(236, "Mjesto troška"))
            f.SetParameterValue("mMaloprodajnaVrijednost", ml_string(2316, "Maloprodajna vrijednost"))
            f.SetParameterValue("mPopustStavaka", ml_string(2156, "Popust stavaka"))
            f.SetParameterValue("mPopustRacuna", ml_string(2157, "Popust računa"))
            f.SetParameterValue("mUkupanPopust", ml_string(6529, "Ukupan popust"))
            f.SetParameterValue("mBrutoPromet", ml_string(2159, "Bruto promet"))
            f.SetParameterValue("mUkupno", ml_string(1048, "UKUPNO:"))

            f.SetParameterValue("NaslovDokumenta", ml_string(6530, "PREGLED POPUSTA ZA PERIOD"))
            f.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            f.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            f.SetParameterValue("Tel", mTelefon)
            f.SetParameterValue("Fax", mFax)
            f.SetParameterValue("Ziro", mZiro)
            f.SetParameterValue("MB", mMB)
            f.SetParameterValue("OIB", mOIB)
            f.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            f.SetParameterValue("mFax", ml_string(23, "Fax:"))
            f.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            f.SetParameterValue("mMB", ml_string(3393, "MB:"))
            f.SetParameterValue("mOIB", ml_string(15, "OIB:"))

            ' If btnPrikazi has not run, these are an empty string and the default Date.
            f.SetParameterValue("MT", mPrikazMT)
            f.SetParameterValue("DatumOd", mPrikazOd)
            f.SetParameterValue("DatumDo", mPrikazDo)

            ' Footer line made from the version's major.minor.build, the machine name, the user
            ' and the current timestamp.
            f.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Now, "dd.MM.yyyy HH:mm:ss"))

            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, ml_string(6530, "PREGLED POPUSTA ZA PERIOD"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Dim dt As DataTable
        Dim sql As String = ""

        Try
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception
        End Try

        Try
            ' Value 0 is the all-centres row added on load, so this branch applies no centre
            ' filter.
            If cboMT.SelectedValue = 0 Then
                ' PopustS is the item discount on quantity times price. PopustG is the header
                ' discount applied to what remains after it. Example: qty 2, MPC 50, item 10%,
                ' header 5% gives MPV 100, PopustS 10, PopustG 4.5, UkPopust 14.5 and Brutto 85.5.
                ' The upper bound adds 23:59:59 so the whole last day is included. The left join
                ' keeps sales whose centre is absent from MT, with a null name.
                sql = "Select X.MT, MT.NazivMT, SUM(x.Kolicina*x.MPC) as MPV, sum(x.kolicina*x.mpc*x.popusts/100) as PopustS, sum (x.kolicina * x.mpc * (1-x.PopustS/100) * x.popustG/100) as PopustG, SUM((x.kolicina*x.mpc * x.popusts/100) + (x.kolicina * x.mpc * (1-x.PopustS/100) * x.popustG/100)) as UkPopust, sum (x.kolicina*x.mpc * (1-x.PopustS/100) * (1-x.PopustG/100)) as Brutto " & _
"from (select MPRGlava.MT, MprStavke.Kolicina, MPRStavke.MPC, MPRStavke.Popust as popustS, MPRGlava.Popust as popustG from MPRGlava inner join MPRStavke on mprglava.id=mprstavke.id WHERE MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' ) X Left Join MT on X.MT=MT.MT Group by x.mt, MT.NazivMT Order by x.MT"
            Else
                ' Same query with a header filter on the chosen centre; CLng turns the selected
                ' value into a number before it is concatenated.
                sql = "Select X.MT, MT.NazivMT, SUM(x.Kolicina*x.MPC) as MPV, sum(x.kolicina*x.mpc*x.popusts/100) as PopustS, sum (x.kolicina * x.mpc * (1-x.PopustS/100) * x.popustG/100) as PopustG, SUM((x.kolicina*x.mpc * x.popusts/100) + (x.kolicina * x.mpc * (1-x.PopustS/100) * x.popustG/100)) as UkPopust, sum (x.kolicina*x.mpc * (1-x.PopustS/100) * (1-x.PopustG/100)) as Brutto " & _
"from (select MPRGlava.MT, MprStavke.Kolicina, MPRStavke.MPC, MPRStavke.Popust as popustS, MPRGlava.Popust as popustG from MPRGlava inner join MPRStavke on mprglava.id=mprstavke.id WHERE MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'  AND MPRGlava.MT=" & CLng(cboMT.SelectedValue).ToString & " ) X Left Join MT on X.MT=MT.MT Group by x.mt, MT.NazivMT Order by x.MT"
            End If
            dt = SelectResult(sql, Nothing, True)
            dgv.DataSource = dt
            ' Recorded only after the query succeeds, so a failed load leaves the previous values
            ' paired with the previous grid data.
            mPrikazMT = cboMT.Text
            mPrikazOd = dtpOd.Value
            mPrikazDo = dtpDo.Value
            poruka_radim(True, "", "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            ' Shows a fixed message rather than the exception text.
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5060, "GREŠKA PRI PRIKAZU FINANCIJSKOG PREGLEDA REALIZACIJE."), ml_string(5061, "FINANCIJSKI PREGLED REALIZACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub
End Class
