' Builds and shows a Crystal financial overview report and handles input on the form's cost-centre
' combo and date pickers. Ispis_old binds the main table mTable and three subreport tables
' (mTable1 to mTable3) to rptPregledFinancijski, fills its parameters with localized labels,
' company header data and filter values, then shows it in frmCR. Those tables are filled outside
' this file and must be loaded before printing. Changing the cost centre clears all four tables,
' so new data has to be loaded before the next print.
Partial Public Class frmPregledFinancijski
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Ispis_old()
        Try
            ' Shows the busy message and lets the UI repaint. A failure here is ignored, so
            ' printing still goes ahead.
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception

        End Try
        Try
            Dim mReport As New rptPregledFinancijski
            ' Each subreport is looked up by name. A name that does not exist in the report
            ' throws, and the message box below shows the error.
            mReport.Subreports("rptFinMPRZakljuceno").SetDataSource(mTable1)
            mReport.Subreports("subrptFinMPRVirmani").SetDataSource(mTable2)
            mReport.Subreports("subrptFinVirman").SetDataSource(mTable3)

            mReport.SetDataSource(mTable)
            frmCR.CrystalReportViewer1.ReportSource = mReport
            ' Each label comes from ml_string, using a numeric text id with the text in brackets
            ' as the fallback.
            mReport.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            mReport.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            mReport.SetParameterValue("mNazivPlacanja", ml_string(514, "Naziv plaćanja"))
            mReport.SetParameterValue("mIznos", ml_string(633, "Iznos"))
            mReport.SetParameterValue("mUkupnoGotKar", ml_string(6494, "UKUPNO GOTOVINA + KARTICE:"))
            mReport.SetParameterValue("NaslovDokumenta", ml_string(5061, "FINANCIJSKI PREGLED REALIZACIJE"))
            mReport.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            mReport.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            mReport.SetParameterValue("Tel", mTelefon)
            mReport.SetParameterValue("Fax", mFax)
            mReport.SetParameterValue("Ziro", mZiro)
            mReport.SetParameterValue("MB", mOIB)
            mReport.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            mReport.SetParameterValue("mFax", ml_string(23, "Fax:"))
            mReport.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            mReport.SetParameterValue("mMB", ml_string(15, "OIB:"))
            ' The footer info joins the version number as major.minor.build, the machine name, the
            ' user name and the current time as dd.MM.yyyy HH:mm:ss.
            mReport.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

            mReport.SetParameterValue("MT", cboMT.Text)
            mReport.SetParameterValue("DatumOd", mPrikazOd)
            mReport.SetParameterValue("DatumDo", mPrikazDo)
            mReport.SetParameterValue("VrstaRacuna", ml_string(675, "ZAKLJUČENI RAČUNI"))
            ' Adding to 0.0 makes VB convert the label text to Double. If the text is not numeric,
            ' the conversion throws and the catch block below handles it.
            mReport.SetParameterValue("PovNak", 0.0 + lblPN.Text)
            mReport.SetParameterValue("PovNak_Virman", 0.0 + lblPN_Virman.Text)

            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")
        Catch ex As Exception
            ' The busy message is closed on the error path as well, so it does not stay on screen
            ' after a failure.
            poruka_radim(True, "", "")
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus


    End Sub

    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        ' Enter sends a Tab, so focus moves to the next control. The date pickers below work the
        ' same way.
        If e.KeyCode = Keys.Return Then SendKeys.Send(vbTab)

    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus

    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
        ' Clearing the tables keeps rows from the previous cost centre out of the next printout.
        ' Each table is cleared only if it has already been created.
        If Not IsNothing(mTable) Then mTable.Clear()
        If Not IsNothing(mTable1) Then mTable1.Clear()
        If Not IsNothing(mTable2) Then mTable2.Clear()
        If Not IsNothing(mTable3) Then mTable3.Clear()

        Try
            ' A nonzero value means a single cost centre is selected, so grouping by cost centre
            ' is switched off and locked. A value of 0 only re-enables the checkbox and leaves its
            ' checked state as it is. If the comparison fails, the checkbox is left unchanged.
            If cboMT.SelectedValue <> 0 Then
                chkGrupirajMT.Checked = False
                chkGrupirajMT.Enabled = False
            Else
                chkGrupirajMT.Enabled = True
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub dtpOd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpOd.KeyDown
        If e.KeyCode = Keys.Return Then SendKeys.Send(vbTab)

    End Sub

    Private Sub dtpOd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpOd.ValueChanged

    End Sub

    Private Sub dtpDo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDo.KeyDown
        If e.KeyCode = Keys.Return Then SendKeys.Send(vbTab)

    End Sub

    Private Sub dtpDo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDo.ValueChanged

    End Sub

    Public Sub New()
        InitializeComponent()
        ' Postavljanje boje sučelja
        Me.BackColor = postavi_boje(Me)

        ' Change the Localizer active.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
