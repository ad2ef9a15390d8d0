' Lets the user choose an active cost centre (MT), a date range and option buttons, then runs the
' stored procedure PrviMinMaxMin and shows its rows in the grid. Printing reuses those rows in a
' Crystal report titled "PREGLED PRVOG ODLASKA U MINUS", shown in the shared viewer form frmCR. If
' nothing has been loaded yet, printing runs the query first. The rbUgo and rbTrg handlers turn
' the gbUgo group on or off.
Partial Public Class frmPregledPrvogMinusa
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub frmPregledPrvogMinusa_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Ucitaj mt-e
        Dim t1 As DataTable
        t1 = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 order by MT", Nothing, True)
        Me.cboMT.DataSource = t1
        Me.cboMT.DisplayMember = "NazivMT"
        Me.cboMT.ValueMember = "MT"
        ' The default MT comes from the saved setting Bratenex/OM/DefMT. Val turns a missing or
        ' non-numeric value into 0.
        Me.cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))


        ' DEFAULTNI pp i DP
        Me.dtpDatumOd.Value = DateSerial(Date.Now.Year, 1, 1)
        ' The Date is joined to " 23:59:59" as text, and the text is converted back to a Date
        ' under the current culture. For a 30-day month, the range ends on day 30 at 23:59:59.
        Me.dtpDatumDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month)) & " 23:59:59"
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        ' Called with False before the query and True after it. DoEvents lets the form repaint
        ' before the blocking database call.
        poruka_radim(False, "", "")
        Application.DoEvents()

        Dim param(6) As SqlClient.SqlParameter
        Dim cmm2 As New SqlClient.SqlCommand

        param(0) = New SqlClient.SqlParameter("@MT", SqlDbType.Int)
        param(0).Value = Me.cboMT.SelectedValue
        param(1) = New SqlClient.SqlParameter("@dateStart", SqlDbType.DateTime)
        ' Formatting cuts both ends to whole-day bounds, so any time of day the pickers hold is
        ' ignored.
        param(1).Value = Format(Me.dtpDatumOd.Value, "yyyy-MM-dd 00:00:00")
        param(2) = New SqlClient.SqlParameter("@dateEnd", SqlDbType.DateTime)
        param(2).Value = Format(Me.dtpDatumDo.Value, "yyyy-MM-dd 23:59:59")
        param(3) = New SqlClient.SqlParameter("@VrstaSkladista", SqlDbType.NVarChar)
        ' "T" is sent only when rbTrg is checked. Every other state sends "U".
        param(3).Value = IIf(rbTrg.Checked = True, "T", "U")
        param(4) = New SqlClient.SqlParameter("@IDArtikla", SqlDbType.BigInt)
        ' This form always passes 0 for both @IDArtikla and @odjel.
        param(4).Value = 0
        param(5) = New SqlClient.SqlParameter("@odjel", SqlDbType.BigInt)
        param(5).Value = 0
        param(6) = New SqlClient.SqlParameter("@VrstaArt", SqlDbType.Int)
        ' Sends 1 for rbHrana, 2 for rbPice and 0 when neither is checked.
        param(6).Value = IIf(rbHrana.Checked, 1, IIf(rbPice.Checked, 2, 0))

        Dim Tbl As DataTable = Nothing
        Tbl = SelectFromSP("PrviMinMaxMin", param, Nothing)

        Me.dg.DataSource = Tbl

        poruka_radim(True, "", "")
    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Dim Rpt As New rptPregledPrvogiMaxMinusa

        ' Prints the rows already shown. If there are none, it loads them first and stops if the
        ' grid is still empty.
        If Me.dg.DataSource Is Nothing Then btnPrikazi_Click(sender, e)
        If Me.dg.DataSource Is Nothing Then Exit Sub
        Rpt.SetDataSource(Me.dg.DataSource)

        frmCR.CrystalReportViewer1.ReportSource = Rpt

        Rpt.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
        Rpt.SetParameterValue("mPeriod", ml_string(417, "Period:"))

        Rpt.SetParameterValue("mNazivArtikla", ml_string(120, "Naziv artikla"))
        Rpt.SetParameterValue("mDatumMinusa", ml_string(6640, "Datum minusa"))
        Rpt.SetParameterValue("mDokument", ml_string(1484, "Dokument"))
        Rpt.SetParameterValue("mMaxMinus", ml_string(2628, "Max.minus"))

        Rpt.SetParameterValue("NaslovDokumenta", ml_string(6641, "PREGLED PRVOG ODLASKA U MINUS"))
        ' zaglavlje.....
        Rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
        Rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
        Rpt.SetParameterValue("Tel", mTelefon)
        Rpt.SetParameterValue("Fax", mFax)
        Rpt.SetParameterValue("Ziro", mZiro)
        Rpt.SetParameterValue("MB", mOIB)

        Rpt.SetParameterValue("mTel", ml_string(89, "Telefon:"))
        Rpt.SetParameterValue("mFax", ml_string(23, "Fax:"))
        Rpt.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
        Rpt.SetParameterValue("mMB", ml_string(15, "OIB:"))

        Rpt.SetParameterValue("MT", Me.cboMT.Text)

        Rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

        ' The report gets the raw picker values, not the whole-day bounds sent to the procedure.
        Rpt.SetParameterValue("DatumOd", Me.dtpDatumOd.Value)
        Rpt.SetParameterValue("DatumDo", Me.dtpDatumDo.Value)

        frmCR.WindowState = FormWindowState.Maximized
        frmCR.Show()
    End Sub

    Private Sub rbUgo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbUgo.CheckedChanged
        If rbUgo.Checked = True Then
            Me.gbUgo.Enabled = True
        End If
    End Sub

    Private Sub rbTrg_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbTrg.CheckedChanged
        If rbTrg.Checked = True Then
            Me.gbUgo.Enabled = False
        End If
    End Sub

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a static setting, so this affects every DevExpress control in the
        ' application.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
