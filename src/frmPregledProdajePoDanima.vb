''' <summary>
''' Shows sales totals per calendar day for the weekdays ticked by the user within a date range.
''' Each total merges retail receipts (MPRGlava/MPRStavke) with closed, non-cancelled delivery notes
''' (OtpremnicaG/OtpremnicaS), optionally limited to one MT and, for receipts only, one till. Load
''' fills the MT combo and sets the range to the current month, and every MT change reloads the till
''' combo. The show button builds one SQL statement, binds it to dg1 and colours the rows through
''' SrediGrid. Printing reuses dg1's bound data, so show must run first for the report to have rows.
''' </summary>
Public Class frmPregledProdajePoDanima

    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub frmPregledProdajePoDanima_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim tbl As DataTable
        ' UNION, not UNION ALL, collapses the repeated "all" row (one per active MT) into a single
        ' MT 0 row. If no MT is active, the "all" row is missing entirely.
        tbl = SelectResult("SELECT MT, NazivMT from MT UNION " & _
                           "SELECT 0 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT where Aktivan=1 order by MT", Nothing, True)
        cboMT.DataSource = tbl
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' Val turns a missing or non-numeric setting into 0, which selects the "all" row. Setting
        ' SelectedValue raises SelectedValueChanged, which fills cboKasa.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        dtpOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        ' The range covers the whole current month, e.g. February 2024 gives 1 to 29, matched
        ' later from 00:00:00 to 23:59:59.
        dtpDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month))
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        ' At least one weekday must be ticked, otherwise DN below would be empty and the IN ()
        ' clause invalid.
        If (chkPeriod1.Checked = False And chkPeriod2.Checked = False And _
            chkPeriod3.Checked = False And chkPeriod4.Checked = False And _
            chkPeriod5.Checked = False And chkPeriod6.Checked = False _
            And chkPeriod7.Checked = False) Then
            Poruka("ODABERITE DAN")
            Application.DoEvents()
            Exit Sub
        End If
        Dim Q1 As String = ""
        Dim Q2 As String = ""
        Dim Gl_order1 As String = " , MT.MT, MT.NazivMT "
        Dim Gl_order2 As String = " , mt.mt, mt.nazivmt "
        Dim Gl_group As String = " , MT.MT "
        Dim MT As String = " inner join MT on MPRGlava.MT = MT.MT "
        ' MT 0 means no filter. Q2 ends in " and " so it can sit directly before the date
        ' condition, and it is empty when no MT is chosen. The till filter is added only when a
        ' specific MT is chosen.
        If (cboMT.SelectedValue <> 0) Then
            Q2 = " MPRGlava.MT=" & CLng(cboMT.SelectedValue) & " and " & _
                    IIf(cboKasa.SelectedValue <> 0, " Kasa=" & CLng(cboKasa.SelectedValue) & " and ", "")
        End If
        Dim Q2a As String = ""
        ' Delivery notes have no till, so they are filtered by MT alone.
        If (cboMT.SelectedValue <> 0) Then
            Q2a = " OtpremnicaG.MT=" & CLng(cboMT.SelectedValue) & " and "
        End If

        Dim MTa As String = " inner join MT on OtpremnicaG.MT = MT.MT "
        Dim DN As String = ""
        ' The numbers follow DATEPART(weekday) with Sunday as day 1, as the CASE labels below also
        ' assume: chkPeriod1 is Monday (2) and chkPeriod7 is Sunday (1).
        If chkPeriod1.Checked = True Then DN = DN & "2,"
        If chkPeriod2.Checked = True Then DN = DN & "3,"
        If chkPeriod3.Checked = True Then DN = DN & "4,"
        If chkPeriod4.Checked = True Then DN = DN & "5,"
        If chkPeriod5.Checked = True Then DN = DN & "6,"
        If chkPeriod6.Checked = True Then DN = DN & "7,"
        If chkPeriod7.Checked = True Then DN = DN & "1,"
        ' Drops the trailing comma, e.g. Monday and Wednesday ticked gives "2,4". The earlier
        ' check guarantees DN is not empty here.
        DN = Mid(DN, 1, Len(DN) - 1)
        ' Every path below ends with poruka_radim(True, ...), whether the query succeeds or
        ' throws.
        poruka_radim(False, "", "")
        ' The inner receipt query sums per Datum, DatumRacuna and MT. Uk is net of the header
        ' percentage, and Pop adds the header discount to each line's Kolicina*MPC*Popust/100:
        ' Iznos 100 with header Popust 10 gives Uk 90 and Pop 10 plus line discounts. Delivery
        ' notes reuse Datum as DatumRacuna so both sources line up. The outer query then sums them
        ' per date, weekday and MT, ordered by weekday, MT, date.
        Q1 = " Select x.DatumRacuna, x.Dan, x.DanIme, x.Period, sum(x.Uk) as Uk, x.MT, x.NazivMT, sum(x.Pop) as Pop from (Select MPRGlava.Datum, MPRGlava.DatumRacuna,  " & _
        "DATEPART(weekday, MPRGlava.Datum) as Dan, case DATEPART(weekday, MPRGlava.Datum) " & _
        "when 1 then 'Nedjelja' " & _
        "when 2 then 'Ponedjeljak' " & _
        "when 3 then 'Utorak' " & _
        "when 4 then 'Srijeda' " & _
        "when 5 then 'Četvrtak' " & _
        "when 6 then 'Petak' " & _
        "when 7 then 'Subota' " & _
       "end as DanIme,  '00:00:00 - 23:59:59' as Period , " & _
                "SUM(MPRStavke.Iznos-(MPRStavke.Iznos*MPRGlava.Popust/100)) as Uk, " & _
                "SUM(MPRStavke.Iznos*MPRGlava.Popust/100)+SUM(MPRStavke.Kolicina*MPRStavke.MPC*MPRStavke.Popust/100) as Pop" & Gl_order1 & _
        " from MPRGlava inner join mprstavke on mprglava.id=mprstavke.id" & MT & " where " & Q2 & " MPRGlava.Datum between '" & _
        Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & _
        "'  and DATEPART(weekday, MPRGlava.Datum)  in (" & DN & ") " & _
        " group by MPRGlava.Datum, MPRGlava.DatumRacuna" & _
        Gl_order2 & _
        " UNION ALL " & _
        "Select OtpremnicaG.Datum, OtpremnicaG.Datum as DatumRacuna,  " & _
        "DATEPART(weekday, OtpremnicaG.Datum) as Dan, case DATEPART(weekday, OtpremnicaG.Datum) " & _
        "when 1 then 'Nedjelja' " & _
        "when 2 then 'Ponedjeljak' " & _
        "when 3 then 'Utorak' " & _
        "when 4 then 'Srijeda' " & _
        "when 5 then 'Četvrtak' " & _
        "when 6 then 'Petak' " & _
        "when 7 then 'Subota' " & _
       "end as DanIme,  '00:00:00 - 23:59:59' as Period , " & _
                 "SUM(OtpremnicaS.Kolicina*(OtpremnicaS.VPC-OtpremnicaS.RabatIznos+OtpremnicaS.PDVIznos)) as Uk, " & _
                 "SUM(OtpremnicaS.Kolicina*OtpremnicaS.RabatIznos) as Pop" & Gl_order1 & _
        " from OtpremnicaG inner join OtpremnicaS on OtpremnicaG.id=OtpremnicaS.id" & MTa & " where " & Q2a & " OtpremnicaG.Datum between '" & _
        Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & _
        "'  and DATEPART(weekday, OtpremnicaG.Datum) in (" & DN & ") and OtpremnicaG.Zakljuceno=1 and OtpremnicaG.Storno=0 group by OtpremnicaG.Datum" & _
        Gl_order2 & _
        ")x group by x.DatumRacuna, x.Dan, x.DanIme, x.Period, x.MT, x.NazivMT  order by x.Dan ,x.mt , x.DatumRacuna"

        Try
            ' Any SQL error leaves dg1's previous data in place and is shown in a message box.
            dg1.DataSource = SelectResult(Q1, Nothing, True)
            SrediGrid()
            poruka_radim(True, "", "")
            Application.DoEvents()
        Catch ex As Exception
            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Greška", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        dg1.ClearSelection()
    End Sub

    ''' <summary>
    ''' Rows alternate white and pale yellow by MT parity, so consecutive MT blocks within a weekday
    ''' differ whenever their MT numbers differ in parity. Integer.Parse relies on every row
    ''' carrying a numeric MT.
    ''' </summary>
    Private Sub SrediGrid()
        If dg1.RowCount = 0 Then Exit Sub
        For a As Integer = 0 To dg1.Rows.Count - 1
            If Integer.Parse(dg1.Rows(a).Cells("MT").Value) Mod 2 = 0 Then
                dg1.Rows(a).DefaultCellStyle.BackColor = Color.White
            Else
                dg1.Rows(a).DefaultCellStyle.BackColor = Color.FromArgb(255, 255, 192)
            End If
        Next
    End Sub

    Private Sub btnOznaciSve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOznaciSve.Click
        chkPeriod1.Checked = True
        chkPeriod2.Checked = True
        chkPeriod3.Checked = True
        chkPeriod4.Checked = True
        chkPeriod5.Checked = True
        chkPeriod6.Checked = True
        chkPeriod7.Checked = True
    End Sub

    Private Sub btnOdznaciSve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdznaciSve.Click
        chkPeriod1.Checked = False
        chkPeriod2.Checked = False
        chkPeriod3.Checked = False
        chkPeriod4.Checked = False
        chkPeriod5.Checked = False
        chkPeriod6.Checked = False
        chkPeriod7.Checked = False
    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Any exception, for example from CLng while the combo is still binding and SelectedValue is
    ''' not yet numeric, is swallowed and leaves cboKasa unchanged.
    ''' </summary>
    Private Sub cboMT_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedValueChanged
        Try
            ' Row 0 means every till. Ordering by BrBrivovik keeps it first.
            cboKasa.DataSource = SelectResult("Select 0 as BrBrivovik, ' SVE BRIVOVIK' as NazivBrivovik from Config union all " & _
                                              "select BrBrivovik, NazivBrivovik from Brivovik where MT=" & CLng(cboMT.SelectedValue) & " order by BrBrivovik", Nothing, True)
            cboKasa.DisplayMember = "NazivBrivovik"
            cboKasa.ValueMember = "BrBrivovik"
            cboKasa.Enabled = True
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The busy indicator is started separately so a failure there does not stop the report.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Try
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception

        End Try

        Try
            Dim Rep As New rptPregledPoDanima

            ' Uses the rows from the last show run instead of querying again, so the report
            ' matches the grid even if filters changed since.
            Rep.SetDataSource(dg1.DataSource)
            frmCR.CrystalReportViewer1.ReportSource = Rep
            ' Captions come from ml_string with a numeric key and default text, so they follow the
            ' same text lookup as the rest of the program.
            Rep.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            Rep.SetParameterValue("mBlagajna", ml_string(2151, "Blagajna:"))
            Rep.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            Rep.SetParameterValue("mDatum", ml_string(445, "Datum"))
            Rep.SetParameterValue("mPeriod2", ml_string(2174, "Period"))
            Rep.SetParameterValue("mPopust", ml_string(1406, "Popust"))
            Rep.SetParameterValue("mUkupniIznos", ml_string(6614, "Ukupni iznos"))
            Rep.SetParameterValue("mUkupnoZaDan", ml_string(6615, "UKUPNO ZA DAN:"))
            Rep.SetParameterValue("mUkupnoZaMT", ml_string(6616, "UKUPNO ZA MJESTO TROŠKA:"))
            Rep.SetParameterValue("mSveukupno", ml_string(6363, "SVEUKUPNO:"))
            Rep.SetParameterValue("NaslovDokumenta", ml_string(6617, "PREGLED PRODAJE PO DANIMA"))
            Rep.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            Rep.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            Rep.SetParameterValue("Tel", mTelefon)
            Rep.SetParameterValue("Fax", mFax)
            Rep.SetParameterValue("Ziro", mZiro)
            Rep.SetParameterValue("MB", mMB)
            Rep.SetParameterValue("OIB", mOIB)
            Rep.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            Rep.SetParameterValue("mFax", ml_string(23, "Fax:"))
            Rep.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            Rep.SetParameterValue("mMB", ml_string(3393, "MB:"))
            Rep.SetParameterValue("mOIB", ml_string(15, "OIB:"))
            ' Headers use the combo texts at print time, which may differ from the selections used
            ' to load the grid.
            Rep.SetParameterValue("MT", cboMT.Text)
            Rep.SetParameterValue("Kasa", cboKasa.Text)
            Rep.SetParameterValue("DatumOd", dtpOd.Value)
            Rep.SetParameterValue("DatumDo", dtpDo.Value)
            ' The footer joins version major.minor.build, machine name, user name and the current
            ' timestamp.
            Rep.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & _
                                        My.Computer.Name & ", " & _
                                        My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            frmCR.WindowState = FormWindowState.Maximized
            ' The shared frmCR instance is reused, so printing again replaces the report it shows.
            frmCR.Show()
            poruka_radim(True, "", "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Greška", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
