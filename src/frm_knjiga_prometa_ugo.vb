' Lets the user choose a business unit and a date period, then builds and shows the turnover book
' report. The Load handler fills the unit combo with active units and defaults the period to the
' current month so far. OK checks the period, runs the stored procedure knjiga_prometa for two
' result sets, and binds them to the Crystal report and its tax subreport. It then looks up the
' unit's name and address for the header and shows the report in the shared viewer form as a modal
' dialog.
Imports System.Data.SqlClient


Public Class frm_knjiga_prometa_ugo

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Both dates must fall in the same calendar year; for example, 15.12 to 10.01 of the next
        ' year is rejected.
        If Year(dtpDatumOd.Value) <> Year(dtpDatumDo.Value) Then
            Poruka("Pogrešan period !")
            Exit Sub
        End If
        poruka_radim(False, "", "")
        ' Lets the form repaint before the query blocks the UI thread.
        My.Application.DoEvents()
        Dim rptForm As New rpt_knjiga_prometa_ugo
        Dim dtNabava As DataTable = Nothing
        Dim dsKnjiga As DataSet
        Dim TableNames() As String
        ' ReDim (1) gives two slots, one name for each result set the procedure returns.
        ReDim TableNames(1)
        TableNames.SetValue("tblA", 0)
        TableNames.SetValue("tblB", 1)
        Try
            Dim parArgs(3) As SqlParameter
            Dim SqlCmnd As New SqlCommand
            parArgs(0) = New SqlParameter("@MT", SqlDbType.BigInt)
            parArgs(0).Value = cboMT.SelectedValue

            parArgs(1) = New SqlParameter("@period_od", SqlDbType.DateTime)
            ' Padding to 00:00:00 and 23:59:59 makes the whole last day part of the period.
            parArgs(1).Value = Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00")
            parArgs(2) = New SqlParameter("@period_do", SqlDbType.DateTime)
            parArgs(2).Value = Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59")

            parArgs(3) = New SqlParameter("@bez_virmana", SqlDbType.Int)
            parArgs(3).Value = IIf(chk_bez_virmana.Checked, 1, 0)

            dsKnjiga = SelectDSFromSP("knjiga_prometa", parArgs, TableNames, Nothing)
        Catch ex As Exception
            ' On any failure the handler returns without building or showing the report.
            Exit Sub
        End Try

        rptForm.DataSourceConnections.Clear()
        rptForm.Refresh()
        ' The second result set feeds the tax subreport, and the first feeds the main report.
        rptForm.Subreports("subrpt_porezi").SetDataSource(dsKnjiga.Tables(1))
        rptForm.SetDataSource(dsKnjiga.Tables(0))
        rptForm.SetParameterValue("NazivKorisnika", mNazivKorisnika)
        rptForm.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
        rptForm.SetParameterValue("MB", mMB)
        rptForm.SetParameterValue("mMB", "MB:")
        rptForm.SetParameterValue("Period", "Period: " & Format(dtpDatumOd.Value, "dd.MM.yyyy") & " - " & Format(dtpDatumDo.Value, "dd.MM.yyyy"))

        Dim tblMT As DataTable
        tblMT = SelectResult("Select * from MT where MT=" & Val(cboMT.SelectedValue), Nothing, True)
        rptForm.SetParameterValue("MT", "Naziv poslovnice: " & tblMT.Rows(0).Item("NazivMT").ToString.Trim & vbCrLf & _
            "Adresa poslovnice: " & tblMT.Rows(0).Item("Adresa").ToString.Trim & ", " & tblMT.Rows(0).Item("PTT").ToString.Trim & " " & tblMT.Rows(0).Item("Grad").ToString.Trim)

        rptForm.SetParameterValue("rptInfo", " SmartOFFICE Ver:" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Now, "dd.MM.yyyy HH:mm:ss"))

        ' The subreport heading follows the checkbox that is also sent as @bez_virmana.
        DirectCast(rptForm.ReportDefinition.ReportObjects.Item("Text4"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = IIf(chk_bez_virmana.Checked, "REKAPITULACIJA POREZA (BEZ VIRMANSKOG PLAĆANJA)", "REKAPITULACIJA POREZA (S VIRMANSKIM PLAĆANJEM)")

        frmCR.CrystalReportViewer1.ReportSource = rptForm
        frmCR.WindowState = FormWindowState.Maximized
        ' ShowDialog blocks until the viewer is closed.
        frmCR.ShowDialog()
    End Sub

    Private Sub frm_knjiga_prometa_ugo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT where Aktivan=1 order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The default unit comes from the saved DefMT setting, or 0 when that setting is absent.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        dtpDatumOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        dtpDatumDo.Value = Date.Now
    End Sub

    Private Sub btnNazad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNazad.Click
        Me.Close()
    End Sub
End Class
