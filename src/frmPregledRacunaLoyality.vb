''' <summary>
''' Shows the receipts of one loyalty card. The caller sets lblNazivKorisnika and binds dgvRacuni
''' (columns ID, Datum, ImeOperatera, Iznos) before ShowDialog; Ispis prints the list through
''' rptPregledRacunaLoyality.
''' </summary>
Public Class frmPregledRacunaLoyality

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

    Private Sub frmPregledRacunaLoyality_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Runs after every binding, so the caller can rebind and the headers, formats and total are
    ''' applied again each time. Columns not named here, such as ID, keep the defaults the grid gave
    ''' them.
    ''' </summary>
    Private Sub dgvRacuni_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvRacuni.DataBindingComplete
        For Each col As DataGridViewColumn In dgvRacuni.Columns
            Select Case col.Name
                Case "Datum"
                    col.HeaderText = MLString.ml_string(445, "Datum")
                    col.DefaultCellStyle.Format = "dd.MM.yyyy HH:mm"
                Case "ImeOperatera"
                    col.HeaderText = MLString.ml_string(4644, "Djelatnik ")
                    col.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                Case "Iznos"
                    col.HeaderText = MLString.ml_string(633, "Iznos")
                    col.DefaultCellStyle.Format = "#,##0.00"
                    col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End Select
        Next
        ' The total is summed from the bound DataTable's rows, not the grid's rows, so it does not
        ' follow a sort or a filter on its view.
        lblUkupno.Text = Format(Ukupno(), "#,##0.00")
        dgvRacuni.ClearSelection()
    End Sub

    ''' <summary>
    ''' Returns 0 when the DataSource is not a DataTable, for example a DataView, because TryCast
    ''' then gives Nothing. Null amounts are skipped, so 10.50, NULL and 4.50 add up to 15.00.
    ''' </summary>
    Private Function Ukupno() As Decimal
        Dim dt As DataTable = TryCast(dgvRacuni.DataSource, DataTable)
        Dim suma As Decimal = 0
        If dt Is Nothing Then Return 0
        For Each r As DataRow In dt.Rows
            If Not IsDBNull(r("Iznos")) Then suma += r("Iznos")
        Next
        Return suma
    End Function

    Private Sub btnZatvori_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZatvori.Click
        Me.Close()
    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Dim dt As DataTable = TryCast(dgvRacuni.DataSource, DataTable)
        ' The same DataTable rule as Ukupno applies, so an empty list or another kind of data
        ' source prints nothing and shows no message.
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Exit Sub
        Try
            ' The period printed is the one the receipts span (the caller's filter is not passed in).
            Dim prvi As Date = dt.Compute("MIN(Datum)", "")
            ' If every Datum is null, Compute returns DBNull and the conversion to Date throws,
            ' which ends in the Catch.
            Dim zadnji As Date = dt.Compute("MAX(Datum)", "")

            Dim rpt As New rptPregledRacunaLoyality
            rpt.SetDataSource(dt)

            rpt.SetParameterValue("NaslovDokumenta", MLString.ml_string(5118, "LOYALITI PROMET"))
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

            ' The card line on the report is whatever text the caller put in lblNazivKorisnika.
            rpt.SetParameterValue("Kartica", lblNazivKorisnika.Text)
            ' This list has no cost centre, register, supplier or document type filter, so those
            ' parameters are given empty values to keep every report parameter set.
            rpt.SetParameterValue("MT", "")
            rpt.SetParameterValue("Kasa", "")
            rpt.SetParameterValue("Dob", "")
            rpt.SetParameterValue("VrstaDok", "")
            rpt.SetParameterValue("DatumOd", Format(prvi, "dd.MM.yyyy"))
            rpt.SetParameterValue("DatumDo", Format(zadnji, "dd.MM.yyyy"))
            rpt.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
            rpt.SetParameterValue("mKartica", MLString.ml_string(688, "Kartica"))
            rpt.SetParameterValue("mPeriod", MLString.ml_string(417, "Period:"))
            rpt.SetParameterValue("mDatum", MLString.ml_string(445, "Datum"))
            rpt.SetParameterValue("mDjelatnik", MLString.ml_string(1681, "Djelatnik:"))
            rpt.SetParameterValue("mIznos", MLString.ml_string(633, "Iznos"))
            rpt.SetParameterValue("mUkupniIznos", MLString.ml_string(2034, "Ukupni iznos:"))
            rpt.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(DateTime.Now, "dd.MM.yyyy HH:mm:ss"))

            ' This list is modal, so the preview is modal too.
            frmCR.CrystalReportViewer1.ReportSource = rpt
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.ShowDialog()
        Catch ex As Exception
            ' The exception text is shown as is, with the translated "Ispis" title.
            XtraMessageBox.Show(ex.Message, MLString.ml_string(1613, "Ispis"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
