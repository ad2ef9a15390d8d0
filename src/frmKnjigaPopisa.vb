' Shows, for one selected MT and year, the KnjigaPopisa ledger rows in a grid and prints that same
' data through a Crystal report. Load fills the MT combo and the year and date range; changing the
' year resets the range to the full year. Prikaži queries the table and binds the result to the
' grid. Ispis reuses the grid's bound table as the report source, so Prikaži must run before
' printing or there is nothing to print. mDrzava picks which of three report classes is used and
' which labels they receive.
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmKnjigaPopisa

    Private Sub frmKnjigaPopisa_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' Reads the saved default MT from the settings store. A missing or non-numeric value
        ' becomes 0 through Val.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        ' NumericUpDown throws when Value exceeds Maximum, so the limit is raised first to let the
        ' current year be assigned below.
        If DateTime.Now.Year > nudGodina.Maximum Then nudGodina.Maximum = DateTime.Now.Year
        nudGodina.Value = DateTime.Now.Year
        ' Set here as well as in nudGodina_ValueChanged, because that handler does not fire when
        ' the designer value already equals the current year.
        dtpDatumOd.Value = DateSerial(nudGodina.Value, 1, 1)
        dtpDatumDo.Value = DateSerial(nudGodina.Value, 12, 31)
        If mDrzava = 1 Then Me.Text = MLString.ml_string(4341, "POSLOVNA KNJIGA U UGOSTITELJSKIM OBJEKTIMA")
    End Sub

    Private Sub btnPrikaži_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrikaži.Click
        Try
            ' poruka_radim is called with False before the work and with True after it, on both
            ' the success and the error path. Failures of this first call are ignored so the query
            ' still runs.
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception
        End Try
        Try
            ' Both the Godina filter and the date range apply, so dates outside the chosen year
            ' return no rows. The upper bound carries 23:59:59 so entries later on the last day
            ' are kept: a range ending 2024-12-31 includes a 2024-12-31 14:00 row.
            Dim mAP As DataTable = SelectResult("SELECT MT, Godina, RB, Datum, NazivDokumenta, BrojDokumenta, Zaduzenje, Razduzenje, Saldo " & _
                                                "FROM KnjigaPopisa " & _
                                                " WHERE (MT = " & cboMT.SelectedValue & ") AND (Godina = " & nudGodina.Value & ") AND (Datum BETWEEN '" & _
                                                Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' AND '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "') " & _
                                                "ORDER BY Datum,RB ", Nothing, True)
            ' SelectResult returns Nothing for a failed query instead of throwing.
            If mAP Is Nothing Then Throw New Exception(MLString.ml_string(3453, "GREŠKA !!!"))
            ' Clears the current cell before the grid is rebound to the new table.
            dgvKnjigaPopisa.CurrentCell = Nothing
            dgvKnjigaPopisa.DataSource = mAP
            ' With more than one row, scrolls so the last row, which holds the latest running
            ' Saldo, is visible.
            If dgvKnjigaPopisa.RowCount > 1 Then
                dgvKnjigaPopisa.FirstDisplayedScrollingRowIndex = dgvKnjigaPopisa.RowCount - 1
            End If
            poruka_radim(True, "", "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Try
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception
        End Try
        Try
            Dim mSaldo As Decimal
            mSaldo = 0.0
            ' Takes the Saldo of the last grid row as the closing balance passed to the report as
            ' mSaldo. With an empty grid the index is -1; the exception is caught below and its
            ' message shown.
            mSaldo = dgvKnjigaPopisa.Rows(dgvKnjigaPopisa.Rows.Count - 1).Cells("SaldoDataGridViewTextBoxColumn").Value
            Dim rpt As ReportClass = Nothing

            If mDrzava = 2 Then
                rpt = New rptKnjigaPopisa_SLO
            ElseIf mDrzava = 1 Then
                rpt = New rptKnjigaPopisa_BIH
            Else
                rpt = New rptKnjigaPopisa
            End If
            ' The report reads the DataTable bound to the grid. The MT, date and year parameters
            ' further down come from the controls, so they describe the data only if those
            ' controls were not changed after Prikaži.
            rpt.SetDataSource(dgvKnjigaPopisa.DataSource)

            frmCR.CrystalReportViewer1.ReportSource = rpt

            ' Only the default report class receives these caption parameters; the _SLO and _BIH
            ' classes are not given them.
            If mDrzava <> 2 And mDrzava <> 1 Then
                rpt.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
                rpt.SetParameterValue("mGodina", MLString.ml_string(97, "Godina:"))
                rpt.SetParameterValue("mPeriod", MLString.ml_string(417, "Period:"))
                rpt.SetParameterValue("mRB", MLString.ml_string(57, "RB"))
                rpt.SetParameterValue("mDatum", MLString.ml_string(445, "Datum"))
                rpt.SetParameterValue("mNazivDokumenta", MLString.ml_string(1137, "Naziv dokumenta"))
                rpt.SetParameterValue("mBrDokumenta", MLString.ml_string(6429, "Br.dokumenta"))
                rpt.SetParameterValue("mZaduzenje", MLString.ml_string(1139, "Zaduženje"))
                rpt.SetParameterValue("mRazduzenje", MLString.ml_string(1140, "Razduženje"))
                rpt.SetParameterValue("mSaldoCol", MLString.ml_string(1141, "Saldo"))
                rpt.SetParameterValue("mUkupno", MLString.ml_string(1048, "UKUPNO:"))
                rpt.SetParameterValue("NaslovDokumenta", MLString.ml_string(6430, "KNJIGA POPISA O NABAVI I PRODAJI ROBE"))
            End If
            rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rpt.SetParameterValue("Tel", mTelefon)
            rpt.SetParameterValue("Fax", mFax)
            rpt.SetParameterValue("Ziro", mZiro)
            rpt.SetParameterValue("MB", mOIB)

            rpt.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
            rpt.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
            ' Only mDrzava 2 gets the TRR and DŠ labels; every other value uses the Žiro račun and
            ' OIB labels.
            If mDrzava = 2 Then
                rpt.SetParameterValue("mZiro", MLString.ml_string(4342, "TRR:"))
                rpt.SetParameterValue("mMB", MLString.ml_string(4343, "DŠ:"))
            Else
                rpt.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
                rpt.SetParameterValue("mMB", MLString.ml_string(15, "OIB:"))
            End If
            ' Footer text: the program version as major.minor.build, then the machine name, the
            ' user name and the print time.
            rpt.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build _
                                  & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            rpt.SetParameterValue("MT", cboMT.Text)
            rpt.SetParameterValue("DatumOd", dtpDatumOd.Value)
            rpt.SetParameterValue("DatumDo", dtpDatumDo.Value)
            rpt.SetParameterValue("Godina", nudGodina.Value.ToString)
            rpt.SetParameterValue("mSaldo", mSaldo)


            ' The report is shown on the shared frmCR form, maximized. Its ReportSource was
            ' already replaced above.
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")
        Catch ex1 As Exception
            poruka_radim(True, "", "")
            MsgBox(ex1.Message)
        End Try
    End Sub

    Private Sub nudGodina_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.GotFocus
        ' Selects all the text on focus so that typing replaces the year instead of appending to
        ' it.
        nudGodina.Select(0, Len(nudGodina.Text))
    End Sub
    Private Sub nudGodina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudGodina.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter is turned into a Tab keystroke, so it moves focus to the next control in tab
            ' order. The combo and both date pickers do the same.
            System.Windows.Forms.SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub
    Private Sub nudGodina_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.LostFocus
    End Sub
    Private Sub nudGodina_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.ValueChanged
        ' Any dates edited by hand are overwritten with 1 January and 31 December of the new year.
        dtpDatumOd.Value = DateSerial(nudGodina.Value, 1, 1)
        dtpDatumDo.Value = DateSerial(nudGodina.Value, 12, 31)
    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
        cboMT.Select(0, Len(cboMT.Text))
    End Sub
    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub
    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
    End Sub

    Private Sub dtpDatumOd_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDatumOd.GotFocus
    End Sub
    Private Sub dtpDatumOd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumOd.KeyDown
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub
    Private Sub dtpDatumOd_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDatumOd.LostFocus
    End Sub
    Private Sub dtpDatumDo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDatumDo.GotFocus
    End Sub
    Private Sub dtpDatumDo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumDo.KeyDown
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub
    Private Sub dtpDatumDo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDatumDo.LostFocus
    End Sub
    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a shared static setting, so this replaces the localizer for every
        ' DevExpress editor in the process, not only for this form.
        DevExpress.XtraEditors.Controls.Localizer.[Active] = New MsgBoxLocalizer()
    End Sub
End Class
