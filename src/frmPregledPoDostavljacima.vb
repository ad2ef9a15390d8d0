' Shows delivery totals per deliverer for one MT and date range, and lets the user print the
' article breakdown for one deliverer. Load fills the MT combo and defaults the range to the
' current month. btnPrikazi fills dgvDostava with one summary row per deliverer. Clicking a row
' fills dgvStavke with that deliverer's article totals and records the filters that were used.
' btnIspis builds the report from dgvStavke and those recorded filters, so a row must be clicked
' before printing.
Imports DevExpress.XtraEditors.Controls

Public Class frmPregledPoDostavljacima
    ''' <summary>
    ''' These three fields keep the MT text and dates from the last successful article query, so the
    ''' report header matches the data in dgvStavke even if the combo or date pickers change
    ''' afterwards.
    ''' </summary>
    Private mPrikazMT As String = ""
    Private mPrikazOd As Date
    Private mPrikazDo As Date

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub frmPregledPoDostavljacima_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim dt As DataTable

        ' Only rows with Aktivan=1 are listed, ordered by MT; the combo shows NazivMT, and its
        ' SelectedValue (MT) is put straight into both queries' WHERE clauses.
        dt = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 order by MT", Nothing, True)

        cboMT.DataSource = dt
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        ' The range covers the whole current month: day 1 to DaysInMonth, for example day 30 in a
        ' 30-day month.
        dtpDatumOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        dtpDatumDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month))
    End Sub

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Dim dt As DataTable

        Call poruka_radim(False, "", "")
        Application.DoEvents()

        Try
            ' The join repeats each MPRGlava row once per item, so deliveries are counted as
            ' DISTINCT header IDs while Iznos sums every item. Headers with Dostavljac 0 are
            ' excluded. The dates are stretched from 00:00:00 on the start day to 23:59:59 on the
            ' end day.
            dt = SelectResult(" select Dostavljaci.ID, Dostavljaci.Ime, count(DISTINCT MPRGlava.ID)as BrojDostava, SUM(MPRStavke.Iznos) as Iznos " _
                            & " from MPRGlava inner Join MPRStavke on MPRGlava.ID=MPRStavke.ID " _
                            & " left join Dostavljaci on MPRGlava.Dostavljac=Dostavljaci.ID " _
                            & " where MPRGlava.MT = " & cboMT.SelectedValue _
                            & " And MPRGlava.Dostavljac <> 0 " _
                            & " And MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" _
                            & " group by Dostavljaci.ID,Dostavljaci.Ime " _
                            & " order by Dostavljaci.Ime", Nothing, True)

            dgvDostava.DataSource = dt
            ' No row stays highlighted after binding, so the user has to click a deliverer to load
            ' its articles.
            dgvDostava.ClearSelection()

            dt = Nothing

            Call poruka_radim(True, "", "")
        Catch ex As Exception
            ' On any error the grid keeps its previous data and nothing is reported to the user.
            dt = Nothing
            Call poruka_radim(True, "", "")
        End Try
    End Sub

    Private Sub dgvDostava_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvDostava.Click
        Dim dt As DataTable

        ' An empty summary grid is ignored. A click that leaves no selected row throws on
        ' SelectedRows(0), and the Catch below handles it without changing dgvStavke.
        If dgvDostava.RowCount = 0 Then Exit Sub

        Call poruka_radim(False, "", "")
        Application.DoEvents()

        Try
            ' Sums quantity and amount per article name for the selected deliverer, using the same
            ' MT and whole-day range as the summary query.
            dt = SelectResult("Select MPRStavke.NazivArtikla, SUM(MPRStavke.Kolicina) as Kolicina, SUM(MPRStavke.Iznos) as Iznos1 " _
                           & "From MPRStavke inner join MPRGlava on MPRStavke.ID=MPRGlava.ID " _
                           & "left join Dostavljaci on MPRGlava.Dostavljac=Dostavljaci.ID " _
                           & "where MPRGlava.Dostavljac=" & dgvDostava.SelectedRows(0).Cells("ID").Value _
                           & " and MPRGlava.MT = " & cboMT.SelectedValue _
                           & " and MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" _
                           & " group by MPRStavke.NazivArtikla" _
                           & " order by MPRStavke.NazivArtikla", Nothing, True)

            dgvStavke.DataSource = dt
            ' The filters are recorded only after the grid is bound, so a failed query leaves the
            ' earlier values in place.
            mPrikazMT = cboMT.Text
            mPrikazOd = dtpDatumOd.Value
            mPrikazDo = dtpDatumDo.Value
            dgvStavke.ClearSelection()

            dt = Nothing

            Call poruka_radim(True, "", "")
        Catch ex As Exception
            dt = Nothing
            Call poruka_radim(True, "", "")
        End Try
    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Dim rptDokument As rptPregledDostavaPoDostavljacima

        ' Any error here is swallowed so that printing still goes ahead.
        Try
            Call poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception

        End Try

        Try
            rptDokument = New rptPregledDostavaPoDostavljacima
            ' The report rows come from the DataTable bound to dgvStavke. The deliverer name,
            ' count and total are read from the row selected at print time.
            rptDokument.SetDataSource(dgvStavke.DataSource)

            frmCR.CrystalReportViewer1.ReportSource = rptDokument

            ' Each label parameter is given the result of ml_string with a numeric key and the
            ' text shown.
            rptDokument.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            rptDokument.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            rptDokument.SetParameterValue("mImeDostavljaca", ml_string(6565, "Ime dostavljača:"))
            rptDokument.SetParameterValue("mBrojDostava", ml_string(6566, "Broj dostava:"))
            rptDokument.SetParameterValue("mUkupanIznos", ml_string(2067, "Ukupan iznos:"))
            rptDokument.SetParameterValue("mNazivArtikla", ml_string(120, "Naziv artikla"))
            rptDokument.SetParameterValue("mKolicina", ml_string(446, "Količina"))
            rptDokument.SetParameterValue("mIznos", ml_string(633, "Iznos"))
            rptDokument.SetParameterValue("mUkupnoKolicina", ml_string(2771, "Ukupno količina:"))
            rptDokument.SetParameterValue("mUkupno", ml_string(2220, "Ukupno:"))

            rptDokument.SetParameterValue("NaslovDokumenta", ml_string(6567, "PREGLED DOSTAVA PO DOSTAVLJAČIMA"))
            rptDokument.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rptDokument.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rptDokument.SetParameterValue("Tel", mTelefon)
            rptDokument.SetParameterValue("Fax", mFax)
            rptDokument.SetParameterValue("Ziro", mZiro)
            rptDokument.SetParameterValue("MB", mOIB)
            rptDokument.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            rptDokument.SetParameterValue("mFax", ml_string(23, "Fax:"))
            rptDokument.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            rptDokument.SetParameterValue("mMB", ml_string(15, "OIB:"))

            ' Footer text made of the version as Major.Minor.Build, the machine name, the user
            ' name and the current time as dd.MM.yyyy HH:mm:ss.
            rptDokument.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

            rptDokument.SetParameterValue("MT", mPrikazMT)
            rptDokument.SetParameterValue("DatumOd", mPrikazOd)
            rptDokument.SetParameterValue("DatumDo", mPrikazDo)
            rptDokument.SetParameterValue("Ime", dgvDostava.SelectedRows(0).Cells("Ime").Value)
            rptDokument.SetParameterValue("BrojDostava", dgvDostava.SelectedRows(0).Cells("BrojDostava").Value)
            rptDokument.SetParameterValue("Iznos", dgvDostava.SelectedRows(0).Cells("Iznos").Value)

            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            Call poruka_radim(True, "", "")
        Catch ex As Exception
            ' Any failure, such as no selected deliverer row, is shown to the user in a message
            ' box.
            Call poruka_radim(True, "", "")
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub New()

        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        ' Replaces the shared DevExpress editors localizer every time this form is constructed.
        Localizer.Active = New MsgBoxLocalizer()
    End Sub
End Class
