' Prints the items of one open table. A maintainer reaches this form from the open-tables
' overview, frmPregledOtvorenihStolova. The print button builds a Crystal report from the rows
' bound to grid dgv1. It fills in localized captions, company details and header values taken from
' the overview form and from this form's labels. It then shows the report in the shared frmCR
' viewer. The constructor applies the colour scheme and installs a DevExpress message-box
' localizer.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Public Class frmPregledOtvorenihStolovaStavke
    Private Sub btnOdustani_Click(sender As System.Object, e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub frmPregledOtvorenihStolovaStavke_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub
    Private Sub btnIspis_Click(sender As System.Object, e As System.EventArgs) Handles btnIspis.Click
        ' poruka_radim is called with False before the report work and with True after it.
        ' DoEvents lets the screen repaint first. Any exception from this step is swallowed so
        ' that printing still goes ahead.
        Try
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception
        End Try
        Try
            Dim myReport As rptPregledOtvorenihStolova = New rptPregledOtvorenihStolova()
            ' The report reads whatever object is bound to dgv1, so that data must match the
            ' fields the report expects.
            myReport.SetDataSource(dgv1.DataSource)
            frmCR.CrystalReportViewer1.ReportSource = myReport
            ' ml_string takes a numeric text id and fallback text, and its result becomes the
            ' caption for each report label.
            myReport.SetParameterValue("mDatum", ml_string(96, "Datum:"))
            myReport.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            myReport.SetParameterValue("mStol", ml_string(2127, "Stol:"))
            myReport.SetParameterValue("mKonobar", ml_string(2126, "Konobar:"))
            myReport.SetParameterValue("mSaldo", ml_string(2125, "Saldo:"))
            myReport.SetParameterValue("mKasa", ml_string(54, "Kasa:"))
            myReport.SetParameterValue("mBrojNarudzbe", ml_string(2128, "Broj narudžbe"))
            myReport.SetParameterValue("mNazivArtikla", ml_string(120, "Naziv artikla"))
            myReport.SetParameterValue("mKolicina", ml_string(446, "Količina"))
            myReport.SetParameterValue("mCijena", ml_string(677, "Cijena"))
            myReport.SetParameterValue("mPopust", ml_string(1406, "Popust"))
            myReport.SetParameterValue("mSlijed", ml_string(2130, "Slijed"))
            myReport.SetParameterValue("mVrijemeNarudzbe", ml_string(2131, "Vrijeme narudžbe"))
            myReport.SetParameterValue("mUkupnoKolicina", ml_string(2771, "Ukupno količina:"))
            myReport.SetParameterValue("mUkupno", ml_string(2220, "Ukupno:"))
            myReport.SetParameterValue("NaslovDokumenta", ml_string(6562, "PREGLED OTVORENIH STOLOVA"))
            ' The company header comes from variables declared outside this class.
            myReport.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            myReport.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            myReport.SetParameterValue("Tel", mTelefon)
            myReport.SetParameterValue("Fax", mFax)
            myReport.SetParameterValue("Ziro", mZiro)
            myReport.SetParameterValue("MB", mOIB)
            myReport.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            myReport.SetParameterValue("mFax", ml_string(23, "Fax:"))
            myReport.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            myReport.SetParameterValue("mMB", ml_string(15, "OIB:"))
            ' The footer combines the version (major.minor.build), machine name, user name and
            ' current timestamp.
            myReport.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

            ' These values come from the default instance of the overview form, so its combos must
            ' still hold the current selections.
            myReport.SetParameterValue("MT", frmPregledOtvorenihStolova.cboMT.Text)
            myReport.SetParameterValue("Datum", Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            myReport.SetParameterValue("Kasa", frmPregledOtvorenihStolova.cboKasa.Text)
            ' Waiter, table and balance are copied from this form's labels, which are filled
            ' outside this class.
            myReport.SetParameterValue("Konobar", Me.lblKonobar.Text)
            myReport.SetParameterValue("Stol", Me.lblStol.Text)
            myReport.SetParameterValue("Saldo", Me.lblSaldo.Text)

            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)

        Dim x As DevExpress.Utils.Localization.XtraLocalizer(Of DevExpress.XtraEditors.Controls.StringId) = New MsgBoxLocalizer

        ' Localizer.Active is a static setting, so this replaces the localizer for every
        ' DevExpress editor in the application, not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = x

    End Sub

End Class
