' Sets up and drives item entry on this form. Load fills the MT and supplier combos from the
' database and restores the saved default MT. If ZBO_Z returns nothing for that MT, Load closes
' the form; otherwise it applies stored display settings. Enter in the combo and year fields moves
' to the next control. Escape either resets the current item through NovaStavka and refreshes the
' list with PrikaziStavke, or closes the form when txtEAN is empty. Year changes refresh the
' document number through PrikaziBrojDok and, once mFormLoaded is set, warn when the year differs
' from the current year or from the chosen date.
Imports System.Data.SqlClient
Imports System.Globalization.CultureInfo
Imports Infragistics.Win.UltraWinGrid
Imports System.data
Imports SmartOffice.modPublic
Imports SmartOffice.modSmartOffice


Partial Public Class frmPrimkaTrg
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Escape depends on txtEAN: with text in it, the item in progress is dropped and focus returns
    ''' to txtEAN for the next code; only an empty txtEAN closes the form.
    ''' </summary>
    Private Sub frmPrimkaTrg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If Me.txtEAN.Text <> "" Then
                NovaStavka()
                PrikaziStavke()
                Me.txtEAN.Select()
            ElseIf Me.txtEAN.Text = "" Then
                Me.Close()
            End If
        End If

        If e.KeyCode = Keys.F2 Then
            nudKolicina.Focus()
        End If
    End Sub


    Private Sub frmPrimka_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The list is limited to MT rows linked to the user through MTOper, unless gUserID equals
        ' 99999999, which makes the OR true for every row; the GROUP BY removes duplicates when
        ' several MTOper rows point to the same MT.
        Me.cboMT.DataSource = modSmartOffice.SelectResult("Select mt.MT,NazivMT from MT inner join MTOper on mt.mt = mtoper.MT where MTOper.IDOper = " & modSmartOffice.gUserID & " or " & modSmartOffice.gUserID & " = 99999999" & " group by mt.mt, nazivmt order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        cboDobavljac.DataSource = modSmartOffice.SelectResult("Select ID,NazivTvrtke from Adresar WHERE Dobavljac=1 order by NazivTvrtke", Nothing, True)
        cboDobavljac.DisplayMember = "NazivTvrtke"
        cboDobavljac.ValueMember = "ID"
        ' This must follow DataSource and ValueMember so the value can be matched; Val turns a
        ' non-numeric stored default into 0.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        'postavi datum primke na trenutni
        If ZBO_Z(cboMT.SelectedValue) = vbNullString Then
            ' An empty result from ZBO_Z stops loading here, so none of the later settings are
            ' applied.
            modSmartOffice.Poruka(MLString.ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Me.Close()
            Exit Sub
        End If

        ' The year fields take their year from ZBO_Datum for the MT, while the date pickers take
        ' today, so the two can disagree; nudGodina_ValueChanged reports that.
        Dim datumZBO As Date = ZBO_Datum(cboMT.SelectedValue)
        nudGodina.Value = datumZBO.Year
        dtpDatum.Value = Date.Now
        nudGodinaKalk.Value = datumZBO.Year
        dtpDatumKalk.Value = Date.Now
        dtpDatumZaklj.Value = Format(Convert.ToDateTime("1900-01-01 00:00:00.000"), "dd.MM.yyyy")

        ' Only the exact stored value "1" shows the calculation box; any other value lets the item
        ' group fill the form and hides the price, discount, margin and VAT columns.
        If GetSetting("Bratenex", "OM", "KalkVidNaDok", "0") = "1" Then
            gbKalkulacija.Visible = True
            gbPrimkeStavke.Dock = DockStyle.None
        Else
            gbKalkulacija.Visible = False
            gbPrimkeStavke.Dock = DockStyle.Fill
            dgvPrimke.Columns("NC").Visible = False
            dgvPrimke.Columns("FakturnaCijena").Visible = False
            dgvPrimke.Columns("Rabat").Visible = False
            dgvPrimke.Columns("RabatIznos").Visible = False
            dgvPrimke.Columns("Marza").Visible = False
            dgvPrimke.Columns("MarzaIznos").Visible = False
            dgvPrimke.Columns("PDVIznos").Visible = False
        End If

        If GetSetting("Bratenex", "OM", "TrenutnaZalihaDok", "0") = "1" Then
            Me.lblZalihaTXT.Visible = True
            Me.lblZaliha.Visible = True
        Else
            Me.lblZalihaTXT.Visible = False
            Me.lblZaliha.Visible = False
        End If


        ' Both branches reset nudUnesenaKolicina to 0 and nudUdioJMJ to 1; only share mode
        ' disables direct editing of nudKolicina.
        If modSmartOffice.mUdioJMJTRGPrimka = True Then
            pnlUdio.Visible = True
            nudUnesenaKolicina.Value = 0
            nudUdioJMJ.Value = 1
            nudKolicina.Enabled = False
        Else
            pnlUdio.Visible = False
            nudUnesenaKolicina.Value = 0
            nudUdioJMJ.Value = 1
            nudKolicina.Enabled = True
        End If

    End Sub


    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
    End Sub

    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Sending a Tab makes Enter move focus to the next control.
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
        ' This only warns: focus still leaves and the selected MT is kept.
        If Not modVI_Postavke.SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") Then
            modSmartOffice.Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
        End If

    End Sub

    Private Sub nudGodina_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.GotFocus
        nudGodina.Select(0, Len(nudGodina.Text))

        ' Entering the year field also clears any item being entered.
        NovaStavka()
    End Sub

    Private Sub nudGodina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudGodina.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudGodina_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.LostFocus
        PrikaziBrojDok()
    End Sub

    Private Sub nudGodina_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.ValueChanged
        PrikaziBrojDok()

        ' PrikaziBrojDok runs for every change, including those made during Load; the warnings
        ' below wait for mFormLoaded.
        If mFormLoaded = False Then
            Exit Sub
        End If

        If nudGodina.Value <> Date.Now.Year Then
            If DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3328, "Odabrana godina različita je od trenutne !!! ") + vbLf + MLString.ml_string(3329, "Želite li nastaviti ?"), MLString.ml_string(3330, "OPREZ"), MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                ' Answering No returns focus to the year but keeps the new value and skips the
                ' date check.
                nudGodina.Select()
                Exit Sub
            End If
        End If

        ' A date whose year differs from the typed year only triggers an informational message;
        ' neither value is changed.
        If Year(dtpDatum.Value) <> nudGodina.Value Then
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3331, "UPISANI DATUM NE ODGOVARA UPISANOJ GODINI!"), MLString.ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Share fields are reset only in share mode, and txtEAN is re-enabled so a new code can be
    ''' entered.
    ''' </summary>
    Private Sub NovaStavka()
        nudIDArtikla.Value = 0
        txtEAN.Text = ""
        lblNazivArtikla.Text = ""
        nudKolicina.Value = 0
        If modSmartOffice.mUdioJMJTRGPrimka = True Then
            nudUnesenaKolicina.Value = 0
            nudUdioJMJ.Value = 1
        End If
        txtEAN.Enabled = True
    End Sub

End Class
