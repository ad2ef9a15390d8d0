' Loads and shows incoming supplier invoices of type 'T' for an MT, year and document number on a
' DevExpress form. On load it fills the MT and supplier lists from the database and selects the
' default MT stored in the user settings. It sets the period to the current month and proposes the
' next document number from ZadnjiUlazniRacun. PrikaziUlazniRacun reads the invoice with the
' current MT, year and number and either copies its columns into the controls or resets them for a
' new document. DobavljacRabatOdgoda fills discount and delay from the chosen supplier, and Enter
' in the combo boxes and date pickers moves focus on like Tab.
Imports DevExpress.XtraEditors

Partial Public Class frmProvjeraUlaznihRacuna
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub frmProvjeraUlaznihRacuna_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        cboDobavljac.DataSource = SelectResult("Select ID,NazivTvrtke from Adresar WHERE Dobavljac=1 order by NazivTvrtke", Nothing, True)
        cboDobavljac.DisplayMember = "NazivTvrtke"
        cboDobavljac.ValueMember = "ID"

        ' This runs after ValueMember is set, so the stored default is matched against the MT key
        ' and not the shown name; Val turns a missing setting into 0.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        ' The period covers the whole current month, e.g. in February of a leap year from 1 to 29
        ' February.
        dtpOdDatuma.Value = DateSerial(Now.Year, Now.Month, 1)
        dtpDoDatuma.Value = DateSerial(Now.Year, Now.Month, DateTime.DaysInMonth(Now.Year, Now.Month))
        ' The year must be set before the number, because ZadnjiUlazniRacun filters by nudGodina
        ' and the selected MT; with a highest existing number of 41 the proposal is 42, and with
        ' none it is 1.
        nudGodina.Value = Now.Year
        nudBroj.Value = ZadnjiUlazniRacun() + 1
        lblStatusDok.Visible = False

        ' Receipt mode is the starting state, so the period pickers stay disabled until period
        ' mode is chosen.
        rbPrimka.Checked = True
        dtpOdDatuma.Enabled = False
        dtpDoDatuma.Enabled = False
    End Sub

    ''' <summary>
    ''' Returns the highest BrojDok of type 'T' for the selected MT and year. It returns the Long
    ''' default 0 when no numeric MT key is selected, when no invoice exists, or when the query
    ''' fails after the error message.
    ''' </summary>
    Private Function ZadnjiUlazniRacun() As Long
        If IsNumeric(cboMT.SelectedValue) = False Then Exit Function

        Try
            Dim dt5 As DataTable = SelectResult("Select Max(BrojDok) as Br from UlazniRacuni where VrstaSkladista='T' and MT=" & cboMT.SelectedValue & " And Godina = " & nudGodina.Value, Nothing, True)
            ' MAX over no matching rows still returns one row holding NULL, so this check is what
            ' turns a year with no invoices into 0.
            If IsDBNull(dt5.Rows(0)("Br")) Then
                ZadnjiUlazniRacun = 0
            Else
                ZadnjiUlazniRacun = dt5.Rows(0)("Br")
            End If
            dt5 = Nothing
        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(5508, "Greška pri učitavanju zadnjeg ulaznog računa"), MLString.ml_string(2615, "Provjera ulaznih računa"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function

    ''' <summary>
    ''' An unknown supplier sets discount and delay to 0. An error for a chosen supplier is shown and leaves
    ''' the previous values. If only Odgoda fails, Rabat has already been updated.
    ''' </summary>
    Private Sub DobavljacRabatOdgoda()
        Try

            Dim dt6 As New DataTable
            dt6 = SelectResult("Select * from Adresar where ID = " & cboDobavljac.SelectedValue, Nothing, True)
            If dt6.Rows.Count > 0 Then
                ' Assigning outside the control's Minimum/Maximum, or assigning DBNull, throws
                ' here and is caught and shown below.
                nudRabat.Value = dt6.Rows(0)("Rabat")
                nudOdgoda.Value = dt6.Rows(0)("Odgoda")
            Else
                nudRabat.Value = 0
                nudOdgoda.Value = 0
            End If
        Catch ex As Exception
            ' With no supplier selected, the error is dropped without a message and both controls
            ' keep their values.
            If Not IsNothing(cboDobavljac.SelectedValue) Then XtraMessageBox.Show(ex.Message, MLString.ml_string(2615, "Provjera ulaznih računa"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same MT, year and number key that ZadnjiUlazniRacun uses, then shows the matching
    ''' invoice or clears the form for a new one. Any exception ends the fill at that point without
    ''' a message, and the fields already set keep their new values.
    ''' </summary>
    Private Sub PrikaziUlazniRacun()
        Try
            Dim dt As New DataTable
            dt = SelectResult("Select * from UlazniRacuni where VrstaSkladista='T' and MT=" & cboMT.SelectedValue & " and Godina=" & nudGodina.Value & " and BrojDok=" & nudBroj.Value, Nothing, True)
            If dt.Rows.Count > 0 Then
                cboDobavljac.SelectedValue = dt.Rows(0)("PartnerID")
                nudGodina.Value = dt.Rows(0)("Godina")
                dtpOdDatuma.Value = dt.Rows(0)("OdDatuma")
                dtpDoDatuma.Value = dt.Rows(0)("DoDatuma")
                nudID.Value = dt.Rows(0)("ID")
                txtDokument.Text = dt.Rows(0)("BrojULRacuna").ToString
                ' NULL amount columns are shown as 0 instead of being assigned, because DBNull
                ' cannot be assigned to the numeric control.
                nudIznosRacuna.Value = If(IsDBNull(dt.Rows(0)("IznosULRacuna")), 0D, dt.Rows(0)("IznosULRacuna"))
                nudIznosOdabranihPrimki.Value = If(IsDBNull(dt.Rows(0)("IznosPrimka")), 0D, dt.Rows(0)("IznosPrimka"))
                nudIznosOdabranihPovrata.Value = If(IsDBNull(dt.Rows(0)("IznosPovrat")), 0D, dt.Rows(0)("IznosPovrat"))
                nudUkupnoPrimkePovrat.Value = If(IsDBNull(dt.Rows(0)("UkupniIznosPrimkaPovrat")), 0D, dt.Rows(0)("UkupniIznosPrimkaPovrat"))
                nudIznosOdobrenja.Value = If(IsDBNull(dt.Rows(0)("IznosOdobrenja")), 0D, dt.Rows(0)("IznosOdobrenja"))
                txtOdobrenje.Text = dt.Rows(0)("Odobrenje").ToString
                txtNapomena.Text = dt.Rows(0)("Napomena").ToString
                nudRazlikaZaTemelj.Value = If(IsDBNull(dt.Rows(0)("RazlikaZaTemelj")), 0D, dt.Rows(0)("RazlikaZaTemelj"))
                nudBrojPrimke.Value = dt.Rows(0)("BrojPrimke")
                nudPorez.Value = If(IsDBNull(dt.Rows(0)("Porez")), 0D, dt.Rows(0)("Porez"))
                dtpDatumKnjzenja.Value = dt.Rows(0)("DatumKnjizenja")
                ' A stored BrojPrimke of 0 marks an invoice checked against a date period, so the
                ' period pickers are enabled and the receipt number is locked. Any other value,
                ' e.g. 15, selects receipt mode and reverses the enabling.
                If nudBrojPrimke.Value = 0 Then
                    rbPeriod.Checked = True
                    dtpOdDatuma.Enabled = True
                    dtpDoDatuma.Enabled = True
                    nudBrojPrimke.Enabled = False

                Else
                    rbPrimka.Checked = True
                    dtpOdDatuma.Enabled = False
                    dtpDoDatuma.Enabled = False
                    nudBrojPrimke.Enabled = True

                End If
            Else
                ' No invoice has this key, so the buttons are enabled again and every field is
                ' reset for a new document. Here the period runs from the first of the month to
                ' now, not to the month end as on load.
                btnPrikaz.Enabled = True
                lblStatusDok.Visible = False
                lblStatusDok.Text = ""
                btnZakljuci.Enabled = True

                btnBrisi.Text = MLString.ml_string(296, "Briši")
                btnBrisi.Enabled = True

                dtpOdDatuma.Value = DateSerial(Now.Year, Now.Month, 1)
                dtpDoDatuma.Value = Now
                nudID.Value = 0
                txtDokument.Text = ""
                nudIznosRacuna.Value = 0
                nudIznosOdabranihPrimki.Value = 0
                nudIznosOdabranihPovrata.Value = 0
                nudUkupnoPrimkePovrat.Value = 0
                nudIznosOdobrenja.Value = 0
                txtOdobrenje.Text = ""
                txtNapomena.Text = ""
                nudRazlikaZaTemelj.Value = 0
                nudBrojPrimke.Value = 0
                nudPorez.Value = 0
                dtpDatumKnjzenja.Value = Now
            End If
            dt = Nothing
        Catch ex As Exception
        End Try
    End Sub

#Region "Event"

    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
    End Sub

    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        ' Enter acts as Tab and moves focus to the next control in tab order; the KeyDown handlers
        ' of the supplier list and both date pickers do the same.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
    End Sub

    Private Sub cboDobavljac_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDobavljac.GotFocus
    End Sub

    Private Sub cboDobavljac_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboDobavljac.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub cboDobavljac_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDobavljac.LostFocus
    End Sub

    Private Sub cboDobavljač_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDobavljac.SelectedIndexChanged
    End Sub

    Private Sub dtpOdDatuma_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpOdDatuma.GotFocus

    End Sub

    Private Sub dtpOdDatuma_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpOdDatuma.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub dtpOdDatuma_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpOdDatuma.LostFocus

    End Sub

    Private Sub dtpOdDatuma_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpOdDatuma.ValueChanged
    End Sub

    Private Sub dtpDoDatuma_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDoDatuma.GotFocus

    End Sub

    Private Sub dtpDoDatuma_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDoDatuma.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)

    End Sub

    Private Sub dtpDoDatuma_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDoDatuma.LostFocus

    End Sub

    Private Sub dtpDoDatuma_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDoDatuma.ValueChanged
    End Sub

#End Region

End Class
