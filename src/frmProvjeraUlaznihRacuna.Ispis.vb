' Prints a check of one incoming invoice. It reads the invoice date, then builds a table of
' received and returned quantities per article from the receipt and return lines linked to that
' invoice. That table, the localized labels, the company details and the form's current field
' values are passed to a Crystal report, which is shown in the shared viewer form frmCR. The
' period and receipt radio buttons toggle which inputs are enabled. Several inputs turn Enter into
' Tab and select their whole text on focus so typing replaces the old value.
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports DevExpress.XtraPrinting
Imports System.Math
Imports System.Drawing.Color

Partial Public Class frmProvjeraUlaznihRacuna
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' InitializeComponent must run first so the controls exist before the color from postavi_boje
    ''' is applied. Localizer.Active is a static DevExpress setting, so assigning it changes editor
    ''' message text for the whole application, not just this form.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)

        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

    ''' <summary>
    ''' Runs two queries keyed by nudID.Value, fills the report, and shows it maximized in frmCR. No
    ''' report is shown when the invoice or its lines are missing.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Try
            ' Shows the busy indicator and lets DoEvents paint it. The empty Catch means a failure
            ' here does not stop the printing.
            poruka_radim(False, , "")
            Application.DoEvents()

        Catch ex As Exception

        End Try


        Dim dat As DateTime
        Dim uc As DataTable
        Try
            ' Loads only the invoice date. If no invoice has this id, Exit Try skips all report
            ' work and control falls to the final poruka_radim(True).
            Dim usSqlLoadLast As String = " SELECT datum from UlazniRacuni where id = " & nudID.Value

            uc = SelectResult(usSqlLoadLast, , True)
            If uc.Rows.Count = 0 Then Exit Try

            ' Kept in dat because uc is reused for the line query below. The date later becomes
            ' the report's Datum parameter.
            dat = uc.Rows(0)("Datum")

            ' The first SELECT sums received quantities with Vraceno fixed at 0. The second sums
            ' returned quantities with Zaprimljeno fixed at 0. Grouping includes NC, PDVStopa and
            ' MPC, so one article at two purchase prices gives two rows. An article with 10
            ' received and 2 returned yields two rows, (10, 0) and (0, 2), rather than one merged
            ' row. The ORDER BY applies to the whole UNION ALL result.
            usSqlLoadLast = " SELECT Artikli.Naziv, SUM(PrimkeS.Kolicina) as Zaprimljeno, 0 AS Vraceno, PrimkeS.NC, PrimkeS.PDVStopa, PrimkeS.MPC " & _
                            " FROM PrimkeS INNER JOIN  UlazniRacuni ON PrimkeS.IDULRacuna = UlazniRacuni.ID INNER JOIN  Artikli ON PrimkeS.IDArtikla = Artikli.ID " & _
                            " WHERE UlazniRacuni.ID = " & nudID.Value & _
                            " group by Artikli.Naziv, PrimkeS.NC, PrimkeS.PDVStopa, PrimkeS.MPC " & _
                            " union all " & _
                            " SELECT Artikli.Naziv,0 as Zaprimljeno, SUM(PovratS.Kolicina) as Vraceno, " & _
                            " PovratS.NC, PovratS.PDVStopa, PovratS.MPC " & _
                            " FROM PovratS INNER JOIN  UlazniRacuni ON PovratS.IDULRacuna = UlazniRacuni.ID INNER JOIN  Artikli ON PovratS.IDArtikla = Artikli.ID " & _
                            " WHERE UlazniRacuni.ID = " & nudID.Value & _
                            " group by Artikli.Naziv, PovratS.NC, PovratS.PDVStopa, PovratS.MPC " & _
                            " order by Artikli.Naziv "

            uc = SelectResult(usSqlLoadLast, , True)

            ' An invoice with no receipt or return lines produces no report and no message.
            If uc.Rows.Count > 0 Then

                Dim reportDK As New rptProvjeraUlaznihRacuna
                reportDK.SetDataSource(uc)
                frmCR.CrystalReportViewer1.ReportSource = reportDK

                ' Each label comes from ml_string with a numeric id and a fallback text. Appending
                ' "" turns a Nothing result into an empty string, so the parameter always gets a
                ' string.
                reportDK.SetParameterValue("NaslovDokumenta", ml_string(5513, "PROVJERA ULAZNIH RAČUNA") & "")

                reportDK.SetParameterValue("mMT", ml_string(55, "Mjesto troška:") & "")
                reportDK.SetParameterValue("mDobavljac", ml_string(520, "Dobavljač:") & "")
                reportDK.SetParameterValue("mDatum", ml_string(6758, "Datum :") & "")
                reportDK.SetParameterValue("mDatumKnjizenja", ml_string(2621, "Datum knjiženja:") & "")
                reportDK.SetParameterValue("mBrDokumenta", ml_string(2434, "Broj dokumenta:") & "")
                reportDK.SetParameterValue("mBrUlaznogRN", ml_string(6759, "Broj ulaznog računa:") & "")
                reportDK.SetParameterValue("mPeriod", ml_string(417, "Period:") & "")
                reportDK.SetParameterValue("mNazivArtikla", ml_string(120, "Naziv artikla") & "")
                reportDK.SetParameterValue("mZaprimljeno", ml_string(6760, "Zaprimljeno") & "")
                reportDK.SetParameterValue("mVraceno", ml_string(6761, "Vraćeno") & "")
                reportDK.SetParameterValue("mNC", ml_string(117, "NC") & "")
                reportDK.SetParameterValue("mPDVStopa", ml_string(1477, "PDV Stopa") & "")
                reportDK.SetParameterValue("mMPC", ml_string(118, "MPC") & "")
                reportDK.SetParameterValue("mIznosPrimki", ml_string(2626, "Iznos primki:") & "")
                reportDK.SetParameterValue("mIznosPovrata", ml_string(2624, "Iznos povrata:") & "")
                reportDK.SetParameterValue("mUkupniIznos", ml_string(2034, "Ukupni iznos:") & "")
                reportDK.SetParameterValue("mIznosUlaznogRN", ml_string(6762, "Iznos ulaznog računa:") & "")
                reportDK.SetParameterValue("mPorez", ml_string(253, "Porez:") & "")
                reportDK.SetParameterValue("mRazlika", ml_string(6763, "Razlika:") & "")
                reportDK.SetParameterValue("mIznosOdobrenja", ml_string(2625, "Iznos odobrenja:") & "")
                ' Company name, address, phone, fax, account and OIB come from shared variables
                ' rather than the query.
                reportDK.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                reportDK.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                reportDK.SetParameterValue("Tel", mTelefon)
                reportDK.SetParameterValue("Fax", mFax)
                reportDK.SetParameterValue("Ziro", mZiro)
                reportDK.SetParameterValue("MB", mOIB)
                reportDK.SetParameterValue("mTel", ml_string(89, "Telefon:") & "")
                reportDK.SetParameterValue("mFax", ml_string(23, "Fax:") & "")
                reportDK.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:") & "")
                reportDK.SetParameterValue("mMB", ml_string(15, "OIB:") & "")
                reportDK.SetParameterValue("MT", cboMT.Text & "")

                ' Footer line made of the application's major.minor.build version, the computer
                ' name, the user name and the current time. For example, version 3.2.15 printed at
                ' 14:05:09 gives "...3.2.15, <machine>, <user>, dd.MM.yyyy 14:05:09".
                reportDK.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & _
                              My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & _
                              My.Computer.Name & ", " & My.User.Name & ", " & Format(DateTime.Now, "dd.MM.yyyy HH:mm:ss"))

                reportDK.SetParameterValue("Datum", dat)
                reportDK.SetParameterValue("Dobavljac", cboDobavljac.Text & "")
                reportDK.SetParameterValue("BrUlaznogRacuna", txtDokument.Text & "")
                ' The totals below are taken as they currently appear on the form and are not
                ' recalculated from the queried lines. The printout therefore reflects whatever
                ' the user last computed or typed.
                reportDK.SetParameterValue("OdDatuma", dtpOdDatuma.Value)
                reportDK.SetParameterValue("DoDatuma", dtpDoDatuma.Value)
                reportDK.SetParameterValue("Broj", nudBroj.Value)
                reportDK.SetParameterValue("IznosUlaznogRacuna", nudIznosRacuna.Value)
                reportDK.SetParameterValue("IznosPrimki", nudIznosOdabranihPrimki.Value)
                reportDK.SetParameterValue("IznosPovrata", nudIznosOdabranihPovrata.Value)
                reportDK.SetParameterValue("UkupniIznos", nudUkupnoPrimkePovrat.Value)
                reportDK.SetParameterValue("Odobrenje", txtOdobrenje.Text)
                reportDK.SetParameterValue("IznosOdobrenja", nudIznosOdobrenja.Value)
                reportDK.SetParameterValue("Razlika", nudRazlikaZaTemelj.Value)
                reportDK.SetParameterValue("Napomena", txtNapomena.Text)
                ' The booking date is passed as the picker's display text, while the period dates
                ' are passed as DateTime values.
                reportDK.SetParameterValue("DatumKnjizenja", dtpDatumKnjzenja.Text)
                reportDK.SetParameterValue("Porez", nudPorez.Value)

                ' The viewer opens only after every parameter is set.
                frmCR.WindowState = FormWindowState.Maximized
                frmCR.Show()
            End If

        Catch ex As Exception

            ' Any query or report error hides the indicator and shows one generic error message.
            poruka_radim(True)
            XtraMessageBox.Show(ml_string(5508, "Greška pri učitavanju zadnjeg ulaznog računa"), ml_string(2615, "Provjera ulaznih računa"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Reached on every path, including Exit Try and after the Catch.
        poruka_radim(True)
    End Sub
    Private Sub rbPeriod_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPeriod.CheckedChanged

    End Sub

    ''' <summary>
    ''' Period mode enables only the date range. The receipt number is reset to 0 so a value left
    ''' from receipt mode is not kept.
    ''' </summary>
    Private Sub rbPeriod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPeriod.Click
        If rbPeriod.Checked = True Then
            nudBrojPrimke.Enabled = False
            dtpOdDatuma.Enabled = True
            dtpDoDatuma.Enabled = True
            nudBrojPrimke.Value = 0
        End If
    End Sub


    ''' <summary>
    ''' Receipt mode disables the date range and focuses the receipt number with its text selected,
    ''' so the first keystroke replaces the old number.
    ''' </summary>
    Private Sub rbPrimka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPrimka.Click
        If rbPrimka.Checked = True Then
            nudBrojPrimke.Enabled = True
            dtpOdDatuma.Enabled = False
            dtpDoDatuma.Enabled = False
            nudBrojPrimke.Select(0, Len(nudBrojPrimke.Text))
            nudBrojPrimke.Focus()
        End If
    End Sub

    Private Sub nudBrojPrimke_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBrojPrimke.GotFocus
        ' Selects the whole text on every focus, not only when rbPrimka is clicked.
        nudBrojPrimke.Select(0, Len(nudBrojPrimke.Text))
    End Sub

    ''' <summary>
    ''' SendKeys sends a Tab, so Enter moves focus to the next control in tab order. The same
    ''' pattern is repeated on the radio buttons, the booking date and the tax field.
    ''' </summary>
    Private Sub nudBrojPrimke_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudBrojPrimke.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudBrojPrimke_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBrojPrimke.LostFocus

    End Sub

    Private Sub nudBrojPrimke_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudBrojPrimke.ValueChanged

    End Sub

    Private Sub rbPeriod_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbPeriod.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub rbPrimka_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPrimka.CheckedChanged

    End Sub

    Private Sub rbPrimka_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbPrimka.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub GroupBox4_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox4.Enter

    End Sub

    Private Sub txtDokument_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDokument.TextChanged

    End Sub

    Private Sub dtpDatumKnjzenja_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDatumKnjzenja.GotFocus

    End Sub

    Private Sub dtpDatumKnjzenja_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumKnjzenja.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub dtpDatumKnjzenja_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatumKnjzenja.ValueChanged

    End Sub

    ''' <summary>
    ''' Selecting the whole text on focus lets a new tax amount overwrite the old one instead of
    ''' being inserted into it.
    ''' </summary>
    Private Sub nudPorez_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPorez.GotFocus
        nudPorez.Select(0, Len(nudPorez.Text))
    End Sub

    ''' <summary>
    ''' Enter moves on from the tax field the same way it does on the other inputs.
    ''' </summary>
    Private Sub nudPorez_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudPorez.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudPorez_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPorez.LostFocus

    End Sub

    Private Sub nudPorez_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudPorez.ValueChanged

    End Sub
End Class
