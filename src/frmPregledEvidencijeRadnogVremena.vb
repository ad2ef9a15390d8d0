''' <summary>
''' Shows work-time records (Prijava and Odjava times per operator and MT) for a date range in a
''' grid and prints them as a Crystal report. The Load handler fills both combo boxes, each with an
''' extra -1 row meaning "all", and sets the dates to the current month. btnPrikazi_Click picks one
''' of four queries by which combos hold -1 and binds the result to dgv. btnIspis_Click reads the
''' report rows from dgv.DataSource, so btnPrikazi_Click must run first for the report to have data.
''' </summary>
Public Class frmPregledEvidencijeRadnogVremena
    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        ' Localizer.Active is a static DevExpress setting, so this localizer applies to every
        ' DevExpress editor in the application, not only to this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub btnOdustani_Click(sender As System.Object, e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Both combo lists come from SQL; the -1 rows added here are the values btnPrikazi_Click tests
    ''' to skip a filter.
    ''' </summary>
    Private Sub frmPregledEvidencijeRadnogVremena_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim dSource As DataTable

        'MT
        dSource = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT -1 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT order by MT", Nothing, True)
        ' The UNION half selects a constant from MT once per MT row, and UNION removes the
        ' duplicates, so one -1 row remains. If MT has no rows, that half returns nothing and no
        ' "all" entry exists. Ordering by MT puts -1 ahead of any non-negative MT code.
        cboMT.DataSource = dSource
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        'Djelatnici
        dSource = SelectResult("SELECT ID, ImeOperatera from Operateri UNION SELECT -1 as ID, '_SVI DJELATNICI' as ImeOperatera from Operateri order by ImeOperatera", Nothing, True)
        ' Unlike the MT list, operators are not filtered by Aktivan, and the list is sorted by
        ' name, not by ID.
        cboDjelatnici.DataSource = dSource
        cboDjelatnici.DisplayMember = "ImeOperatera"
        cboDjelatnici.ValueMember = "ID"

        dtpDatumOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        dtpDatumDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, DateTime.DaysInMonth(Date.Now.Year, Date.Now.Month))
    End Sub

    Private Sub btnPrikazi_Click(sender As System.Object, e As System.EventArgs) Handles btnPrikazi.Click
        Dim dt As DataTable = Nothing
        Try
            ' The four branches cover every combination of "all" (-1) and a specific value in the
            ' two combos. The branches differ only in the WHERE clause; the column list and joins
            ' are identical.
            If cboMT.SelectedValue = -1 And cboDjelatnici.SelectedValue = -1 Then
                ' UkupnoRada is built from the difference in seconds using integer math, with no
                ' zero padding. For example, 29103 s gives 29103/3600 = 8 hours, 29103%3600 = 303
                ' and 303/60 = 5 minutes, and 29103%60 = 3 seconds, so the text is "8:5:3".
                ' BETWEEN is inclusive and both bounds are midnight, so on the end date only a
                ' FiskalniDatum at exactly 00:00:00 matches. Rows whose Odjava equals the
                ' 1900-01-01 value are excluded.
                dt = SelectResult(" SELECT MT.MT, MT.NazivMT, dbo.Operateri.ID AS IDOper, dbo.Operateri.ImeOperatera, dbo.PrijavaOdjavaDjelatnika.FiskalniDatum," & _
                            "dbo.PrijavaOdjavaDjelatnika.Prijava, dbo.PrijavaOdjavaDjelatnika.Odjava, convert(varchar(5),DateDiff(s, PrijavaOdjavaDjelatnika.Prijava, PrijavaOdjavaDjelatnika.Odjava)/3600)+':'+convert(varchar(5),DateDiff(s, PrijavaOdjavaDjelatnika.Prijava,  PrijavaOdjavaDjelatnika.Odjava)%3600/60)+':'+convert(varchar(5), (DateDiff(s, PrijavaOdjavaDjelatnika.Prijava, PrijavaOdjavaDjelatnika.Odjava)%60)) as UkupnoRada " & _
                            "FROM dbo.PrijavaOdjavaDjelatnika INNER JOIN dbo.Operateri ON dbo.Operateri.ID = dbo.PrijavaOdjavaDjelatnika.IDOper INNER JOIN dbo.MT ON mt.MT = dbo.PrijavaOdjavaDjelatnika.MT " & _
                            "WHERE dbo.PrijavaOdjavaDjelatnika.FiskalniDatum BETWEEN '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 00:00:00") & "' and PrijavaOdjavaDjelatnika.Odjava <> '1900-01-01 00:00:00.000' ORDER BY FiskalniDatum, ImeOperatera", Nothing, True)
            ElseIf cboMT.SelectedValue = -1 And cboDjelatnici.SelectedValue <> -1 Then
                ' This branch adds a filter on the selected operator's ID and keeps all MTs.
                dt = SelectResult(" SELECT MT.MT, MT.NazivMT, dbo.Operateri.ID AS IDOper, dbo.Operateri.ImeOperatera, dbo.PrijavaOdjavaDjelatnika.FiskalniDatum," & _
                            "dbo.PrijavaOdjavaDjelatnika.Prijava, dbo.PrijavaOdjavaDjelatnika.Odjava, convert(varchar(5),DateDiff(s, PrijavaOdjavaDjelatnika.Prijava, PrijavaOdjavaDjelatnika.Odjava)/3600)+':'+convert(varchar(5),DateDiff(s, PrijavaOdjavaDjelatnika.Prijava,  PrijavaOdjavaDjelatnika.Odjava)%3600/60)+':'+convert(varchar(5), (DateDiff(s, PrijavaOdjavaDjelatnika.Prijava, PrijavaOdjavaDjelatnika.Odjava)%60)) as UkupnoRada " & _
                            "FROM dbo.PrijavaOdjavaDjelatnika INNER JOIN dbo.Operateri ON dbo.Operateri.ID = dbo.PrijavaOdjavaDjelatnika.IDOper INNER JOIN dbo.MT ON mt.MT = dbo.PrijavaOdjavaDjelatnika.MT " & _
                            "WHERE Operateri.ID = " & cboDjelatnici.SelectedValue & " AND dbo.PrijavaOdjavaDjelatnika.FiskalniDatum" & " BETWEEN '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 00:00:00") & "'" & " and PrijavaOdjavaDjelatnika.Odjava <> '1900-01-01 00:00:00.000'" & " ORDER BY FiskalniDatum, ImeOperatera", Nothing, True)
            ElseIf cboMT.SelectedValue <> -1 And cboDjelatnici.SelectedValue = -1 Then
                ' This branch filters on PrijavaOdjavaDjelatnika.MT and keeps all operators.
                dt = SelectResult(" SELECT MT.MT, MT.NazivMT, dbo.Operateri.ID AS IDOper, dbo.Operateri.ImeOperatera, dbo.PrijavaOdjavaDjelatnika.FiskalniDatum," & _
                            "dbo.PrijavaOdjavaDjelatnika.Prijava, dbo.PrijavaOdjavaDjelatnika.Odjava, convert(varchar(5),DateDiff(s, PrijavaOdjavaDjelatnika.Prijava, PrijavaOdjavaDjelatnika.Odjava)/3600)+':'+convert(varchar(5),DateDiff(s, PrijavaOdjavaDjelatnika.Prijava,  PrijavaOdjavaDjelatnika.Odjava)%3600/60)+':'+convert(varchar(5), (DateDiff(s, PrijavaOdjavaDjelatnika.Prijava, PrijavaOdjavaDjelatnika.Odjava)%60)) as UkupnoRada " & _
                            "FROM dbo.PrijavaOdjavaDjelatnika INNER JOIN dbo.Operateri ON dbo.Operateri.ID = dbo.PrijavaOdjavaDjelatnika.IDOper INNER JOIN dbo.MT ON mt.MT = dbo.PrijavaOdjavaDjelatnika.MT " & _
                            "WHERE dbo.PrijavaOdjavaDjelatnika.MT = " & cboMT.SelectedValue & " AND dbo.PrijavaOdjavaDjelatnika.FiskalniDatum" & " BETWEEN '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 00:00:00") & "'" & " and PrijavaOdjavaDjelatnika.Odjava <> '1900-01-01 00:00:00.000'" & " ORDER BY FiskalniDatum, ImeOperatera", Nothing, True)
            ElseIf cboMT.SelectedValue <> -1 And cboDjelatnici.SelectedValue <> -1 Then
                ' This branch applies both the MT and the operator filter.
                dt = SelectResult(" SELECT MT.MT, MT.NazivMT, dbo.Operateri.ID AS IDOper, dbo.Operateri.ImeOperatera, dbo.PrijavaOdjavaDjelatnika.FiskalniDatum," & _
                            "dbo.PrijavaOdjavaDjelatnika.Prijava, dbo.PrijavaOdjavaDjelatnika.Odjava, convert(varchar(5),DateDiff(s, PrijavaOdjavaDjelatnika.Prijava, PrijavaOdjavaDjelatnika.Odjava)/3600)+':'+convert(varchar(5),DateDiff(s, PrijavaOdjavaDjelatnika.Prijava,  PrijavaOdjavaDjelatnika.Odjava)%3600/60)+':'+convert(varchar(5), (DateDiff(s, PrijavaOdjavaDjelatnika.Prijava, PrijavaOdjavaDjelatnika.Odjava)%60)) as UkupnoRada " & _
                            "FROM dbo.PrijavaOdjavaDjelatnika INNER JOIN dbo.Operateri ON dbo.Operateri.ID = dbo.PrijavaOdjavaDjelatnika.IDOper INNER JOIN dbo.MT ON mt.MT = dbo.PrijavaOdjavaDjelatnika.MT " & _
                            "WHERE dbo.PrijavaOdjavaDjelatnika.MT = " & cboMT.SelectedValue & " and Operateri.ID = " & cboDjelatnici.SelectedValue & " AND dbo.PrijavaOdjavaDjelatnika.FiskalniDatum" & " BETWEEN '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 00:00:00") & "'" & " and PrijavaOdjavaDjelatnika.Odjava <> '1900-01-01 00:00:00.000'" & " ORDER BY FiskalniDatum, ImeOperatera", Nothing, True)
            End If
            ' The printout reads rows from dgv.DataSource, so it always reflects the last
            ' successful display.
            dgv.DataSource = dt
            ' No row stays highlighted after rebinding.
            dgv.ClearSelection()
        Catch ex As Exception
            ' The localized heading is followed by the exception text, and the grid keeps its
            ' previous data.
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4987, "GREŠKA PRI PRIKAZU EVIDENCIJE RADNOG VREMENA") & vbNewLine & vbNewLine & ex.Message, ml_string(3382, "GREŠKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The report is built from whatever dgv currently shows; it runs no query of its own.
    ''' </summary>
    Private Sub btnIspis_Click(sender As System.Object, e As System.EventArgs) Handles btnIspis.Click
        Try
            ' Passing False shows the wait message, and DoEvents lets it paint before the slow
            ' report load. This runs in its own Try so that a failure here does not stop the
            ' printout.
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception

        End Try

        Try
            Dim rptPregledEvidencijeRadnogVremena As rptPregledEvidencijeRadnogVremena = New rptPregledEvidencijeRadnogVremena
            ' The grid's DataTable is handed directly to the report as its data.
            rptPregledEvidencijeRadnogVremena.SetDataSource(dgv.DataSource)
            ' The report is attached to the shared frmCR viewer before its parameters are filled.
            frmCR.CrystalReportViewer1.ReportSource = rptPregledEvidencijeRadnogVremena

            ' The report's captions are passed in as parameters from ml_string, so the report
            ' layout holds no label text of its own.
            rptPregledEvidencijeRadnogVremena.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            rptPregledEvidencijeRadnogVremena.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            rptPregledEvidencijeRadnogVremena.SetParameterValue("mImeDjelatnika", ml_string(1615, "Ime djelatnika"))
            rptPregledEvidencijeRadnogVremena.SetParameterValue("mPrijava", ml_string(1973, "Prijava"))
            rptPregledEvidencijeRadnogVremena.SetParameterValue("mOdjava", ml_string(1974, "Odjava"))
            rptPregledEvidencijeRadnogVremena.SetParameterValue("mUkupnoSatiRada", ml_string(6490, "Ukupno sati rada"))

            rptPregledEvidencijeRadnogVremena.SetParameterValue("NaslovDokumenta", ml_string(6491, "EVIDENCIJA RADNOG VREMENA"))

            ' The company header values come from module-level fields filled elsewhere; this
            ' method only copies them.
            rptPregledEvidencijeRadnogVremena.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rptPregledEvidencijeRadnogVremena.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rptPregledEvidencijeRadnogVremena.SetParameterValue("Tel", mTelefon)
            rptPregledEvidencijeRadnogVremena.SetParameterValue("Fax", mFax)
            rptPregledEvidencijeRadnogVremena.SetParameterValue("Ziro", mZiro)
            rptPregledEvidencijeRadnogVremena.SetParameterValue("MB", mOIB)

            rptPregledEvidencijeRadnogVremena.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            rptPregledEvidencijeRadnogVremena.SetParameterValue("mFax", ml_string(23, "Fax:"))
            rptPregledEvidencijeRadnogVremena.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            rptPregledEvidencijeRadnogVremena.SetParameterValue("mMB", ml_string(15, "OIB:"))

            ' The footer combines the version's major, minor and build parts with the machine
            ' name, the user and the current time.
            rptPregledEvidencijeRadnogVremena.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

            ' The MT text and the dates are read from the controls at print time. If they were
            ' changed after the last display, the header can differ from the rows.
            rptPregledEvidencijeRadnogVremena.SetParameterValue("MT", cboMT.Text)
            rptPregledEvidencijeRadnogVremena.SetParameterValue("DatumOd", dtpDatumOd.Value)
            rptPregledEvidencijeRadnogVremena.SetParameterValue("DatumDo", dtpDatumDo.Value)

            ' frmCR is shown modeless and maximized, so this form stays usable behind it.
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            ' The wait message is closed on both paths. On failure the error is shown to the
            ' user.
            poruka_radim(True, "", "")
        Catch ex As Exception
            ' The wait message is closed here too, before the error box appears, so it does not
            ' stay on screen behind the error.
            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, ml_string(3382, "GREŠKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
