''' <summary>
''' Lists the articles that would go below zero if a document were closed or reversed. The
''' callers fill the four labels and bind dgv (columns EAN, Naziv, Zaliha, UnesenaKolicina) before
''' ShowDialog; Ispis prints the same list through rptArtikliUMinusu.
''' </summary>
Public Class frmArtikliUMinusu

    ''' <summary>
    ''' Shows a caller-filled list with column headers and number formats set after binding, and
    ''' closes on Escape or the close button. Printing passes the grid's DataTable to the report,
    ''' with company details and the document labels the caller filled. Setting the DevExpress
    ''' localizer here changes it for every DevExpress dialog in the application, not only this
    ''' form.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

    Private Sub frmArtikliUMinusu_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub dgv_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgv.DataBindingComplete
        ' The callers build the table with the columns EAN, Naziv, Zaliha and UnesenaKolicina.
        For Each col As DataGridViewColumn In dgv.Columns
            ' Columns not listed here, such as EAN, keep the header and sizing that binding gave
            ' them.
            Select Case col.Name
                Case "Naziv"
                    col.HeaderText = MLString.ml_string(120, "Naziv artikla")
                    ' Fill lets the name column take whatever width the other columns leave.
                    col.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                Case "Zaliha"
                    col.HeaderText = MLString.ml_string(379, "Zaliha")
                    ' This format only affects numeric cell values: 1234.5 shows as "1,234.500"
                    ' under the current culture's separators.
                    col.DefaultCellStyle.Format = "#,##0.000"
                    col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Case "UnesenaKolicina"
                    col.HeaderText = MLString.ml_string(6397, "Unesena količina")
                    col.DefaultCellStyle.Format = "#,##0.000"
                    col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End Select
        Next
        ' Binding selects the first row by default, so clearing it leaves no row highlighted.
        dgv.ClearSelection()
    End Sub

    Private Sub btnZatvori_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZatvori.Click
        Me.Close()
    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        ' TryCast gives Nothing when the source is not a DataTable, such as a DataView, so
        ' printing then does nothing, just as it does for an empty list.
        Dim dt As DataTable = TryCast(dgv.DataSource, DataTable)
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Exit Sub
        Try
            Dim rpt As New rptArtikliUMinusu
            rpt.SetDataSource(dt)

            ' NazivDokumenta and VrstaDok both come from lblVrstaDok, and MT and Otpremno both
            ' come from lblMT further down.
            rpt.SetParameterValue("NazivDokumenta", lblVrstaDok.Text)
            rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rpt.SetParameterValue("Tel", mTelefon)
            rpt.SetParameterValue("Fax", mFax)
            rpt.SetParameterValue("Ziro", mZiro)
            rpt.SetParameterValue("MB", mMB)
            rpt.SetParameterValue("OIB", mOIB)
            rpt.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
            rpt.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
            rpt.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
            rpt.SetParameterValue("mMB", MLString.ml_string(3393, "MB:"))
            rpt.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))

            ' Datum is the print time, while the document's own date goes to DatumDok from the
            ' label.
            rpt.SetParameterValue("Datum", Format(Date.Now, "dd.MM.yyyy HH:mm"))
            rpt.SetParameterValue("MT", lblMT.Text)
            rpt.SetParameterValue("Otpremno", lblMT.Text)
            rpt.SetParameterValue("VrstaDok", lblVrstaDok.Text)
            rpt.SetParameterValue("DatumDok", lblDatumDok.Text)
            rpt.SetParameterValue("BrDok", lblBrojDok.Text)
            rpt.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
            rpt.SetParameterValue("mDatumDokumenta", MLString.ml_string(6373, "Datum dokumenta:"))
            rpt.SetParameterValue("mBrojDokumenta", MLString.ml_string(2434, "Broj dokumenta:"))
            rpt.SetParameterValue("mNaziv", MLString.ml_string(120, "Naziv artikla"))
            rpt.SetParameterValue("mZaliha", MLString.ml_string(379, "Zaliha"))
            rpt.SetParameterValue("mUnesenaKolicina", MLString.ml_string(6397, "Unesena količina"))
            ' The footer joins major.minor.build, the machine name, the user name and a timestamp
            ' to the seconds, separated by ", ".
            rpt.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(DateTime.Now, "dd.MM.yyyy HH:mm:ss"))

            ' This list is modal, so the preview is modal too.
            frmCR.CrystalReportViewer1.ReportSource = rpt
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.ShowDialog()
        Catch ex As Exception
            ' Any failure while building or showing the report ends up here, and this list stays
            ' open.
            XtraMessageBox.Show(ex.Message, MLString.ml_string(1613, "Ispis"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
