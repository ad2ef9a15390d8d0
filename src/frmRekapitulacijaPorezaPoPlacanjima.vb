''' <summary>
''' Builds a recapitulation of sales, tax bases and taxes, grouped by payment type and tax rate, for
''' a chosen period and cost centre. It shows the result in a grid and can pass it to a Crystal
''' report. Load fills the cost-centre combo and defaults the period to the current month.
''' btnPrikazi runs one query and binds it to DataGridView1. btnIspis feeds the report whatever
''' DataSource the grid last received, so the report reflects the most recent btnPrikazi run.
''' </summary>
Public Class frmRekapitulacijaPorezaPoPlacanjima

    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        ' Localizer.Active is a shared DevExpress setting, so this swaps message texts for every
        ' DevExpress editor in the application, not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

    Private Sub frmRekapitulacijaPorezaPoPlacanjima_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The UNION adds a row with MT 0 for all cost centres, but only if Config has a row with
        ' ID 0. Ordering by MT places it before any positive MT code.
        Dim mt_table As DataTable = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION ALL SELECT 0 as MT, 'SVA MJESTA TROŠKA' as NazivMT from Config where ID=0 order by MT", Nothing, True)
        Me.cboMT.DataSource = mt_table
        Me.cboMT.DisplayMember = "NazivMT"
        Me.cboMT.ValueMember = "MT"
        'PARAMETRI
        Me.dtpOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        ' DaysInMonth gives the last day, for example 30 for a 30-day month, so the default range
        ' covers the whole current month.
        Me.dtpDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month))
    End Sub
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Dim sSQL As String
        Dim dt As DataTable = Nothing
        Dim MTSql As String = ""

        ' MT 0 is the all-centres row added in Load, so no filter is added. Any other value
        ' filters both date-limited subqueries below on MprGlava.MT.
        If cboMT.SelectedValue = 0 Then
            MTSql = ""
        Else
            MTSql = " and MprGlava.MT=" & cboMT.SelectedValue & " "
        End If

        ' Y totals each receipt line per tax kind and rate: the line amount after item and header
        ' discounts, the tax base and the tax. X pairs each payment with its receipt's discounted
        ' total, and udio is the paid share, rounded to 3 decimals, or 1 when the total is zero or
        ' null. For example, a receipt of 100 paid 60 by card and 40 in cash gives udio 0.6 and
        ' 0.4. A 50 line with 10 tax then adds 30 and 6 to card, and 20 and 4 to cash. The end
        ' date gets 23:59:59 so the whole last day counts.
        sSQL = "select Z.IDPlacanja, VrstePlacanja.Naziv, case when Z.VrstaPoreza=0 then 'PDV' else 'PP' end as Vrsta, Z.Stopa, sum(Z.Izn*z.udio) as Promet, " & _
               " sum(Z.Osn*z.udio) as Osnovica, " & _
               " sum(Z.Porez*z.udio) as Porez" & _
             " from VrstePlacanja" & _
             " inner join (" & _
             "select X.ID,x.IDPlacanja, Y.Izn, Y.VrstaPoreza, Y.Osn, Y.Stopa, Y.Porez," & _
             "CASE WHEN ISNULL(x.Ukupno,0)<>0 THEN " & _
             " ROUND(x.placeno/x.Ukupno,3) " & _
             "ELSE " & _
             " 1 " & _
             "END  udio " & _
             " from " & _
             "(select MPRGlava.ID, MPRPlacanja.IDPlacanja ,Iznos placeno,UkIzn Ukupno" & _
             "    from MPRGlava" & _
             "    inner join MPRPlacanja on MPRGlava.ID=MPRPlacanja.ID" & _
             "    INNER JOIN (SELECT MPRStavke.ID,SUM(mprstavke.Kolicina*mprstavke.MPC*(1-(Mprstavke.Popust/100))*(1-(MPRGlava.Popust/100))) as UkIzn FROM dbo.MPRStavke " & _
             "    INNER JOIN dbo.MPRGlava ON mprstavke.id=dbo.MPRGlava .id" & _
             "     where mprglava.datum between '" & Format(dtpOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
             MTSql & _
             "   GROUP BY dbo.MPRStavke .id) MprSt ON  dbo.MPRGlava .id=MprSt .id" & _
             "     where mprglava.datum between '" & Format(dtpOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
             MTSql & _
             " ) X " & _
             " inner join " & _
             "    (select MPRStavke.ID, mprstavke.brstavke, SUM(mprstavke.Kolicina*mprstavke.MPC*(1-(Mprstavke.Popust/100))*(1-(MPRGlava.Popust/100))) as Izn, MPRPorezi.VrstaPoreza, sum(MPRPorezi.Osnovica) as Osn, MPRPorezi.Stopa, sum(MPRPorezi.IznosPoreza) as Porez" & _
             "    from MPRStavke inner join MPRPorezi" & _
             "    on mprstavke.id=MPRPorezi.ID and MPRStavke.BrStavke = MPRPorezi.BrStavke" & _
             "    inner join MPRGlava on MPRGlava.ID = MPRStavke.ID" & _
             "    group by MPRStavke.ID,MPRStavke.BrStavke,MPRPorezi.VrstaPoreza, MPRPorezi.Stopa) Y" & _
             " on X.id=Y.ID" & _
             " ) Z on VrstePlacanja.ID=Z.IDPlacanja" & _
             " Group by Z.IDPlacanja, VrstePlacanja.Naziv,Z.VrstaPoreza,Z.Stopa" & _
             " Order by Z.IDPlacanja,Z.VrstaPoreza "

        poruka_radim(False, "", "")
        DataGridView1.DataSource = SelectResult(sSQL, Nothing, True)
        poruka_radim(True, "", "")

        ' Clears the row the grid selects by default after binding.
        DataGridView1.ClearSelection()
    End Sub
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Try
            poruka_radim(False, "", "")
            ' DoEvents lets pending UI messages be handled before the report is built. Any error
            ' here is ignored so printing still proceeds.
            Application.DoEvents()
        Catch ex As Exception
        End Try

        Try
            Dim CR As New rptRekapitulacijaPorezaPoPlacanjima
            ' Report fields must match the query's column names: IDPlacanja, Naziv, Vrsta, Stopa,
            ' Promet, Osnovica and Porez.
            CR.SetDataSource(Me.DataGridView1.DataSource)

            frmCR.CrystalReportViewer1.ReportSource = CR

            CR.SetParameterValue("mNaslovDokumenta", ml_string(6794, "REKAPITULACIJA POREZA PO VRSTAMA PLAĆANJA"))

            CR.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            CR.SetParameterValue("mPeriod", ml_string(417, "Period:"))

            CR.SetParameterValue("mVrsta", ml_string(442, "Vrsta"))
            CR.SetParameterValue("mStopa", ml_string(1607, "Stopa"))
            CR.SetParameterValue("mPromet", ml_string(2563, "Promet"))
            CR.SetParameterValue("mOsnovica", ml_string(1989, "Osnovica"))
            CR.SetParameterValue("mPorez", ml_string(634, "Porez"))

            CR.SetParameterValue("mUkupnoZaNacinPlacanja", ml_string(6795, "UKUPNO ZA NAČIN PLAĆANJA"))
            CR.SetParameterValue("mUkupanIznosPoreza", ml_string(6796, "UKUPAN IZNOS POREZA:"))

            CR.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            CR.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            CR.SetParameterValue("Tel", mTelefon)
            CR.SetParameterValue("Fax", mFax)
            CR.SetParameterValue("Ziro", mZiro)
            CR.SetParameterValue("OIB", mOIB)

            CR.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            CR.SetParameterValue("mFax", ml_string(23, "Fax:"))
            CR.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            CR.SetParameterValue("mOIB", ml_string(15, "OIB:"))

            'parametri
            CR.SetParameterValue("MT", Me.cboMT.Text)
            CR.SetParameterValue("DatumOd", Me.dtpOd.Value)
            CR.SetParameterValue("DatumDo", Me.dtpDo.Value)

            ' The footer joins version major.minor.build, machine name, user name and the current
            ' time.
            CR.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
        Catch ex As Exception
            ' On failure the indicator call is repeated with True, as after the query in
            ' btnPrikazi, and the error text is shown under the form's title.
            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
