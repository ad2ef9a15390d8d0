' Compares, per MT below 1000, what came in with what went out over a date range, as quantities
' and as values at NC, plus the ratio of out to in as a percentage. The Show button builds one
' query from the two date pickers and binds its rows to the grid. The Print button reruns that
' query and passes the grid's data source to a Crystal report, together with labels and company
' data. It then shows the report in the shared viewer form. The load handler presets the pickers
' to the current month.
Imports DevExpress.Utils
Public Class frmPregledPostotakProdaje
    Private Sub btnPrikazi_Click(sender As Object, e As EventArgs) Handles btnPrikazi.Click
        Dim tmpSQLStavkaTabela As String
        ' Three grouped selects are stacked with UNION ALL: goods from PrimkeG/PrimkeS by MT,
        ' transfers from MedjusklG with Ulaz = 1 by Dopremno, and sales from MPRGlava/MPRStavke by
        ' MT. Each select fills only its own side and zeros the other, so the outer SUM per MT
        ' adds them up. The CASE turns a zero incoming total into a ratio of 0 rather than a
        ' division error. For example, 200 in and 50 out gives SOKol 25 with decimal quantities.
        ' The LEFT JOIN keeps MT values with no row in MT, leaving NazivMT empty.
        tmpSQLStavkaTabela = "Select MT.NazivMT, X.UlKol, X.IzKol, X.SOKol, X.UlKn, X.IzKn, X.SOKn " & _
                             "from " & _
                             "(select ukupno.MT, sum(Ukupno.UlKol) as UlKol , sum(Ukupno.UlKn) as UlKn," & _
                             "SOKol = CASE WHEN SUM(ukupno.ulkol)=0 then 0 else SUM(ukupno.IzKol)/ SUM(ukupno.ulkol)*100 END," & _
                             "sum (Ukupno.IzKol) as IzKol, sum (Ukupno.IzKn) as IzKn," & _
                             "SOKn = CASE WHEN SUM(ukupno.ulkn)=0 then 0 else SUM(ukupno.IzKn)/ SUM(ukupno.UlKn)*100 END " & _
                             "from " & _
                             "(SELECT MT, SUM(Kolicina) as UlKol, SUM(Kolicina*NC) as UlKn, 0 as IzKol, 0 as IzKn " & _
                             "from PrimkeG INNER JOIN PrimkeS on PrimkeG.ID=Primkes.IDGlave " & _
                             "where PrimkeG.MT < 1000 and PrimkeG.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                             "group by MT " & _
                             "UNION ALL " & _
                             "SELECT Dopremno as MT, SUM(Kolicina) as UlKol, SUM(Kolicina*NC) as UlKn, 0 as IzKol, 0 as IzKn " & _
                             "from MedjusklG inner join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave " & _
                             "where MedjusklG.Ulaz = 1 and MedjusklG.Dopremno < 1000 and MedjusklG.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                             "group by MedjusklG.Dopremno " & _
                             "UNION ALL " & _
                             "SELECT MT, 0 AS UlKol, 0 as UlKn, SUM(kolicina) as IzKol, SUM(kolicina*NC) as IzKn " & _
                             "from MPRGlava inner join MPRStavke on MPRGlava.ID=MPRStavke.ID " & _
                             "where MPRGlava.MT < 1000 and MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                             "group by mt) as Ukupno " & _
                             "Group by Ukupno.MT ) X " & _
                             "Left Join MT on X.MT = MT.MT "
        ' The print handler reads this data source back, so the grid's content is the report's
        ' data.
        DataGridView1.DataSource = SelectResult(tmpSQLStavkaTabela, Nothing, True)
    End Sub

    Private Sub btnOdustani_Click(sender As Object, e As EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnIspis_Click(sender As Object, e As EventArgs) Handles btnIspis.Click
        Try
            ' Called with False before the work and with True on both the success and failure
            ' paths. A failure here is swallowed so printing still goes ahead.
            poruka_radim(False, "", "")
            ' Lets the form repaint before the query blocks the UI thread.
            Application.DoEvents()
        Catch ex As Exception
        End Try
        Try
            btnPrikazi_Click(sender, e)
            Dim rptREP As New rptOmjerNabaveProdaje
            ' This reloads the rows for the period in the pickers, which the period parameters
            ' below also read at print time.
            rptREP.SetDataSource(DataGridView1.DataSource)
            ' The viewer's old report is read before it is replaced. It is disposed only after the
            ' viewer points to the new one, and never when it is the same object.
            Dim prethodniREP = TryCast(frmCR.CrystalReportViewer1.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
            frmCR.CrystalReportViewer1.ReportSource = rptREP
            If prethodniREP IsNot Nothing AndAlso prethodniREP IsNot rptREP Then prethodniREP.Dispose()
            rptREP.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            rptREP.SetParameterValue("mMT", ml_string(236, "Mjesto troška"))
            rptREP.SetParameterValue("mKolicinaNabava", ml_string(6596, "Količina (nabava)"))
            rptREP.SetParameterValue("mKolicinaProdaja", ml_string(6597, "Količina (prodaja)"))
            rptREP.SetParameterValue("mOmjerKolicine", ml_string(6598, "Omjer količina (%)"))
            rptREP.SetParameterValue("mNabavnaVrijednost", ml_string(2315, "Nabavna vrijednost"))
            rptREP.SetParameterValue("mNabavnaVrijednostProdaneRobe", ml_string(6599, "Nab.vrijednost prodane robe"))
            rptREP.SetParameterValue("mOmjerIznosa", ml_string(6600, "Omjer iznosa (%)"))
            rptREP.SetParameterValue("NaslovDokumenta", ml_string(6601, "OMJER NABAVE I PRODAJE"))
            rptREP.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rptREP.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rptREP.SetParameterValue("Tel", mTelefon)
            rptREP.SetParameterValue("Fax", mFax)
            rptREP.SetParameterValue("Ziro", mZiro)
            rptREP.SetParameterValue("MB", mOIB)
            rptREP.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            rptREP.SetParameterValue("mFax", ml_string(23, "Fax:"))
            rptREP.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            rptREP.SetParameterValue("mMB", ml_string(15, "OIB:"))
            ' Joins the label text, the program's major.minor.build version, the machine name, the
            ' user name and the current time into one footer line.
            rptREP.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            rptREP.SetParameterValue("DatumOd", dtpDatumOd.Value)
            rptREP.SetParameterValue("DatumDo", dtpDatumDo.Value)
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub frmPregledPostotakProdaje_Load(sender As Object, e As EventArgs) Handles Me.Load
        dtpDatumOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        ' The date is concatenated with a time string and implicitly converted back to Date. The
        ' result is the month's last day, e.g. day 30 of a 30-day month, at 23:59:59. The query
        ' formats the same time onto the date itself.
        dtpDatumDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month)) & " 23:59:59"

    End Sub
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        ' Sets the localizer on the DevExpress library's shared Localizer.Active property, so the
        ' setting is not limited to this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
