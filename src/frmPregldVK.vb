' Lists documents for the VK report, filtered by MT, document type and date range, and prints
' them. On load the form fills the two combo boxes and sets the dates to the current month. The
' fetch button calls the stored procedure get_za_VanjskaKnjizenja and binds the result to
' grdPodatci. Binding fires InitializeLayout, which adds bold sum rows under the amount columns.
' The print button hands the grid's bound DataTable to rptPregledVK in frmCR, so something must be
' fetched first.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.OracleClient
Imports System.Data.SqlServerCe.SqlCeConnection
Imports System.Data.SqlServerCe.SqlCeCommand
Imports System.ComponentModel
Imports System.ServiceModel
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports SmartOffice.modSmartOffice

Public Class frmPregldVK

#Region "Init"
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)

        ' Localizer.Active is a static DevExpress setting, so opening this form switches the
        ' localizer for every DevExpress editor in the application.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer

        ' Add any initialization after the InitializeComponent() call.

    End Sub
#End Region

    Private Sub frmPregldVK_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The first row has value 0 and the text 'Sva mjesta troška', so index 0 means "all MT".
        ' It comes from "top 1 ... from mt", so it appears only when mt has at least one row; with
        ' an empty list, SelectedIndex = 0 below cannot succeed.
        Dim ds As DataTable = modSmartOffice.SelectResult("select top 1 0 as mt,'Sva mjesta troška' as NazivMT from mt union all SELECT mt,NazivMT FROM mt where isnull(aktivan,0)=1", Nothing, True)
        cboMT.DataSource = ds
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        cboMT.SelectedIndex = 0

        Dim dsVRD As DataTable = modSmartOffice.SelectResult("select vk_vrste_dok,vk_opis_vd,naziv_datoteke from vkvrstedok", Nothing, True)
        cboVRD.DataSource = dsVRD
        cboVRD.DisplayMember = "vk_opis_vd"
        cboVRD.ValueMember = "vk_vrste_dok"
        cboVRD.SelectedIndex = 0

        ' The default range is the whole current month. In February of a leap year, for example,
        ' DaysInMonth gives 29, so the range is the 1st to the 29th.
        dtpOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        dtpDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month))
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnPrijenosPodatakaNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrijenosPodatakaNew.Click

        Dim arrSqlParam(4) As SqlParameter
        Dim dsPodaci As DataTable = Nothing

        arrSqlParam(0) = New SqlParameter("@MT", SqlDbType.BigInt)
        arrSqlParam(1) = New SqlParameter("@od", SqlDbType.DateTime)
        arrSqlParam(2) = New SqlParameter("@do", SqlDbType.DateTime)
        arrSqlParam(3) = New SqlParameter("@vrdok", SqlDbType.NVarChar)
        arrSqlParam(4) = New SqlParameter("@tipknjizenja", SqlDbType.NVarChar)

        ' The first combo row stands for all MT, and the procedure receives 0 for it. Any other
        ' row sends the selected mt value.
        arrSqlParam(0).Value = If(cboMT.SelectedIndex = 0, 0, cboMT.SelectedValue)
        ' Formatting to a date-only string and parsing it back drops the time part the picker
        ' carries, so the range starts at midnight.
        arrSqlParam(1).Value = DateTime.Parse(Format(dtpOd.Value, "yyyy-MM-dd 00:00:00"))
        ' This stretches the end date to the last second of the day. A picker value of 15 Mar
        ' 14:20 becomes 15 Mar 23:59:59, so documents from that afternoon are included.
        arrSqlParam(2).Value = DateTime.Parse(Format(dtpDo.Value, "yyyy-MM-dd 23:59:59"))
        arrSqlParam(3).Value = cboVRD.SelectedValue
        ' The procedure always receives an empty string for @tipknjizenja from this form.
        arrSqlParam(4).Value = ""

        dsPodaci = modSmartOffice.SelectFromSP("get_za_VanjskaKnjizenja", arrSqlParam, Nothing)

        ' Setting DataSource raises grdPodatci.InitializeLayout, which adds the summaries.
        grdPodatci.DataSource = dsPodaci
    End Sub

    ''' <summary>
    ''' Adds a Sum summary to band 0, keyed by name and shown under the column it totals. The Exists
    ''' check avoids adding a second summary with the same key when the layout is initialized again
    ''' after a new fetch. With "{0:n2}", a total of 1234.5 shows as 1,234.50 under an en-US
    ''' culture.
    ''' </summary>
    Private Sub BuildSuma(ByVal name As String, ByVal col As UltraGridColumn)
        Dim smry As SummarySettings
        If Not grdPodatci.DisplayLayout.Bands(0).Summaries.Exists(name) Then
            smry = grdPodatci.DisplayLayout.Bands(0).Summaries.Add(name, Infragistics.Win.UltraWinGrid.SummaryType.Sum, col)
            smry.SummaryPositionColumn = col
            smry.SummaryPosition = Infragistics.Win.UltraWinGrid.SummaryPosition.UseSummaryPositionColumn
            smry.Appearance.FontData.Bold = DefaultableBoolean.True
            smry.Appearance.ForeColor = Color.Black
            smry.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            smry.DisplayFormat = "{0:n2}"
        End If
    End Sub

    ''' <summary>
    ''' Every column named below must be present in the procedure's result, because each one is
    ''' looked up by key in band 0.
    ''' </summary>
    Private Sub grdPodatci_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles grdPodatci.InitializeLayout
        grdPodatci.DisplayLayout.Override.AllowRowSummaries = AllowRowSummaries.True
        BuildSuma("nbvvr", grdPodatci.DisplayLayout.Bands(0).Columns("nbvvr"))
        BuildSuma("prdvr", grdPodatci.DisplayLayout.Bands(0).Columns("prdvr"))
        BuildSuma("pretpizn", grdPodatci.DisplayLayout.Bands(0).Columns("pretpizn"))
        BuildSuma("pretposn", grdPodatci.DisplayLayout.Bands(0).Columns("pretposn"))
        BuildSuma("porezosn", grdPodatci.DisplayLayout.Bands(0).Columns("porezosn"))
        BuildSuma("porizn", grdPodatci.DisplayLayout.Bands(0).Columns("porizn"))
        BuildSuma("pptosn", grdPodatci.DisplayLayout.Bands(0).Columns("pptosn"))
        BuildSuma("pptizn", grdPodatci.DisplayLayout.Bands(0).Columns("pptizn"))
        BuildSuma("marza", grdPodatci.DisplayLayout.Bands(0).Columns("marza"))
        BuildSuma("ambalaza", grdPodatci.DisplayLayout.Bands(0).Columns("ambalaza"))
        BuildSuma("dobavlj", grdPodatci.DisplayLayout.Bands(0).Columns("dobavlj"))
        BuildSuma("osnovica25", grdPodatci.DisplayLayout.Bands(0).Columns("osnovica25"))
        BuildSuma("porez25", grdPodatci.DisplayLayout.Bands(0).Columns("porez25"))
        BuildSuma("osnovica23", grdPodatci.DisplayLayout.Bands(0).Columns("osnovica23"))
        BuildSuma("porez23", grdPodatci.DisplayLayout.Bands(0).Columns("porez23"))
        BuildSuma("osnovica10", grdPodatci.DisplayLayout.Bands(0).Columns("osnovica10"))
        BuildSuma("porez10", grdPodatci.DisplayLayout.Bands(0).Columns("porez10"))
        BuildSuma("osnovica5", grdPodatci.DisplayLayout.Bands(0).Columns("osnovica5"))
        BuildSuma("porez5", grdPodatci.DisplayLayout.Bands(0).Columns("porez5"))
        ' Only the summary key is lower case here; the column is looked up under its upper-case
        ' key.
        BuildSuma("osnovica0", grdPodatci.DisplayLayout.Bands(0).Columns("OSNOVICA0"))
        BuildSuma("neoporezivo", grdPodatci.DisplayLayout.Bands(0).Columns("NEOPOREZIVO"))
        ' The summary key "nepriznati" differs from its column key NEPRIZN_TROSAK, and Exists
        ' checks only the summary key.
        BuildSuma("nepriznati", grdPodatci.DisplayLayout.Bands(0).Columns("NEPRIZN_TROSAK"))
    End Sub

    Private Sub btnIspis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnIspis.Click

        ' Printing needs at least one grid row, so the user gets a message instead of an empty
        ' report.
        If grdPodatci.Rows.Count < 1 Then
            modSmartOffice.Poruka("Nema podataka za ispis")
            Exit Sub
        End If

        Dim rptReport As New rptPregledVK
        frmCR.CrystalReportViewer1.ReportSource = rptReport
        ' Only the report's first data source connection is switched to integrated security.
        rptReport.DataSourceConnections(0).IntegratedSecurity = True

        ' The report uses the same DataTable the grid shows, so it contains the rows from the last
        ' fetch.
        rptReport.SetDataSource(grdPodatci.DataSource)

        ' Each caption is taken from ml_string using an id and its default text.
        rptReport.SetParameterValue("NaslovDokumenta", ml_string(6461, "PREGLED DOKUMENATA ZA VK"))
        rptReport.SetParameterValue("mMT", ml_string(6462, "Odabrano MT :"))
        rptReport.SetParameterValue("mPeriod", ml_string(6463, "Za period :"))
        rptReport.SetParameterValue("mOpis", ml_string(6464, "OPIS"))
        rptReport.SetParameterValue("mDatumPP", ml_string(6465, "DATUM_PP"))
        rptReport.SetParameterValue("mNBVvr", ml_string(6466, "NBV VR"))
        rptReport.SetParameterValue("mPRDvr", ml_string(6467, "PRD VR"))
        rptReport.SetParameterValue("mPoreznaOsn", ml_string(6468, "POREZ OSN"))
        rptReport.SetParameterValue("mPorezIzn", ml_string(6469, "POREZ IZN"))
        rptReport.SetParameterValue("mPPTizn", ml_string(6470, "PPT IZN"))
        rptReport.SetParameterValue("mMarza", ml_string(6471, "MARŽA"))
        rptReport.SetParameterValue("mPretporez", ml_string(6472, "PRETPOREZ"))
        rptReport.SetParameterValue("mDOBizn", ml_string(6473, "DOB.IZN"))
        rptReport.SetParameterValue("mOIB", ml_string(69, "OIB"))
        rptReport.SetParameterValue("mBrojDok", ml_string(6474, "BROJ_DOK."))

        rptReport.SetParameterValue("naziv_korisnika", modSmartOffice.mNazivKorisnika)
        ' The header values are read from the controls at print time. If the filters were changed
        ' after the last fetch, the header can differ from the rows printed.
        rptReport.SetParameterValue("opis_dokumenta", cboVRD.Text)
        rptReport.SetParameterValue("mt_opis", cboMT.Text)
        rptReport.SetParameterValue("datum_od", dtpOd.Value)
        rptReport.SetParameterValue("datum_do", dtpDo.Value)

        modSmartOffice.poruka_radim(False, "", "")
        ' frmCR is used through its default instance, and the viewer already has this report
        ' assigned.
        frmCR.Show()

    End Sub
End Class
