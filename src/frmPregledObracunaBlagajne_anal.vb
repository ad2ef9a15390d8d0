' Builds a register-settlement overview from user choices and can print it as a report. Load fills
' cboMT, then calls cboMT_SelectedValueChanged to fill cboKasa, and presets the dates to the
' current month. btnPrikazi turns the radio buttons into two integer codes and binds the result of
' pregled_obracuna_blagajne_anal to the grid. btnIspis copies the grid rows into a new DataTable,
' labels rptPregledObracunaBlagajne and shows it in frmCR. The grid is the only data the print
' uses, so the print reflects the last Prikazi, while its header values are read from the controls
' at print time.
Option Explicit On

Public Class frmPregledObracunaBlagajne_anal


    ''' <summary>
    ''' Sets the Z column's visibility on the current grid columns before rebinding, then queries
    ''' with the combo values, dates and the two mode codes.
    ''' </summary>
    Private Sub btnPrikazi_Click(sender As Object, e As EventArgs) Handles btnPrikazi.Click
        If dgvPregledObracunaBlagajne.Columns.Contains("Z") Then
            ' A value of 0 is the " SVE BRIVOVIK" row that both cboMT branches place first. A Z number
            ' only means something for a single register, so the column is hidden for all
            ' registers, matching the zero-width report fields.
            If cboKasa.SelectedValue = 0 Then
                dgvPregledObracunaBlagajne.Columns("Z").Visible = False
            Else
                dgvPregledObracunaBlagajne.Columns("Z").Visible = True

            End If
        End If

        ' nacin_izvjestaja is 1, 2, 3 or 4 for rb_dnevno, rb_tjedno, rb_mjesec and rb_period, and
        ' stays 0 if none is checked; the checks are independent, so if several were checked the
        ' last one wins.
        Dim nacin_izvjestaja As Integer = 0
        Dim nacin_infomacije As Integer = 0
        If rb_dnevno.Checked = True Then
            nacin_izvjestaja = 1
        End If
        If rb_tjedno.Checked = True Then
            nacin_izvjestaja = 2
        End If
        If rb_mjesec.Checked = True Then
            nacin_izvjestaja = 3
        End If
        If rb_period.Checked = True Then
            nacin_izvjestaja = 4
        End If

        ' nacin_infomacije is 1, 2 or 3 for rb_skupno, rb_mt and rb_kasa, and 0 if none is
        ' checked.
        If rb_skupno.Checked = True Then nacin_infomacije = 1
        If rb_mt.Checked = True Then nacin_infomacije = 2
        If rb_kasa.Checked = True Then nacin_infomacije = 3

        ' SelectedValue is passed as it stands, so 0 means the all-MT or all-register row;
        ' rbSrepkom.Checked is passed as a flag, and the print later reads the same control to
        ' choose its VrstaIspisa text.
        dgvPregledObracunaBlagajne.DataSource = pregled_obracuna_blagajne_anal(cboMT.SelectedValue, _
        cboKasa.SelectedValue, _
        rbSrepkom.Checked, _
        dtpDatumOd.Value, _
        dtpDatumDo.Value, _
        nacin_izvjestaja, _
        nacin_infomacije)

        ' poruka_radim(True, ...) closes the pair whose False call is made at the start of
        ' btnIspis; it is called here even though this handler never makes the False call.
        poruka_radim(True, "", "")
    End Sub


    ''' <summary>
    ''' ValueMember is set only after DataSource, so SelectedValueChanged events raised during
    ''' binding can see a row object instead of the MT number; the comparison in the handler then
    ''' throws and is swallowed, which is why the handler is called again explicitly once
    ''' ValueMember is set.
    ''' </summary>
    Private Sub frmPregledObracunaBlagajne_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' The 0 row is produced once for each row of config, so a single 'SVA MT' entry depends on
        ' config having exactly one row; ordering by MT puts it first as long as no MT number is
        ' negative.
        Dim mt As DataTable = SelectResult("select 0 MT ,'SVA MT' NazivMT from config union all SELECT MT,NazivMT from MT where Aktivan=1 order by MT", Nothing, True)
        cboMT.DataSource = mt
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        cboMT_SelectedValueChanged(cboMT, EventArgs.Empty)

        ' The range covers the whole current month: DatumOd is day 1 and DatumDo is the month's
        ' last day from DaysInMonth, so a 30-day month ends on day 30 and a leap-year February
        ' ends on day 29.
        dtpDatumOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        dtpDatumDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month))
    End Sub

    Private Sub cboMT_GotFocus(sender As Object, e As EventArgs) Handles cboMT.GotFocus
    End Sub

    Private Sub cboMT_LostFocus(sender As Object, e As EventArgs) Handles cboMT.LostFocus
    End Sub

    ''' <summary>
    ''' Rebuilds the register list whenever the MT choice changes; any exception leaves cboKasa
    ''' bound to its previous list without telling the user.
    ''' </summary>
    Private Sub cboMT_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboMT.SelectedValueChanged

        Try
            ' The comparison is late-bound; if SelectedValue is not yet a number it throws and the
            ' Catch ignores it.
            If cboMT.SelectedValue <> 0 Then
                ' CLng turns the MT value into a number before it is concatenated, so only digits
                ' reach the SQL text; ordering by BrBrivovik keeps the 0 row first.
                cboKasa.DataSource = SelectResult("Select 0 as BrBrivovik, ' SVE BRIVOVIK' as NazivBrivovik from Config union all select BrBrivovik, NazivBrivovik from Brivovik where MT=" & CLng(cboMT.SelectedValue) & " order by BrBrivovik", Nothing, True)
                cboKasa.DisplayMember = "NazivBrivovik"
                cboKasa.ValueMember = "BrBrivovik"
                cboKasa.Enabled = True
            Else
                ' With all MT chosen, only the single all-registers row is offered, so
                ' cboKasa.SelectedValue is 0 and the Z column is hidden.
                cboKasa.DataSource = SelectResult("Select 0 as BrBrivovik, ' SVE BRIVOVIK' as NazivBrivovik from Config ", Nothing, True)
                cboKasa.DisplayMember = "NazivBrivovik"
                cboKasa.ValueMember = "BrBrivovik"
                cboKasa.Enabled = True
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub cboKasa_GotFocus(sender As Object, e As EventArgs) Handles cboKasa.GotFocus

    End Sub

    Private Sub cboKasa_LostFocus(sender As Object, e As EventArgs) Handles cboKasa.LostFocus

    End Sub

    Private Sub btnIspis_Click(sender As Object, e As EventArgs) Handles btnIspis.Click

        ' Nothing is printed if the grid is empty, including before Prikazi has been pressed.
        If dgvPregledObracunaBlagajne.Rows.Count = 0 Then Exit Sub

        ' kreiramo tabelu separatno
        '----------------------------
        Dim naziv_reporta As String = ""
        Dim tabela As DataTable = Nothing
        Dim tabela2 As DataTable = Nothing
        Dim tabela3 As DataTable = Nothing
        Dim red As DataRow

        Try
            ' The False call is made and DoEvents lets the window repaint before the row copy
            ' starts; failures here are ignored so the print still runs.
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception

        End Try


        '1. Kreiranje tabele
        '--------------------
        Dim dtPZB As New DataTable
        ' Column names match the grid cell names read below; Z is Long, Datum is Date and the rest
        ' are Decimal, so each cell value is converted on assignment and one that cannot be
        ' converted throws into the Catch.
        Dim idz As New DataColumn("Z", GetType(Long))
        Dim Datum As New DataColumn("Datum", GetType(Date))
        Dim OsnPDV0 As New DataColumn("OsnPDV0", GetType(Decimal))
        Dim PDV0 As New DataColumn("PDV0", GetType(Decimal))
        Dim OsnPP0 As New DataColumn("OsnPP0", GetType(Decimal))
        Dim PP0 As New DataColumn("PP0", GetType(Decimal))
        Dim OsnPDV As New DataColumn("OsnPDV", GetType(Decimal))
        Dim PDV As New DataColumn("PDV", GetType(Decimal))
        Dim OsnPP As New DataColumn("OsnPP", GetType(Decimal))
        Dim PP As New DataColumn("PP", GetType(Decimal))
        Dim Iznos As New DataColumn("Iznos", GetType(Decimal))
        Dim OsnPDV23 As New DataColumn("OsnPDV23", GetType(Decimal))
        Dim PDV23 As New DataColumn("PDV23", GetType(Decimal))
        Dim BezPoreza As New DataColumn("BezPoreza", GetType(Decimal))
        Dim Virman As New DataColumn("Virman", GetType(Decimal))
        Dim OsnPDV10 As New DataColumn("OsnPDV10", GetType(Decimal))
        Dim PDV10 As New DataColumn("PDV10", GetType(Decimal))
        Dim OsnPDV25 As New DataColumn("OsnPDV25", GetType(Decimal))
        Dim PDV25 As New DataColumn("PDV25", GetType(Decimal))
        Dim OsnPDV5 As New DataColumn("OsnPDV5", GetType(Decimal))
        Dim PDV5 As New DataColumn("PDV5", GetType(Decimal))
        Dim OsnPDV13 As New DataColumn("OsnPDV13", GetType(Decimal))
        Dim PDV13 As New DataColumn("PDV13", GetType(Decimal))


        ' Columns are added in a fixed order; cells are read by name, so this order does not need
        ' to match the grid's column order.
        dtPZB.Columns.Add(idz)
        dtPZB.Columns.Add(Datum)
        dtPZB.Columns.Add(OsnPDV0)
        dtPZB.Columns.Add(PDV0)
        dtPZB.Columns.Add(OsnPP0)
        dtPZB.Columns.Add(PP0)
        dtPZB.Columns.Add(OsnPDV)
        dtPZB.Columns.Add(PDV)
        dtPZB.Columns.Add(OsnPP)
        dtPZB.Columns.Add(PP)
        dtPZB.Columns.Add(Iznos)
        dtPZB.Columns.Add(OsnPDV23)
        dtPZB.Columns.Add(PDV23)
        dtPZB.Columns.Add(BezPoreza)
        dtPZB.Columns.Add(Virman)
        dtPZB.Columns.Add(OsnPDV10)
        dtPZB.Columns.Add(PDV10)
        dtPZB.Columns.Add(OsnPDV25)
        dtPZB.Columns.Add(PDV25)
        dtPZB.Columns.Add(OsnPDV5)
        dtPZB.Columns.Add(PDV5)
        dtPZB.Columns.Add(OsnPDV13)
        dtPZB.Columns.Add(PDV13)


        '2. Umetanje zapisa u tabelu
        '------------------------
        Try
            For i As Integer = 0 To dgvPregledObracunaBlagajne.Rows.Count - 1
                red = dtPZB.NewRow
                ' Cells are read by name, so every name except Z must be a column of the current
                ' binding. A missing one throws, and the Catch reports it and stops the print.
                If dgvPregledObracunaBlagajne.Columns.Contains("Z") Then red("Z") = dgvPregledObracunaBlagajne.Rows(i).Cells("Z").Value
                red("Datum") = dgvPregledObracunaBlagajne.Rows(i).Cells("Datum").Value

                red("OsnPDV0") = dgvPregledObracunaBlagajne.Rows(i).Cells("OsnPDV0").Value
                red("PDV0") = dgvPregledObracunaBlagajne.Rows(i).Cells("PDV0").Value
                red("OsnPP0") = dgvPregledObracunaBlagajne.Rows(i).Cells("OsnPP0").Value
                red("PP0") = dgvPregledObracunaBlagajne.Rows(i).Cells("PP0").Value
                red("OsnPDV") = dgvPregledObracunaBlagajne.Rows(i).Cells("OsnPDV").Value
                red("PDV") = dgvPregledObracunaBlagajne.Rows(i).Cells("PDV").Value
                red("OsnPP") = dgvPregledObracunaBlagajne.Rows(i).Cells("OsnPP").Value
                red("PP") = dgvPregledObracunaBlagajne.Rows(i).Cells("PP").Value
                red("Iznos") = dgvPregledObracunaBlagajne.Rows(i).Cells("Iznos").Value
                red("OsnPDV23") = dgvPregledObracunaBlagajne.Rows(i).Cells("OsnPDV23").Value
                red("PDV23") = dgvPregledObracunaBlagajne.Rows(i).Cells("PDV23").Value
                red("BezPoreza") = dgvPregledObracunaBlagajne.Rows(i).Cells("BezPoreza").Value
                red("Virman") = dgvPregledObracunaBlagajne.Rows(i).Cells("Virman").Value

                red("OsnPDV10") = dgvPregledObracunaBlagajne.Rows(i).Cells("OsnPDV10").Value
                red("PDV10") = dgvPregledObracunaBlagajne.Rows(i).Cells("PDV10").Value
                red("OsnPDV25") = dgvPregledObracunaBlagajne.Rows(i).Cells("OsnPDV25").Value
                red("PDV25") = dgvPregledObracunaBlagajne.Rows(i).Cells("PDV25").Value
                red("OsnPDV5") = dgvPregledObracunaBlagajne.Rows(i).Cells("OsnPDV5").Value
                red("PDV5") = dgvPregledObracunaBlagajne.Rows(i).Cells("PDV5").Value
                red("OsnPDV13") = dgvPregledObracunaBlagajne.Rows(i).Cells("OsnPDV13").Value
                red("PDV13") = dgvPregledObracunaBlagajne.Rows(i).Cells("PDV13").Value

                dtPZB.Rows.Add(red)
            Next
        Catch ex As Exception
            ' A failed copy ends the print with the error shown, and no report is opened.
            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Greška", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try


        Try

            ' The report gets its data first; parameters are set afterwards on the same instance,
            ' which frmCR then displays.
            Dim rptPZB As New rptPregledObracunaBlagajne
            rptPZB.SetDataSource(dtPZB)

            frmCR.CrystalReportViewer1.ReportSource = rptPZB

            ' Each caption comes from ml_string with a numeric key and a default text used as its
            ' fallback.
            rptPZB.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            rptPZB.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            rptPZB.SetParameterValue("mNaplatnoMjesto", ml_string(6401, "Naplatno mjesto - kasa:"))
            rptPZB.SetParameterValue("mZ", ml_string(2101, "Z"))
            rptPZB.SetParameterValue("mDatum", ml_string(445, "Datum"))

            rptPZB.SetParameterValue("mOsnovica10", ml_string(6498, "Osnovica 10%"))
            rptPZB.SetParameterValue("mPDV10", ml_string(2019, "PDV 10%"))
            rptPZB.SetParameterValue("mOsnovica22", ml_string(6499, "Osnovica 22%"))
            rptPZB.SetParameterValue("mPDV22", ml_string(2107, "PDV 22%"))
            rptPZB.SetParameterValue("mOsnovica23", ml_string(6500, "Osnovica 23%"))
            rptPZB.SetParameterValue("mPDV23", ml_string(2021, "PDV 23%"))
            rptPZB.SetParameterValue("mOsnovica25", ml_string(6501, "Osnovica 25 %"))
            rptPZB.SetParameterValue("mPDV25", ml_string(2023, "PDV 25%"))
            rptPZB.SetParameterValue("mOsnovica5", ml_string(6502, "Osnovica 5 %"))
            rptPZB.SetParameterValue("mPDV5", ml_string(6503, "PDV 5 %"))
            rptPZB.SetParameterValue("mOsnovica13", ml_string(6504, "Osnovica 13%"))
            rptPZB.SetParameterValue("mPDV13", ml_string(6505, "PDV 13 %"))

            rptPZB.SetParameterValue("mOsnovicaPP", ml_string(2108, "Osnovica PP"))
            rptPZB.SetParameterValue("mPP", ml_string(636, "PP"))
            rptPZB.SetParameterValue("mOsnovicaPDV0", ml_string(6506, "Osnovica PDV 0  %"))
            rptPZB.SetParameterValue("mOslobodenoPDVa", ml_string(2028, "Oslobođeno PDV-a"))
            rptPZB.SetParameterValue("mVirman", ml_string(2029, "Virman"))
            rptPZB.SetParameterValue("mBruto", ml_string(1651, "Bruto"))
            rptPZB.SetParameterValue("NaslovDokumenta", ml_string(5047, "PREGLED OBRAČUNA S BLAGAJNE"))

            ' Company details come from the variables mNazivKorisnika, mAdresaKorisnika, mTelefon,
            ' mFax, mZiro, mMB and mOIB, which are read as they stand when the report is built.
            rptPZB.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rptPZB.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)

            rptPZB.SetParameterValue("Tel", mTelefon)
            rptPZB.SetParameterValue("Fax", mFax)
            rptPZB.SetParameterValue("Ziro", mZiro)
            rptPZB.SetParameterValue("MB", mMB)
            rptPZB.SetParameterValue("OIB", mOIB)

            rptPZB.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            rptPZB.SetParameterValue("mFax", ml_string(23, "Fax:"))
            rptPZB.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            rptPZB.SetParameterValue("mMB", ml_string(3393, "MB:"))
            ' A stored setting Drzava equal to "1" selects the PIB caption; any other value,
            ' including the "0" default when the setting is absent, selects OIB.
            If GetSetting("Bratenex", "OM", "Drzava", "0") = "1" Then
                rptPZB.SetParameterValue("mOIB", ml_string(3302, "PIB:"))
            Else
                rptPZB.SetParameterValue("mOIB", ml_string(15, "OIB:"))
            End If


            ' Dates, MT and register names are read from the controls now, so if they changed
            ' after Prikazi the header can differ from the data in the rows.
            rptPZB.SetParameterValue("DatumOd", dtpDatumOd.Value)
            rptPZB.SetParameterValue("DatumDo", dtpDatumDo.Value)
            rptPZB.SetParameterValue("MT", cboMT.Text)
            rptPZB.SetParameterValue("Kasa", cboKasa.Text)

            If rbSrepkom.Checked Then
                rptPZB.SetParameterValue("VrstaIspisa", ml_string(2303, "Pregled s reprezentacijom"))
            Else
                rptPZB.SetParameterValue("VrstaIspisa", ml_string(2302, "Pregled bez reprezentacije"))

            End If
            ' With all registers chosen, both the Z caption and the Z field are shrunk to zero
            ' width to match the hidden grid column; otherwise their designed widths stay.
            If cboKasa.SelectedValue = 0 Then
                rptPZB.Section2.ReportObjects("txtZ").Width = 0
                rptPZB.Section3.ReportObjects("Z1").Width = 0
            End If

            ' rptInfo combines the caption with the Major.Minor.Build version, the machine name,
            ' the user name and the current time formatted as dd.MM.yyyy HH:mm:ss.
            rptPZB.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

            ' frmCR is shown maximized, and poruka_radim(True, ...) then closes the False call
            ' made before the copy.
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")

        Catch ex As Exception
            ' On failure, the same poruka_radim(True, ...) call used after loading the grid is
            ' made here as well, and the error is shown.
            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Greška", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub btnOdustani_Click(sender As Object, e As EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' InitializeComponent must run before postavi_boje(Me) so the form's controls exist;
    ''' Localizer.Active is a static DevExpress setting, so assigning MsgBoxLocalizer here affects
    ''' every DevExpress editor in the application, not only this form.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        BackColor = postavi_boje(Me)

        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer

    End Sub


End Class
