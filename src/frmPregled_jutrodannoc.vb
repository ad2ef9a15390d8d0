' A form that queries a stored procedure for one cost centre, or all of them, over a date range,
' with the rows split into three time-of-day windows (morning, day, night). The results are shown
' in a grid, and the same data can be printed as a Crystal report or exported to an Excel file.
' Load restores the defaults and the time windows from user settings. The show button runs the
' query and saves the windows back. The print and export buttons both read the grid's DataSource,
' so they need the show button to have been used first.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports DevExpress.XtraEditors
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

Public Class frmPregled_jutrodannoc

    ''' <summary>
    ''' Applies the shared colour scheme after InitializeComponent so the designer controls exist,
    ''' and sets the DevExpress localizer used by XtraMessageBox.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub frmPregled_jutrodannoc_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim dt As DataTable
        Dim strSQL As String

        ' The second SELECT adds a synthetic row with MT 0 meaning all cost centres. It yields one
        ' row per MT row, and UNION collapses these into one, so it only appears when MT has at
        ' least one row. Ordering by column 1 puts code 0 before any positive code.
        strSQL = "SELECT MT,NazivMT " & _
                "from MT where Aktivan = 1 " & _
                "UNION " & _
                "SELECT 0 as MT, 'SVA MJESTA TROŠKA' as NazivMT " & _
                "from MT order by 1"

        dt = modSmartOffice.SelectResult(strSQL, Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        cboMT.DataSource = dt
        ' The stored default is text: Val("3") gives 3 and CLng gives 3, which selects that cost
        ' centre. A missing setting gives "0", which selects the all-cost-centres row.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))


        ' The range defaults to the whole current month. In a 30-day month it runs from day 1 to
        ' day 30, because DaysInMonth supplies the last day.
        dtpOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        dtpDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, DateTime.DaysInMonth(DateTime.Now.Year, DateTime.Now.Month))

        ' With the defaults, the three windows cover the whole day with one-second boundaries:
        ' 08:00:00–12:00:00, 12:00:01–19:00:00, and 19:00:01–07:59:59. The night window crosses
        ' midnight.
        tx_jutro_od.Text = GetSetting("Bratenex", "OM", "JutroOD", "08:00:00")
        tx_jutro_do.Text = GetSetting("Bratenex", "OM", "JutroDO", "12:00:00")
        tx_dan_od.Text = GetSetting("Bratenex", "OM", "DanOD", "12:00:01")
        tx_dan_do.Text = GetSetting("Bratenex", "OM", "DanDO", "19:00:00")
        tx_noc_od.Text = GetSetting("Bratenex", "OM", "NocOD", "19:00:01")
        tx_noc_do.Text = GetSetting("Bratenex", "OM", "NocDO", "07:59:59")

        ch_sumarno.Checked = False

    End Sub

    ''' <summary>
    ''' Builds the eleven parameters in the order the array indexes them, binds the returned table
    ''' to the grid, then stores the time windows so the next Load restores them.
    ''' </summary>
    Private Sub btn_prikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_prikazi.Click

        Dim sqlParameters(10) As SqlClient.SqlParameter
        Dim cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand

        ' Paired with the call passing True once the grid is bound. DoEvents lets pending UI
        ' messages run before the blocking query.
        poruka_radim(False, "", "")
        Application.DoEvents()

        sqlParameters(0) = New SqlClient.SqlParameter("@MT", SqlDbType.Int)
        ' SelectedValue is 0 for the all-cost-centres row added in Load.
        sqlParameters(0).Value = cboMT.SelectedValue

        sqlParameters(1) = New SqlClient.SqlParameter("@datum_od", SqlDbType.DateTime)
        ' The date is sent as text, starting at midnight on the first day and ending at 23:59:59
        ' on the last, so the whole final day is included.
        sqlParameters(1).Value = Format$(dtpOd.Value, "yyyy-MM-dd 00:00:00")

        sqlParameters(2) = New SqlClient.SqlParameter("@datum_do", SqlDbType.DateTime)
        sqlParameters(2).Value = Format$(dtpDo.Value, "yyyy-MM-dd 23:59:59")

        sqlParameters(3) = New SqlClient.SqlParameter("@jutro_od", SqlDbType.NVarChar)
        ' The time windows are sent as the raw textbox text. No parsing or validation happens
        ' here.
        sqlParameters(3).Value = tx_jutro_od.Text

        sqlParameters(4) = New SqlClient.SqlParameter("@jutro_do", SqlDbType.NVarChar)
        sqlParameters(4).Value = tx_jutro_do.Text

        sqlParameters(5) = New SqlClient.SqlParameter("@dan_od", SqlDbType.NVarChar)
        sqlParameters(5).Value = tx_dan_od.Text

        sqlParameters(6) = New SqlClient.SqlParameter("@dan_do", SqlDbType.NVarChar)
        sqlParameters(6).Value = tx_dan_do.Text

        sqlParameters(7) = New SqlClient.SqlParameter("@noc_od", SqlDbType.NVarChar)
        sqlParameters(7).Value = tx_noc_od.Text

        sqlParameters(8) = New SqlClient.SqlParameter("@noc_do", SqlDbType.NVarChar)
        sqlParameters(8).Value = tx_noc_do.Text

        sqlParameters(9) = New SqlClient.SqlParameter("@skupno", SqlDbType.Bit)
        ' This value can only be true when the all-cost-centres row is selected, because the
        ' selection handler clears and hides the box otherwise.
        sqlParameters(9).Value = ch_sumarno.Checked

        sqlParameters(10) = New SqlClient.SqlParameter("@repka", SqlDbType.Bit)
        sqlParameters(10).Value = cbrepka.Checked


        Dim dt As DataTable = Nothing
        dt = SelectFromSP("DajPregled_JutroDanNoc", sqlParameters, Nothing)
        Me.grdView.DataSource = dt

        poruka_radim(True, "", "")

        ' The windows are saved only after the query call returns. The cost centre is not written
        ' back, so DefMT keeps whatever value it already had.
        SaveSetting("Bratenex", "OM", "JutroOD", tx_jutro_od.Text)
        SaveSetting("Bratenex", "OM", "JutroDO", tx_jutro_do.Text)
        SaveSetting("Bratenex", "OM", "DanOD", tx_dan_od.Text)
        SaveSetting("Bratenex", "OM", "DanDO", tx_dan_do.Text)
        SaveSetting("Bratenex", "OM", "NocOD", tx_noc_od.Text)
        SaveSetting("Bratenex", "OM", "NocDO", tx_noc_do.Text)

    End Sub

    Private Sub btn_odustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_odustani.Click
        Me.Close()
    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
        ' The summary option is offered only for MT 0. For any single cost centre it is unchecked
        ' before being hidden, so a stale tick is never sent as @skupno.
        If cboMT.SelectedValue = 0 Then
            ch_sumarno.Visible = True
        Else
            ch_sumarno.Checked = False
            ch_sumarno.Visible = False
        End If
    End Sub

    Private Sub btn_ispis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ispis.Click

        ' The report is fed the DataTable currently bound to the grid, so it prints exactly what
        ' the last show returned.
        Dim rpt As New rptPregledDanJutroNoc

        rpt.SetDataSource(Me.grdView.DataSource)

        frmCR.CrystalReportViewer1.ReportSource = rpt

        ' Every caption in the report comes from a parameter, each looked up by number with a
        ' fallback text.
        rpt.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
        rpt.SetParameterValue("mPeriod", ml_string(417, "Period:"))
        rpt.SetParameterValue("mTjedan", ml_string(6475, "TJEDAN"))
        rpt.SetParameterValue("mDanUTjednu", ml_string(6476, "Dan u tjednu"))
        rpt.SetParameterValue("mDatum", ml_string(445, "Datum"))
        rpt.SetParameterValue("mJutro", ml_string(1937, "Jutro"))
        rpt.SetParameterValue("mJ", ml_string(6477, "J %"))
        rpt.SetParameterValue("mDan", ml_string(1936, "Dan"))
        rpt.SetParameterValue("mD", ml_string(6478, "D %"))
        rpt.SetParameterValue("mNoc", ml_string(1942, "Noć"))
        rpt.SetParameterValue("mN", ml_string(6479, "N %"))
        rpt.SetParameterValue("mUkupno", ml_string(2063, "Ukupno"))
        rpt.SetParameterValue("NaslovDokumenta", ml_string(6480, "PREGLED PROMETA JUTRO - DAN - NOĆ"))

        ' The company header fields come from module-level values, not from the query.
        rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
        rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
        rpt.SetParameterValue("Tel", mTelefon)
        rpt.SetParameterValue("Fax", mFax)
        rpt.SetParameterValue("Ziro", mZiro)
        rpt.SetParameterValue("MB", mOIB)

        rpt.SetParameterValue("mTel", ml_string(89, "Telefon:"))
        rpt.SetParameterValue("mFax", ml_string(23, "Fax:"))
        rpt.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
        rpt.SetParameterValue("mMB", ml_string(15, "OIB:"))

        rpt.SetParameterValue("MT", cboMT.Text)

        ' The footer line combines the program version as major.minor.build, the computer name,
        ' the user name and the current timestamp.
        rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & _
            My.User.Name & ", " & Format$(Date.Now, "dd.MM.yyyy HH:mm:ss"))

        rpt.SetParameterValue("DatumOd", dtpOd.Value)
        rpt.SetParameterValue("DatumDo", dtpDo.Value)


        ' The shared viewer form is maximised and shown without blocking, so this form stays
        ' usable.
        frmCR.WindowState = FormWindowState.Maximized
        frmCR.Show()

    End Sub

    Private Sub btn_excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_excel.Click

        ' Nothing happens when the grid is empty, so no empty file is written.
        If grdView.Rows.Count > 0 Then

            ' The export reads the grid's bound DataTable, not the grid rows, so any grid-side
            ' sorting or filtering is not reflected.
            Dim dtGrid As DataTable = grdView.DataSource
            Dim dt As DataTable = New DataTable
            Dim dr As DataRow = Nothing
            ' Every export column is text, so the figures are written exactly as the strings
            ' produced in the loop.
            Dim dcTjedan As DataColumn = New DataColumn("Tjedan", GetType(String))
            Dim dcDan As DataColumn = New DataColumn("Dan", GetType(String))
            Dim dcDatum As DataColumn = New DataColumn("Datum", GetType(String))
            Dim dcJutroI As DataColumn = New DataColumn("Jutro_i", GetType(String))
            Dim dcJutroP As DataColumn = New DataColumn("Jutro_p", GetType(String))
            Dim dcDanI As DataColumn = New DataColumn("Dan_i", GetType(String))
            Dim dcDanP As DataColumn = New DataColumn("Dan_p", GetType(String))
            Dim dcNocI As DataColumn = New DataColumn("Noc_i", GetType(String))
            Dim dcNocP As DataColumn = New DataColumn("Noc_p", GetType(String))
            Dim dcUkupno As DataColumn = New DataColumn("Ukupno", GetType(String))

            dt.Columns.Add(dcTjedan)
            dt.Columns.Add(dcDan)
            dt.Columns.Add(dcDatum)
            dt.Columns.Add(dcJutroI)
            dt.Columns.Add(dcJutroP)
            dt.Columns.Add(dcDanI)
            dt.Columns.Add(dcDanP)
            dt.Columns.Add(dcNocI)
            dt.Columns.Add(dcNocP)
            dt.Columns.Add(dcUkupno)

            For i As Integer = 0 To dtGrid.Rows.Count() - 1

                dr = dt.NewRow
                dr("Tjedan") = dtGrid.Rows(i)("tjedan")
                dr("Dan") = dtGrid.Rows(i)("danIme")
                dr("Datum") = dtGrid.Rows(i)("datum")
                ' The value is converted to text first, and any comma is then replaced with a dot.
                ' A value rendered as "1234,56" is written as "1234.56".
                dr("Jutro_i") = String.Format("{0:n2}", dtGrid.Rows(i)("jutro").ToString()).Replace(",", ".")
                dr("Jutro_p") = String.Format("{0:n2}", dtGrid.Rows(i)("jutro_p").ToString()).Replace(",", ".")
                dr("Dan_i") = String.Format("{0:n2}", dtGrid.Rows(i)("dan").ToString()).Replace(",", ".")
                dr("Dan_p") = String.Format("{0:n2}", dtGrid.Rows(i)("dan_p").ToString()).Replace(",", ".")
                dr("Noc_i") = String.Format("{0:n2}", dtGrid.Rows(i)("noc").ToString()).Replace(",", ".")
                dr("Noc_p") = String.Format("{0:n2}", dtGrid.Rows(i)("noc_p").ToString()).Replace(",", ".")
                dr("Ukupno") = String.Format("{0:n2}", dtGrid.Rows(i)("ukupno").ToString()).Replace(",", ".")
                dt.Rows.Add(dr)

            Next i

            Dim putanja As String = ""

            ' The file name is built from the export folder, the cost-centre text and both dates.
            ' `putanja` starts empty and is shown in the error box if the export reports failure.
            If Not ExportToExcel(mSmartOfficeTalvenor & "\MT " & cboMT.Text & "_od_" & Format$(dtpOd.Value, "dd.MM.yyyy") & "_do_" & Format$(dtpDo.Value, "dd.MM.yyyy") & "_JutroDanNoc.xls", dt, "", putanja) Then
                XtraMessageBox.Show(ml_string(4960, "GREŠKA PRI EXPORTU U EXCEL") & vbCrLf & vbCrLf & putanja, ml_string(4961, "FinPregled"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                XtraMessageBox.Show(ml_string(4962, "Kreirana je datoteka : ") & mSmartOfficeTalvenor & "\MT " & cboMT.Text & ml_string(4963, " od ") & Format$(dtpOd.Value, "dd.MM.yyyy") & ml_string(4964, " do ") & Format$(dtpDo.Value, "dd.MM.yyyy") & "JutroDanNoc.xls", ml_string(4965, "Kreiranje xls-a"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Adds footer sums for the total and the three window columns, fixes them at the bottom, and
    ''' shows a single flat band. It relies on the procedure returning columns named ukupno, jutro,
    ''' dan and noc.
    ''' </summary>
    Private Sub grdView_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles grdView.InitializeLayout

        Dim sBoldRow As String = "ukupno"
        Dim c1 As UltraGridColumn = e.Layout.Bands(0).Columns(sBoldRow)

        Dim sBoldRowC2 As String = "jutro"
        Dim c2 As UltraGridColumn = e.Layout.Bands(0).Columns(sBoldRowC2)

        Dim sBoldRowC3 As String = "dan"
        Dim c3 As UltraGridColumn = e.Layout.Bands(0).Columns(sBoldRowC3)

        Dim sBoldRowC4 As String = "noc"
        Dim c4 As UltraGridColumn = e.Layout.Bands(0).Columns(sBoldRowC4)

        If e.Layout.Bands(0).Summaries.Count < 1 Then
            'Tu provjeravam da li imam dodanih vrstica u summaryu, ako imam ne treba ih ponovno dodavati


            Dim s As SummarySettings = e.Layout.Bands(0).Summaries.Add("", SummaryType.Sum, c1)
            ' Two decimal places, right-aligned to match the numeric cells.
            s.DisplayFormat = "{0:n2}"
            s.Appearance.TextHAlign = HAlign.Right


            Dim s2 As SummarySettings = e.Layout.Bands(0).Summaries.Add("", SummaryType.Sum, c2)
            s2.DisplayFormat = "{0:n2}"
            s2.Appearance.TextHAlign = HAlign.Right


            Dim s3 As SummarySettings = e.Layout.Bands(0).Summaries.Add("", SummaryType.Sum, c3)
            s3.DisplayFormat = "{0:n2}"
            s3.Appearance.TextHAlign = HAlign.Right

            Dim s4 As SummarySettings = e.Layout.Bands(0).Summaries.Add("", SummaryType.Sum, c4)
            s4.DisplayFormat = "{0:n2}"
            s4.Appearance.TextHAlign = HAlign.Right

        End If

        ' These settings are applied on every layout pass, unlike the summaries, which are added
        ' only once.
        e.Layout.Override.SummaryDisplayArea = SummaryDisplayAreas.BottomFixed

        e.Layout.ViewStyle = ViewStyle.SingleBand
        e.Layout.ViewStyleBand = ViewStyleBand.Vertical

    End Sub

  
End Class
