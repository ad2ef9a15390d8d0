' Lists receipts within a chosen date range that carry line-level discounts, either for every MT
' or for the one picked in cboMT, and shows them in dgv. It can also print that list through a
' Crystal report and open a dialog with one receipt's lines. Load fills the combo and sets the
' dates to the current month. btnPrikazi_Click runs the query, binds the grid and records the
' filter it used. btnIspis_Click prints whatever the grid currently holds, with that recorded
' filter as the header, so a meaningful printout needs a prior Prikazi. Clicking a row enables
' btnPrikaziStavke, and both that button and a double-click lead to PrikaziStavke.
Imports SmartSRVConector

Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Imports System.Data.SqlClient


Public Class frmPregledPopustaZaPeriodDetaljno

    ''' <summary>
    ''' These fields keep the MT text and date range of the last successful load, so the printed
    ''' header describes the grid rows even if the user changes the filters afterwards without
    ''' reloading.
    ''' </summary>
    Private mPrikazMT As String = ""
    Private mPrikazOd As Date
    Private mPrikazDo As Date

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.BackColor = mod_style.postavi_boje(Me)
        ' Localizer.Active is shared, so this replaces the DevExpress message texts for every
        ' DevExpress control in the process, not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()

    End Sub

    Private Sub frmPregledPopustaZaPeriod_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The UNION adds one synthetic row with MT 0, kept once because UNION drops duplicates.
        ' btnPrikazi_Click treats that value as "no MT filter". The ascending sort puts it ahead
        ' of any positive MT.
        Dim dt As DataTable = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT 0 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT order by MT", Nothing, True)
        cboMT.DataSource = dt
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        ' The defaults span the whole current month: day 1 through DaysInMonth, for example 1 to
        ' 30 in a 30-day month.
        dtpOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        dtpDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, DateTime.DaysInMonth(Date.Now.Year, Date.Now.Month))

        DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5062, "Ovaj pregled uzima u obzir samo popuste po stavkama !") & vbCrLf & ml_string(5063, "Popusti dodijeljeni cijelom računu nisu uračunati !"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        ' The busy message and DoEvents are best-effort, so any error from them is swallowed and
        ' the print still proceeds. DoEvents lets the form repaint before the report is built.
        Try
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception

        End Try

        Try
            'prikaz stampe
            Dim rpt As New rptPregledPopustaZaPeriodDetaljno()

            ' The report is fed the DataTable already bound to the grid rather than re-querying,
            ' so its field names must match the columns of the Prikazi query.
            rpt.SetDataSource(dgv.DataSource)

            frmCR.CrystalReportViewer1.ReportSource = rpt

            ' Each parameter name must exist in the report, or SetParameterValue throws and the
            ' catch below shows the error. ml_string supplies the localized caption by id, with
            ' the literal as fallback.
            rpt.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            rpt.SetParameterValue("mPeriod", ml_string(417, "Period:"))

            rpt.SetParameterValue("mDatumISat", ml_string(6571, "Datum i sat"))
            rpt.SetParameterValue("mBrojRN", ml_string(2162, "Broj računa"))
            rpt.SetParameterValue("mBlagajnik", ml_string(6572, "Blagajnik"))
            rpt.SetParameterValue("mStorno", ml_string(2163, "Storno"))

            rpt.SetParameterValue("mIznosBezPopusta", ml_string(1979, "Iznos bez popusta"))
            rpt.SetParameterValue("mPopust", ml_string(1406, "Popust"))
            rpt.SetParameterValue("mIznosSPopustom", ml_string(1978, "Iznos s popustom"))

            rpt.SetParameterValue("mUkupnoBlagajna", ml_string(6573, "Ukupno blagajna:"))
            rpt.SetParameterValue("mUkupnoMT", ml_string(6574, "Ukupno mjesto troška:"))
            rpt.SetParameterValue("mSveukupno", ml_string(6538, "Sveukupno:"))

            rpt.SetParameterValue("NaslovDokumenta", ml_string(6530, "PREGLED POPUSTA ZA PERIOD"))

            rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rpt.SetParameterValue("Tel", mTelefon)
            rpt.SetParameterValue("Fax", mFax)
            rpt.SetParameterValue("Ziro", mZiro)
            rpt.SetParameterValue("MB", mMB)
            rpt.SetParameterValue("OIB", mOIB)

            rpt.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            rpt.SetParameterValue("mFax", ml_string(23, "Fax:"))
            rpt.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            rpt.SetParameterValue("mMB", ml_string(3393, "MB:"))
            rpt.SetParameterValue("mOIB", ml_string(15, "OIB:"))

            ' Header values are the ones the grid was loaded for.
            rpt.SetParameterValue("MT", mPrikazMT)
            rpt.SetParameterValue("DatumOd", mPrikazOd)
            rpt.SetParameterValue("DatumDo", mPrikazDo)
            ' The footer is built from the app's major.minor.build version, the machine name, the
            ' Windows user and the current timestamp.
            rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")
        Catch ex As Exception
            ' poruka_radim(True, ...) runs on both the success and error paths, so the message
            ' opened by the False call is always closed.
            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5064, "GREŠKA PRI PRIKAZU PREGLEDA POPUSTA !") & vbCrLf & ex.Message, ml_string(5065, "PREGLEDA POPUSTA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click

        Dim sql As String = ""

        Try
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception

        End Try

        Try
            ' Both queries are identical except for the extra MPRGlava.MT clause. Each output row
            ' is one receipt, and its sums cover only lines with Popust <> 0. Example: a line with
            ' Kolicina 2, MPC 10 and Popust 15 adds 20 to IznosBezPopusta and 3 to Popust, while
            ' IznosSPopustom sums the stored Iznos instead of recomputing it. The start date is
            ' padded with 00:00:00 and the end date with 23:59:59, so both end days are included
            ' in full. The left join keeps receipts without a matching operator, leaving
            ' ImeOperatera null. The inner join on MT drops receipts whose MT has no row there.
            If cboMT.SelectedValue = 0 Then

                'svi
                sql = "Select MPRGlava.MT, MPRGlava.Kasa, MPRGlava.ID, " & _
                " (MPRGlava.DatumRacuna + MPRGlava.Sat) as Datum, MPRGlava.BrRacuna, " & _
                " Operateri.ImeOperatera, MPRGlava.Storno, " & _
                " sum(MPRStavke.Kolicina * MPRStavke.MPC) as IznosBezPopusta, " & _
                " SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100) as Popust, " & _
                " sum(MPRStavke.Iznos) as IznosSPopustom, MT.NazivMT " & _
                " from MPRGlava " & _
                " inner join MPRStavke on MPRGlava.ID = MPRStavke.ID " & _
                " inner join MT on MPRGlava.MT = MT.MT " & _
                " left join Operateri on MPRGlava.Operater = Operateri.ID " & _
                " WHERE MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'  and MPRStavke.Popust <> 0 " & _
                " group by MPRGlava.MT, MPRGlava.Kasa, MPRGlava.ID, MPRGlava.BrRacuna, " & _
                " Operateri.ImeOperatera, MPRGlava.Storno, MPRGlava.DatumRacuna, MPRGlava.Sat, MT.NazivMT " & _
                " order by MPRGlava.MT, MPRGlava.Kasa, MPRGlava.DatumRacuna, MPRGlava.BrRacuna"

            Else

                'jedno mjesto
                sql = "Select MPRGlava.MT, MPRGlava.Kasa, MPRGlava.ID, " & _
                " (MPRGlava.DatumRacuna + MPRGlava.Sat) as Datum, MPRGlava.BrRacuna, " & _
                " Operateri.ImeOperatera, MPRGlava.Storno, " & _
                " sum(MPRStavke.Kolicina * MPRStavke.MPC) as IznosBezPopusta, " & _
                " SUM(MPRStavke.Kolicina * MPRStavke.MPC * MPRStavke.Popust/100) as Popust, " & _
                " sum(MPRStavke.Iznos) as IznosSPopustom, MT.NazivMT " & _
                " from MPRGlava " & _
                " inner join MPRStavke on MPRGlava.ID = MPRStavke.ID " & _
                " inner join MT on MPRGlava.MT = MT.MT " & _
                " left join Operateri on MPRGlava.Operater = Operateri.ID " & _
                " WHERE MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                " AND MPRGlava.MT=" & CLng(cboMT.SelectedValue) & " and MPRStavke.Popust <> 0 " & _
                " group by MPRGlava.MT, MPRGlava.Kasa, MPRGlava.ID, MPRGlava.BrRacuna, " & _
                " Operateri.ImeOperatera, MPRGlava.Storno, MPRGlava.DatumRacuna, MPRGlava.Sat, MT.NazivMT " & _
                " order by MPRGlava.MT, MPRGlava.Kasa, MPRGlava.DatumRacuna, MPRGlava.BrRacuna"

            End If

            Dim dt As DataTable = SelectResult(sql, Nothing, True)

            dgv.DataSource = dt
            ' The filter is recorded only after the query and binding succeed, and the MT is kept
            ' as its display text for the report header.
            mPrikazMT = cboMT.Text
            mPrikazOd = dtpOd.Value
            mPrikazDo = dtpDo.Value

            SrediGrid()

            ' Clearing the selection and disabling the button forces the user to pick a row from
            ' the new result before opening lines.
            dgv.ClearSelection()

            btnPrikaziStavke.Enabled = False

            poruka_radim(True, "", "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5064, "GREŠKA PRI PRIKAZU PREGLEDA POPUSTA !"), ml_string(5065, "PREGLEDA POPUSTA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub SrediGrid()
        Dim i As Integer

        If dgv.Rows.Count = 0 Then Exit Sub

        For i = 0 To dgv.Rows.Count - 1
            'ako je storno onda prikazi crveno
            If dgv.Rows(i).Cells("Storno").Value <> 0 Then
                dgv.Rows(i).DefaultCellStyle.BackColor = Color.Red
            End If
        Next
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub dgv_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick

    End Sub

    Private Sub btnPrikaziStavke_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikaziStavke.Click
        If dgv.SelectedRows.Count = 0 Then Exit Sub
        ' The ID passed is MPRGlava.ID, the same key the summary query joined MPRStavke on.
        PrikaziStavke(dgv.SelectedRows(0).Cells("ID").Value)
    End Sub

    ''' <summary>
    ''' The dialog lists every line of the receipt, including lines with Popust 0. Its lblIznos,
    ''' however, shows the grid's IznosSPopustom, which sums only the discounted lines. The header
    ''' labels are read from dgv.SelectedRows(0), so callers must ensure a row is selected.
    ''' </summary>
    Private Sub PrikaziStavke(ByVal mID As Long)
        Dim dt As DataTable = Nothing

        Try
            'stavke
            dt = SelectResult("Select BrStavke, NazivArtikla, Kolicina, MPC, Popust, Iznos " & _
                        " from MPRStavke where ID = " & mID & " order by BrStavke", Nothing, True)

            'headeri
            frmPregledPopustaZaPeriodStavke.lblMT.Text = dgv.SelectedRows(0).Cells("NazivMT").Value
            frmPregledPopustaZaPeriodStavke.lblKasa.Text = dgv.SelectedRows(0).Cells("Kasa").Value
            frmPregledPopustaZaPeriodStavke.lblDatum.Text = dgv.SelectedRows(0).Cells("Datum").Value
            frmPregledPopustaZaPeriodStavke.lblBrRacuna.Text = dgv.SelectedRows(0).Cells("BrRacuna").Value
            ' Convert.ToString turns a null ImeOperatera from the left join into an empty string
            ' instead of failing the assignment.
            frmPregledPopustaZaPeriodStavke.lblOperater.Text = Convert.ToString(dgv.SelectedRows(0).Cells("ImeOperatera").Value)
            frmPregledPopustaZaPeriodStavke.lblIznos.Text = dgv.SelectedRows(0).Cells("IznosSPopustom").Value

            frmPregledPopustaZaPeriodStavke.dgv.DataSource = dt
            frmPregledPopustaZaPeriodStavke.dgv.ClearSelection()

            ' The default form instance is reused and shown modally, so this form waits until the
            ' dialog is closed.
            frmPregledPopustaZaPeriodStavke.ShowDialog()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5066, "GREŠKA PRI PRIKAZU STAVKI !"), ml_string(5067, "PREGLED POPUSTA STAVKE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub dgv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgv.Click
        ' Any click enables the button while rows exist, even one that leaves nothing selected,
        ' which is why btnPrikaziStavke_Click checks SelectedRows again.
        If dgv.Rows.Count > 0 Then btnPrikaziStavke.Enabled = True
    End Sub

    Private Sub dgv_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgv.DoubleClick
        ' A double-click takes the same path as btnPrikaziStavke, guarded against an empty
        ' selection.
        If dgv.SelectedRows.Count = 0 Then Exit Sub
        PrikaziStavke(dgv.SelectedRows(0).Cells("ID").Value)
    End Sub
End Class
