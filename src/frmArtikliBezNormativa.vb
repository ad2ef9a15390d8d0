' Lists the Artikli rows with vrsta=0 that have no matching idartikla in NormG, shows them in a
' grid and prints them as a Crystal report. btnPrikazi builds the query from the radio buttons and
' fills the grid. btnIspis binds the report to that same grid table, loading it first if the grid
' is empty, then fills the header, status and footer parameters and shows frmCR. Clicking a grid
' cell opens frmNormativi modally, with the selected row's IDArtikla value in its Tag.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Public Class frmArtikliBezNormativa
    Private Sub btnPrikazi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Dim filter As String = ""

        ' The filter text is spliced between the vrsta condition and the NormG subquery. When
        ' rbSvi is chosen it stays empty, so both active and inactive rows are returned.
        If rbAktivni.Checked = True Then
            filter = " and Aktivan=1 "
        ElseIf rbNeaktivni.Checked = True Then
            filter = " and Aktivan = 0 "
        Else : filter = ""

        End If

        Dim sqlNorme As String = "select ID,Naziv from Artikli where vrsta=0 " & filter & " and id not in (select idartikla from NormG)"
        DataGridView1.DataSource = SelectResult(sqlNorme, Nothing, True)

    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' The id is handed over through frmNormativi.Tag before ShowDialog, so the dialog can read
        ' it while it opens.
        frmNormativi.Tag = DataGridView1.SelectedRows(0).Cells("IDArtikla").Value
        frmNormativi.ShowDialog()
    End Sub

    Public Sub New()
        InitializeComponent()

        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a shared setting, so every DevExpress editor in the process uses
        ' MsgBoxLocalizer from here on.
        Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnIspis_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnIspis.Click
        poruka_radim(False, "", "")
        Dim rptSql As New rpt_artikli_bez_normativa
        ' The report reuses the table last loaded by btnPrikazi, loading it first when none is shown.
        If DataGridView1.DataSource Is Nothing Then
            btnPrikazi_Click(sender, e)
        End If
        rptSql.SetDataSource(DataGridView1.DataSource)
        frmCR.CrystalReportViewer1.ReportSource = rptSql
        rptSql.SetParameterValue("NazivKorisnika", mNazivKorisnika)
        rptSql.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
        rptSql.SetParameterValue("Tel", mTelefon)
        rptSql.SetParameterValue("Fax", mFax)
        rptSql.SetParameterValue("Ziro", mZiro)
        rptSql.SetParameterValue("MB", mOIB)


        rptSql.SetParameterValue("mTel", ml_string(89, "Telefon:"))
        rptSql.SetParameterValue("mFax", ml_string(23, "Fax:"))
        rptSql.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
        rptSql.SetParameterValue("mMB", ml_string(15, "OIB:"))

        rptSql.SetParameterValue("Dokument", "ARTIKLI BEZ NORMATIVA")
        ' The status label comes from the current radio button. It may not match the rows in the
        ' grid if the selection changed after the last load.
        Dim StatusDokumenta As String = ""
        If rbSvi.Checked = True Then
            StatusDokumenta = rbSvi.Text
        ElseIf rbAktivni.Checked = True Then
            StatusDokumenta = rbAktivni.Text
        Else : StatusDokumenta = rbNeaktivni.Text
        End If
        rptSql.SetParameterValue("StatusDokumenta", StatusDokumenta)
        ' The footer joins the version as Major.Minor.Build, the machine name, the user name and
        ' the current time in dd.MM.yyyy HH:mm:ss format.
        rptSql.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
        frmCR.WindowState = FormWindowState.Maximized
        ' frmCR is opened without a modal wait, so this form stays usable behind it.
        frmCR.Show()
    End Sub
End Class
