' Prints the rows bound to the dgvArtBezKalk grid through the rptArtBezKalk Crystal Report and
' shows it in the shared frmCR viewer. The public fields describe the document and are read only
' when printing. The print handler binds the grid's data, fills every report parameter, then
' maximizes and shows the viewer.
Imports CrystalDecisions.CrystalReports.Engine
Imports DevExpress.XtraEditors
Imports DevExpress.Utils.Localization
Public Class frmArtikliBezKalkulacije
    ''' <summary>
    ''' These five fields go into the report parameters VrstaDok, BrDok, MT, Otpremno and DatumDok.
    ''' They keep their default values unless they are set before printing.
    ''' </summary>
    Public mVrstaDokMSBezKalk As String
    Public mBrDokBezKalk As Long
    Public mDopremnoBezKalk As Long
    Public mOtpremnoBezKalk As Long
    Public mDatumDokBezKalk As Date


    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click

        poruka_radim(False, "", "")
        Dim rpt As New rptArtBezKalk
        ' The report reads whatever object the grid is bound to at click time, so its columns must
        ' match the report's fields.
        rpt.SetDataSource(dgvArtBezKalk.DataSource)
        frmCR.CrystalReportViewer1.ReportSource = rpt
        ' Labels come from MLString.ml_string using a numeric key and a default text. Each
        ' parameter name must exist in rptArtBezKalk, or Crystal throws an error.
        rpt.SetParameterValue("mDopremnoMjestoTroska", MLString.ml_string(6371, "Dopremno mjesto troška:"))
        rpt.SetParameterValue("mDatumIspisa", MLString.ml_string(6369, "Datum ispisa:"))
        rpt.SetParameterValue("mOtpremnoMjestoTroska", MLString.ml_string(6372, "Otpremno mjesto troška:"))
        rpt.SetParameterValue("mDatumDokumenta", MLString.ml_string(6373, "Datum dokumenta:"))
        rpt.SetParameterValue("mBrojDokumenta", MLString.ml_string(2434, "Broj dokumenta:"))
        rpt.SetParameterValue("mNazivArtikla", MLString.ml_string(120, "Naziv artikla"))
        rpt.SetParameterValue("mIDArtikla", MLString.ml_string(111, "IDArtikla"))
        rpt.SetParameterValue("NazivDokumenta", MLString.ml_string(4983, "ARTIKLI BEZ KALKULACIJE"))
        rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
        rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
        rpt.SetParameterValue("Tel", mTelefon)
        rpt.SetParameterValue("Fax", mFax)
        rpt.SetParameterValue("Ziro", mZiro)
        rpt.SetParameterValue("MB", mMB)
        rpt.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
        rpt.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
        rpt.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
        rpt.SetParameterValue("mMB", MLString.ml_string(3393, "MB:"))
        rpt.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))
        rpt.SetParameterValue("OIB", mOIB)
        rpt.SetParameterValue("MT", mDopremnoBezKalk)
        rpt.SetParameterValue("Datum", Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
        rpt.SetParameterValue("Otpremno", mOtpremnoBezKalk)
        rpt.SetParameterValue("DatumDok", mDatumDokBezKalk)
        rpt.SetParameterValue("BrDok", mBrDokBezKalk)
        rpt.SetParameterValue("VrstaDok", mVrstaDokMSBezKalk)
        ' The footer is one comma-separated string: version major.minor.build, machine name, user
        ' name and the print timestamp.
        rpt.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
        frmCR.WindowState = FormWindowState.Maximized
        frmCR.Show()


    End Sub


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = mod_style.postavi_boje(Me)
        ' This sets the DevExpress localizer globally, so each new instance affects all
        ' XtraEditors controls, not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer

    End Sub
End Class
