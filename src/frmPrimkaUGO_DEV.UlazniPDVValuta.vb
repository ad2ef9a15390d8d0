' Handles events for a goods-receipt document form that records foreign-currency prices and input
' VAT. Numeric editors select their whole text on focus, and Enter moves focus as Tab would, so
' the LostFocus handlers run as the user moves on. The prices are linked: a price with VAT is
' turned back into a net price, and a foreign price is multiplied by the exchange rate. Before the
' date or the input-VAT data can be changed, the handlers check database permission, the locked
' period, the closed inventory and the document's closed or cancelled state. Those results are
' kept in the form-level flags.
Imports DevExpress.XtraEditors

Partial Public Class frmPrimkaUGO_DEV
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Set by dtpDatum_LostFocus from PostojiLock; it is True when the entered date falls in a
    ''' locked period.
    ''' </summary>
    Private LockPeriod As Boolean = False

    ''' <summary>
    ''' Becomes True only in the Shown handler, so other code can tell whether the form is already
    ''' on screen.
    ''' </summary>
    Private mFormLoaded As Boolean = False
    Private mPostojiInventura As Boolean = False

    Private Sub btnUlazniPDV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUlazniPDV.Click
        Dim tmpULAZNI_PDV_DOK As DataTable
        Dim tmpZakljuceno As DataTable

        ' The database permission check runs before any query, so a document that may not be
        ' processed here never reaches PrimkeG.
        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        ' A document ID of zero stops here, before the query that reads its state.
        If nudIDPrimke.Value = 0 Then Exit Sub

        tmpULAZNI_PDV_DOK = Nothing
        ' Reads the current document's header row. The closed flag is tested before the cancelled
        ' flag, so a document that is both shows only the closed message.
        tmpZakljuceno = SelectResult("Select Zakljuceno,Storno from PrimkeG where ID=" & nudIDPrimke.Value, Nothing, True)
        If tmpZakljuceno.Rows(0)("Zakljuceno") = True Then
            XtraMessageBox.Show(ml_string(4196, "DOKUMENT JE ZAKLJUČEN") & vbCrLf & vbCrLf & ml_string(4307, "ZA IZMJENE, OTKLJUČAJTE DOKUMENT"), ml_string(4308, "ULAZNI PDV"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If tmpZakljuceno.Rows(0)("Storno") = True Then
            XtraMessageBox.Show(ml_string(4309, "DOKUMENT JE STORNIRAN, NE MOŽETE MJENJATI DOKUMENT"), ml_string(4308, "ULAZNI PDV"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The input-VAT dialog gets the document type, the document ID, the gross amount, the date
        ' and the supplier of the current header.
        tmpULAZNI_PDV_DOK = frmUlazniPDV.UlazniPDV(ev_IDDOK.PS, nudIDPrimke.Value, nudBruttoIznosDokumenta.Value, dtpDatum.Value, cboDobavljac.SelectedValue)
        If IsNothing(tmpULAZNI_PDV_DOK) Then Exit Sub
    End Sub

    Private Sub nudBruttoIznosDokumenta_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudBruttoIznosDokumenta.GotFocus
        ' Selecting the whole text on focus means that typing replaces the old amount instead of
        ' adding to it.
        nudBruttoIznosDokumenta.Select(0, Len(nudBruttoIznosDokumenta.Text))
    End Sub


    Private Sub nudBruttoIznosDokumenta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudBruttoIznosDokumenta.KeyDown
        ' Sending Tab moves focus to the next tab stop, which raises this control's LostFocus like
        ' a normal Tab would.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub nudBruttoIznosDokumenta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBruttoIznosDokumenta.LostFocus
    End Sub

    Private Sub nudBruttoIznosDokumenta_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBruttoIznosDokumenta.ValueChanged

    End Sub


    Private Sub nudCijenaSPDV_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudCijenaSPDV.GotFocus
        nudCijenaSPDV.Select(0, Len(nudCijenaSPDV.Text))
    End Sub
    Private Sub nudCijenaSPDV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudCijenaSPDV.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub nudCijenaSPDV_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudCijenaSPDV.LostFocus
        ' The VAT rate is a percentage. For example, 125 with a rate of 25 gives 125 / 1.25 = 100
        ' net. A zero or negative value leaves nudCijena as it is, but Izracunaj still runs.
        If nudCijenaSPDV.Value > 0 Then
            nudCijena.Value = nudCijenaSPDV.Value / (1 + (nudPDVP.Value / 100))
        End If
        Izracunaj()
    End Sub
    Private Sub nudCijenaSPDV_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudCijenaSPDV.ValueChanged

    End Sub



    Private Sub dtpDatum_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDatum.LostFocus
        ' When the close button is disabled, none of the date checks below run.
        If btnZakljuci.Enabled = False Then Exit Sub

        ' A year mismatch only warns; the remaining checks still run.
        If Not Year(dtpDatum.Value) = nudGodina.Value Then
            XtraMessageBox.Show(ml_string(3331, "UPISANI DATUM NE ODGOVARA UPISANOJ GODINI!"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        LockPeriod = PostojiLock(dtpDatum.Value, cboMT.SelectedValue)
        If LockPeriod = True Then
            XtraMessageBox.Show(ml_string(3574, "Datum je u zaključanom periodu"), ml_string(3575, "Provjera zaključanog perioda"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' A date in a locked period is replaced with the current moment and focus returns to
            ' the date, so the user must pick again.
            dtpDatum.Value = Now
            dtpDatum.Focus()
            Exit Sub
        End If

        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        Else
            ' The header update button is enabled only after the date passes the year, lock and
            ' permission checks. The inventory check below can still reset the date afterwards.
            btnUpdateGlave.Enabled = True
        End If

        ' The "U" argument is passed to PostojiInventura. A date that falls before a closed
        ' inventory is reset the same way as a locked date.
        mPostojiInventura = PostojiInventura(dtpDatum.Value, cboMT.SelectedValue, "U")
        If mPostojiInventura = True Then
            XtraMessageBox.Show(ml_string(4167, "Datum zaključenja dokumenta ne može biti prije već zaključene inventure!"), ml_string(4168, "Provjera da li postoji zaključena inventura"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            dtpDatum.Value = Now
            dtpDatum.Focus()
            Exit Sub
        End If

        Exit Sub
    End Sub

    Private Sub nudCijena_Valuta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudCijena_Valuta.GotFocus
        nudCijena_Valuta.Select(0, Len(nudCijena_Valuta.Text))
    End Sub

    Private Sub nudCijena_Valuta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudCijena_Valuta.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub nudCijena_Valuta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudCijena_Valuta.LostFocus
    End Sub


    Private Sub nudCijena_Valuta_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudCijena_Valuta.ValueChanged
        ' Runs on every change of the foreign price. For example, 10 at a rate of 7.5 gives 75.
        ' Changing nudTecaj alone does not recalculate, because its ValueChanged handler is empty.
        nudCijena.Value = nudCijena_Valuta.Value * nudTecaj.Value
    End Sub

    Private Sub nudTecaj_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudTecaj.GotFocus
        nudTecaj.Select(0, Len(nudTecaj.Text))
    End Sub

    Private Sub nudTecaj_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudTecaj.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub nudTecaj_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudTecaj.LostFocus
    End Sub

    Private Sub nudTecaj_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudTecaj.ValueChanged
    End Sub

    Private Sub txtValuta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValuta.GotFocus
        txtValuta.Select(0, Len(txtValuta.Text))
    End Sub

    Private Sub txtValuta_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValuta.KeyDown
        ' Unlike the other editors, Enter here jumps straight to txtEAN instead of the next tab
        ' stop.
        If e.KeyCode = Keys.Enter Then txtEAN.Focus()
    End Sub

    Private Sub txtValuta_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtValuta.LostFocus
    End Sub

    Private Sub txtValuta_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtValuta.TextChanged
    End Sub

    Private Sub dtpDatum_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDatum.ValueChanged

    End Sub

    Private Sub btnInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInfo.Click
        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        ' Passes the header table name and the current document ID to INFOdokumenta.
        INFOdokumenta("PrimkeG", nudIDPrimke.Value)

        Exit Sub

    End Sub

    Private Sub frmPrimkaUGO_DEV_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Shown fires after the form first appears, so the flag stays False throughout loading.
        mFormLoaded = True
    End Sub

    Private Sub cboDobavljac_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDobavljac.SelectedIndexChanged

    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' The form's background colour comes from mod_style.postavi_boje.
        BackColor = mod_style.postavi_boje(Me)
        ' Localizer.Active is a static DevExpress setting, so the message-box localizer applies to
        ' every DevExpress editor in the application, not only this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub


    Private Sub txtRacun_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRacun.GotFocus
        txtRacun.Select(0, Len(txtRacun.Text))
    End Sub

    Private Sub txtRacun_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRacun.KeyDown
        ' Enter moves on like Tab, as in the numeric editors.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

End Class
