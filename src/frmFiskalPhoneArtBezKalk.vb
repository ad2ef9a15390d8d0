''' <summary>
''' Prints the grid's rows as a Crystal Report in the shared viewer form frmCR. The print button
''' binds the report to the grid's data source, fills its label, company and footer parameters, then
''' maximizes and shows the viewer. The constructor sets the form's colour and installs the message
''' box localizer for DevExpress editors.
''' </summary>
Public Class frmFiskalPhoneArtBezKalk

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click

        Dim report As New rptArtBezKalkFiscalPhone
        ' The report reads whatever object the grid is bound to at the moment of the click, so it
        ' prints the rows the grid holds then.
        report.SetDataSource(dgv.DataSource)
        frmCR.CrystalReportViewer1.ReportSource = report

        report.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
        report.SetParameterValue("mDatumIspisa", ml_string(6369, "Datum ispisa:"))
        report.SetParameterValue("mIDArtikla", ml_string(111, "IDArtikla"))
        report.SetParameterValue("mNazivArtikla", ml_string(120, "Naziv artikla"))
        report.SetParameterValue("mMPC", ml_string(118, "MPC"))
        report.SetParameterValue("mDatumRacuna", ml_string(735, "Datum računa"))

        report.SetParameterValue("NazivDokumenta", ml_string(6378, "FiskalPhone - ARTIKLI BEZ KALKULACIJE"))
        report.SetParameterValue("NazivKorisnika", mNazivKorisnika)
        ' The parameter name is passed as a literal, so it always matches the report's parameter
        ' name.
        report.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
        report.SetParameterValue("Tel", mTelefon)
        report.SetParameterValue("Fax", mFax)
        report.SetParameterValue("Ziro", mZiro)
        report.SetParameterValue("MB", mMB)
        report.SetParameterValue("mTel", ml_string(89, "Telefon:"))
        report.SetParameterValue("mFax", ml_string(23, "Fax:"))
        report.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
        report.SetParameterValue("mMB", ml_string(3393, "MB:"))
        report.SetParameterValue("mOIB", ml_string(15, "OIB:"))
        report.SetParameterValue("OIB", mOIB)
        report.SetParameterValue("MT", lblMT.Text)
        ' The print timestamp uses day, month, four-digit year and 24-hour time, for example
        ' 07.03.2025 14:05:09.
        report.SetParameterValue("Datum", Format$(Date.Now, "dd.MM.yyyy HH:mm:ss"))
        ' The footer joins the version as major.minor.build, the machine name, the user name and a
        ' second timestamp in the same format, separated by commas.
        report.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format$(Date.Now, "dd.MM.yyyy HH:mm:ss"))


        frmCR.WindowState = FormWindowState.Maximized
        ' The viewer is shown only after every parameter has been set.
        frmCR.Show()

    End Sub

    Sub New()
        InitializeComponent()
        BackColor = postavi_boje(Me)
        ' Localizer.Active is shared across the application, so this assignment affects every
        ' DevExpress editor, not only this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

End Class
