' Lists receipts that have a customer and a BrojR1 of 0, one row per receipt with its payment
' lines summed, and can print that list. Load fills the cost-centre and customer lists, each with
' an extra row of value 0 that stands for all, and sets the date range to the current month. The
' show button picks one of four queries by which filters are non-zero and binds the result to the
' grid. The print button hands the grid's current data and localized captions to a report shown in
' the frmCR viewer form, so show must run first for the report to have rows.
Imports DevExpress.XtraEditors

Public Class frmPregledPrometaR1

    Private Sub frmPregledPrometaR1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim DT As DataTable
        ' The UNION adds a row with MT 0 as the all-cost-centres choice, and ordering by MT places
        ' it ahead of any positive code.
        DT = SelectResult("SELECT MT,NazivMT from MT UNION SELECT 0 as MT, 'SVA MJESTA TROŠKA' as NazivMT " & "from MT order by MT", Nothing, True)
        cboMT.DataSource = DT
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' Preselects the default cost centre read with GetSetting. A missing or non-numeric
        ' setting becomes 0 through Val, which selects the all row.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        ' Customer 0 is the all-customers row. Its leading spaces make it sort ahead of names that
        ' start with letters or digits when ordered by Naziv.
        cboKupac.DataSource = SelectResult("Select ID,Naziv from AdresarEvidencijski " & "UNION SELECT 0 as ID, '   S V I  K U P C I   ' as Naziv " & _
                                           "order by Naziv", Nothing, True)

        cboKupac.DisplayMember = "Naziv"
        cboKupac.ValueMember = "ID"
        cboKupac.SelectedText = ml_string(5121, "SVI KUPCI")
        ' Defaults to the whole current month. DaysInMonth supplies the last day, so in a 30-day
        ' month the range runs from day 1 to day 30.
        dtpDatumOd.Value = DateSerial(Now.Year, Now.Month, 1)
        dtpDatumDo.Value = DateSerial(Now.Year, Now.Month, Date.DaysInMonth(Now.Year, Now.Month))
    End Sub

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Dim DT As DataTable = Nothing
        Dim sql As String
        Try
            ' The busy indicator is called with False before the work and with True after it, in
            ' both the success and the error path. DoEvents lets the form repaint before the query
            ' blocks the UI thread.
            poruka_radim(False, "", "")
            Application.DoEvents()
            ' The four branches cover every combination of the two filters, where 0 means no
            ' restriction. The queries differ only in whether they add the MT and Kupac
            ' conditions. The upper date bound is the end date at 23:59:59, so receipts timed late
            ' on the last day are still included.
            If cboMT.SelectedValue <> 0 And cboKupac.SelectedValue <> 0 Then
                ' One cost centre and one customer. Rows are grouped per receipt so that Iznos is
                ' the sum of its MPRPlacanja rows. The left join keeps a receipt even when its
                ' customer has no AdresarEvidencijski row, and then Kupac comes back null.
                ' BrRacuna is built as number-MT-Kasa, so 15, 2 and 1 give 15-2-1.
                DT = SelectResult(" Select MT.MT, MT.NazivMT, AdresarEvidencijski.ID as KupacID, AdresarEvidencijski.Naziv as Kupac, MPRGlava.ID as IDRacuna, convert(nvarchar,MPRGlava.BrRacuna)+'-'+CONVERT(nvarchar,MPRGlava.MT)+'-'+CONVERT(nvarchar,MPRGlava.Kasa) as BrRacuna, MPRGlava.Datum, sum(MPRPlacanja.Iznos) as Iznos " & _
           " from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID" & _
           " inner join MT on MPRGlava.MT = MT.MT" & _
           " left join AdresarEvidencijski on AdresarEvidencijski.ID = MPRGlava.Kupac" & _
           " where MPRGlava.Kupac <> 0 and MPRGlava.BrojR1 = 0 " & _
           " and MPRGlava.MT = " & CLng(cboMT.SelectedValue) & _
           " and MPRGlava.Kupac = " & CLng(cboKupac.SelectedValue) & _
           " and MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
           " group by MT.MT, MT.NazivMT, AdresarEvidencijski.ID , AdresarEvidencijski.Naziv ,MPRGlava.ID,MPRGlava.Datum,MPRGlava.BrRacuna,MPRGlava.MT,MPRGlava.Kasa" & _
           " order by MT.MT, AdresarEvidencijski.Naziv ,MPRGlava.Datum,MPRGlava.BrRacuna", Nothing, True)
            ElseIf cboMT.SelectedValue <> 0 And cboKupac.SelectedValue = 0 Then
                ' One cost centre and every customer.
                DT = SelectResult(" Select MT.MT, MT.NazivMT, AdresarEvidencijski.ID as KupacID, AdresarEvidencijski.Naziv as Kupac, MPRGlava.ID as IDRacuna, convert(nvarchar,MPRGlava.BrRacuna)+'-'+CONVERT(nvarchar,MPRGlava.MT)+'-'+CONVERT(nvarchar,MPRGlava.Kasa) as BrRacuna, MPRGlava.Datum, sum(MPRPlacanja.Iznos) as Iznos " & _
           " from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID" & _
           " inner join MT on MPRGlava.MT = MT.MT" & _
           " left join AdresarEvidencijski on AdresarEvidencijski.ID = MPRGlava.Kupac" & _
           " where MPRGlava.Kupac <> 0 and MPRGlava.BrojR1 = 0 " & _
           " and MPRGlava.MT = " & CLng(cboMT.SelectedValue) & _
           " and MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
           " group by MT.MT, MT.NazivMT, AdresarEvidencijski.ID , AdresarEvidencijski.Naziv ,MPRGlava.ID,MPRGlava.Datum,MPRGlava.BrRacuna,MPRGlava.MT,MPRGlava.Kasa" & _
           " order by MT.MT, AdresarEvidencijski.Naziv ,MPRGlava.Datum,MPRGlava.BrRacuna", Nothing, True)
            ElseIf cboMT.SelectedValue = 0 And cboKupac.SelectedValue = 0 Then
                ' Every cost centre and every customer, so only the date range, the Kupac <> 0
                ' condition and the BrojR1 = 0 condition apply.
                sql = " Select MT.MT, MT.NazivMT, AdresarEvidencijski.ID as KupacID, AdresarEvidencijski.Naziv as Kupac, MPRGlava.ID as IDRacuna, convert(nvarchar,MPRGlava.BrRacuna)+'-'+CONVERT(nvarchar,MPRGlava.MT)+'-'+CONVERT(nvarchar,MPRGlava.Kasa) as BrRacuna, MPRGlava.Datum, sum(MPRPlacanja.Iznos) as Iznos " & _
           " from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID" & _
           " inner join MT on MPRGlava.MT = MT.MT" & _
           " left join AdresarEvidencijski on AdresarEvidencijski.ID = MPRGlava.Kupac" & _
           " where MPRGlava.Kupac <> 0 and MPRGlava.BrojR1 = 0 " & _
           " and MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
           " group by MT.MT, MT.NazivMT, AdresarEvidencijski.ID , AdresarEvidencijski.Naziv ,MPRGlava.ID,MPRGlava.Datum,MPRGlava.BrRacuna,MPRGlava.MT,MPRGlava.Kasa" & _
           " order by MT.MT, AdresarEvidencijski.Naziv ,MPRGlava.Datum,MPRGlava.BrRacuna"
                DT = SelectResult(sql, Nothing, True)
            ElseIf cboMT.SelectedValue = 0 And cboKupac.SelectedValue <> 0 Then
                ' Every cost centre and one customer.
                DT = SelectResult(" Select MT.MT, MT.NazivMT, AdresarEvidencijski.ID as KupacID, AdresarEvidencijski.Naziv as Kupac, MPRGlava.ID as IDRacuna, convert(nvarchar,MPRGlava.BrRacuna)+'-'+CONVERT(nvarchar,MPRGlava.MT)+'-'+CONVERT(nvarchar,MPRGlava.Kasa) as BrRacuna, MPRGlava.Datum, sum(MPRPlacanja.Iznos) as Iznos " & _
           " from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID" & _
           " inner join MT on MPRGlava.MT = MT.MT" & _
           " left join AdresarEvidencijski on AdresarEvidencijski.ID = MPRGlava.Kupac" & _
           " where MPRGlava.Kupac <> 0 and MPRGlava.BrojR1 = 0 " & _
           " and MPRGlava.Kupac = " & CLng(cboKupac.SelectedValue) & _
           " and MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
           " group by MT.MT, MT.NazivMT, AdresarEvidencijski.ID , AdresarEvidencijski.Naziv ,MPRGlava.ID,MPRGlava.Datum,MPRGlava.BrRacuna,MPRGlava.MT,MPRGlava.Kasa" & _
           " order by MT.MT, AdresarEvidencijski.Naziv ,MPRGlava.Datum,MPRGlava.BrRacuna", Nothing, True)
            End If
            ' The grid is rebound only when the query succeeds, so on an error it keeps the
            ' previous result. ClearSelection removes the default highlight of the first row after
            ' binding.
            dgv.DataSource = DT
            dgv.ClearSelection()
            poruka_radim(True, "", "")
        Catch ex As Exception
            ' The busy indicator is reset before the message box opens so that it does not stay on
            ' while the error is shown.
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ml_string(5122, "GREŠKA PRI PRIKAZU PREGLEDA") & vbCrLf & vbCrLf & ex.Message, ml_string(5123, "PREGLED PROMETA R1 RAČUNA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
        ' Selects all the text on entry, so typing replaces the current choice instead of
        ' appending to it.
        cboMT.Select(0, Len(cboMT.Text))
    End Sub

    Private Sub cboMT_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        ' Enter behaves like Tab and moves focus to the next control in tab order, so the filters
        ' can be filled in from the keyboard.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
    End Sub

    Private Sub cboKupac_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboKupac.GotFocus
        ' Selects all the text on entry, as for the cost-centre list.
        cboKupac.Select(0, Len(cboKupac.Text))
    End Sub

    Private Sub cboKupac_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboKupac.KeyDown
        ' Enter moves on like Tab.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboKupac_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKupac.LostFocus
    End Sub

    Private Sub cboKupac_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKupac.SelectedIndexChanged
    End Sub

    Private Sub dtpDatumOd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumOd.KeyDown
        ' Enter moves on like Tab.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub dtpDatumOd_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDatumOd.ValueChanged
    End Sub

    Private Sub dtpDatumDo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumDo.KeyDown
        ' Enter moves on like Tab.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub dtpDatumDo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDatumDo.ValueChanged
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Dim Report As rptPregledPrometaR1

        Try
            poruka_radim(False, "", "")
            Application.DoEvents()
            Report = New rptPregledPrometaR1
            ' The report prints whatever the grid currently holds, not a fresh query. Any failure
            ' here resets the busy indicator and shows the error message.
            Report.SetDataSource(dgv.DataSource)
            ' The viewer on frmCR receives this report before the parameters are filled in. Every
            ' parameter is set before the form is shown.
            frmCR.CrystalReportViewer1.ReportSource = Report
            ' Each label is passed as a parameter taken from ml_string by numeric key and default
            ' text, so the report carries no fixed captions of its own.
            Report.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            Report.SetParameterValue("mKupac", ml_string(631, "Kupac:"))
            Report.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            Report.SetParameterValue("mDatumRN", ml_string(735, "Datum računa"))
            Report.SetParameterValue("mBrRN", ml_string(2162, "Broj računa"))
            Report.SetParameterValue("mIznos", ml_string(633, "Iznos"))
            Report.SetParameterValue("mUkupnoKupac", ml_string(6639, "UKUPNO KUPAC:"))
            Report.SetParameterValue("mUkupnoMT", ml_string(6554, "UKUPNO MT:"))
            Report.SetParameterValue("mSveukupno", ml_string(6363, "SVEUKUPNO:"))
            Report.SetParameterValue("NaslovDokumenta", ml_string(5123, "PREGLED PROMETA R1 RAČUNA"))
            ' The header fields come from the module-level user variables, not from this form.
            Report.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            Report.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            Report.SetParameterValue("Tel", mTelefon)
            Report.SetParameterValue("Fax", mFax)
            Report.SetParameterValue("Ziro", mZiro)
            Report.SetParameterValue("MB", mOIB)
            Report.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            Report.SetParameterValue("mFax", ml_string(23, "Fax:"))
            Report.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            Report.SetParameterValue("mMB", ml_string(15, "OIB:"))
            Report.SetParameterValue("MT", cboMT.Text)
            ' The footer combines the caption, the application version as major.minor.build (for
            ' example 3.2.45), the machine name, the user name and the current time.
            Report.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & _
                                      My.Application.Info.Version.Major & "." & _
                                      My.Application.Info.Version.Minor & "." & _
                                      My.Application.Info.Version.Build & _
                                      ", " & My.Computer.Name & ", " & _
                                      My.User.Name & ", " & _
                                      Format(Now, "dd.MM.yyyy HH:mm:ss"))
            Report.SetParameterValue("MT", cboMT.Text)
            ' The customer, cost centre and period come from the controls as they are now. If they
            ' were changed after show, the header will not match the rows taken from the grid.
            Report.SetParameterValue("Kupac", cboKupac.Text)
            Report.SetParameterValue("DatumOd", dtpDatumOd.Value)
            Report.SetParameterValue("DatumDo", dtpDatumDo.Value)
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ml_string(5122, "GREŠKA PRI PRIKAZU PREGLEDA") & vbCrLf & vbCrLf & ex.Message, ml_string(5123, "PREGLED PROMETA R1 RAČUNA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The colour returned by postavi_boje is applied after InitializeComponent, so it replaces
        ' the colour set in the designer.
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a static DevExpress setting. Assigning MsgBoxLocalizer here changes
        ' the strings for all DevExpress editors in the application, not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
        ' Add any initialization after the InitializeComponent() call.
    End Sub
End Class
