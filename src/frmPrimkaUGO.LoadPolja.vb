' Drives data entry on the frmPrimkaUGO receipt form: the cboMT list, the year and date, the
' receipt number and the item line being typed. On load, cboMT is filled with the rows the current
' user may use. The year comes from ZBO_Datum, and two registry settings show or hide the stock
' and gross-price fields. Enter on most fields sends Tab. Leaving the year proposes a receipt
' number, and leaving the number loads that receipt and its items. A barcode or the article lookup
' puts an article ID into nudIDArtikla, PostaviArtikl fills in its details, and leaving quantity,
' price, share or discount calls Izracunaj. The nudSpremanje and mFormLoaded flags hold back
' reloads and prompts while the form is saving or still loading.
Imports System.Data.SqlClient
Imports System.Data.OracleClient
Imports System.Globalization.CultureInfo

Partial Public Class frmPrimkaUGO
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Deklaracije"
#Region "Varijable"
#End Region

#End Region

    Private Sub btnOdustani_Click(sender As System.Object, e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Escape works in two steps: with a barcode typed, it clears the whole item line and returns
    ''' to the barcode box; with the box empty, it closes the form.
    ''' </summary>
    Private Sub frmPrimkaUGO_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If txtEAN.Text <> "" Then
                txtEAN.Clear()
                nudKolicina.Value = 0
                nudCijena.Value = 0
                nudKolicinaJMJ.Value = 0
                nudCijenaJMJ.Value = 0
                nudUdioJMJ.Value = 1
                nudRabat.Value = 0
                nudIznos.Value = 0
                nudPDV.Value = 0
                lblNazivArtikla.Text = Nothing
                ' The proposed row number is one past the grid's row count, e.g. 4 rows give 5.
                nudRB.Value = dgvPrimkaUGO.RowCount + 1
                nudIDArtikla.Value = 0
                ' Clearing the current cell leaves no grid row selected once the line is reset.
                dgvPrimkaUGO.CurrentCell = Nothing
                txtEAN.Select()
                Exit Sub
            End If
            ' Only reached when the barcode box was already empty, so a first Escape clears and a
            ' second one closes.
            If txtEAN.Text = "" Then Me.Close()
        End If

        ' F5 enables nudIznos and moves focus to it so the amount can be typed directly.
        If e.KeyCode = Keys.F5 Then
            nudIznos.Enabled = True
            nudIznos.Focus()
            Exit Sub
        End If
        If e.KeyCode = Keys.F2 Then
            ' The KeyEventArgs is passed on as the EventArgs of the button handler.
            btnRabatNaRabat_Click(sender, e)
            Exit Sub
        End If
    End Sub


    Private Sub frmPrimkaUGO_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Only rows linked to gUserID through MTOper are listed, while user ID 99999999 matches
        ' the OR clause and sees every row; the GROUP BY keeps one entry per MT when a user has
        ' several links.
        cboMT.DataSource = SelectResult("Select mt.MT,NazivMT from MT inner join MTOper on mt.mt = mtoper.MT where MTOper.IDOper = " & gUserID & " or " & gUserID & " = 99999999 group by mt.mt, nazivmt order by NazivMT", , True)

        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The default comes from the DefMT registry value under Bratenex/OM, read through Val, so
        ' a missing or non-numeric value becomes 0.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        ' An empty result from ZBO_Z ends the load here, so the year, date and both visibility
        ' settings below are not applied.
        If ZBO_Z(cboMT.SelectedValue) = vbNullString Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If
        ' The year follows ZBO_Datum while the date is today, so the two can disagree; setting
        ' nudGodina here also fires its ValueChanged handler before mFormLoaded is set.
        Dim Datum As Date = ZBO_Datum(cboMT.SelectedValue)
        nudGodina.Value = Datum.Year
        dtpDatum.Value = Date.Now

        ' Only the exact value "1" shows the stock label; any other value hides it.
        If GetSetting("Bratenex", "OM", "TrenutnaZalihaDok", "0") = "1" Then
            lblZalihaTXT.Visible = True
            lblZaliha.Visible = True
        Else
            lblZalihaTXT.Visible = False
            lblZaliha.Visible = False
        End If

        If GetSetting("Bratenex", "OM", "UnosBrutoCijeneUGOPrimka", "0") = "1" Then
            lblCijenaSPDV.Visible = True
            nudCijenaSPDV.Visible = True
        Else
            lblCijenaSPDV.Visible = False
            nudCijenaSPDV.Visible = False
        End If
    End Sub
#Region "Funkcije"

    ''' <summary>
    ''' Returns the highest BrojPrimke in PrimkeG with VrstaSkladista 'U' for the selected cboMT
    ''' value and year, e.g. 17 when receipts 1 to 17 exist. MAX over no rows gives DBNull, which
    ''' maps to 0. A non-numeric cboMT value leaves the Long result at its default of 0.
    ''' </summary>
    Private Function ZadnjaUGOPrimka() As Long
        Dim dt As DataTable
        If Not IsNumeric(cboMT.SelectedValue) Then Exit Function
        Try
            dt = SelectResult("Select Max(BrojPrimke) as Br from PrimkeG where VrstaSkladista='U' and MT=" & cboMT.SelectedValue & " And Godina = " & nudGodina.Value, , True)
            If IsDBNull(dt.Rows(0)("Br")) Then
                ZadnjaUGOPrimka = 0
            Else
                ZadnjaUGOPrimka = dt.Rows(0)("Br")
            End If

            dt = Nothing

        Catch ex As Exception

        End Try
    End Function

#End Region

#Region "Enter"

    ''' <summary>
    ''' Selecting the whole text on focus lets typed input replace the old value; each handler in
    ''' this region does the same for its own control.
    ''' </summary>
    Private Sub txtDokument_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtDokument.GotFocus
        txtDokument.Select(0, Len(txtDokument.Text))
    End Sub

    Private Sub txtPLUID_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtEAN.GotFocus
        txtEAN.Select(0, Len(txtEAN.Text))
    End Sub

    Private Sub nudKolicina_GotFocus(sender As System.Object, e As System.EventArgs) Handles nudKolicina.GotFocus
        nudKolicina.Select(0, Len(nudKolicina.Text))
    End Sub

    Private Sub nudCijena_GotFocus(sender As System.Object, e As System.EventArgs) Handles nudCijena.GotFocus
        nudCijena.Select(0, Len(nudCijena.Text))
    End Sub

    Private Sub nudUdioJMJ_GotFocus(sender As System.Object, e As System.EventArgs) Handles nudUdioJMJ.GotFocus
        nudUdioJMJ.Select(0, Len(nudUdioJMJ.Text))
    End Sub

    Private Sub nudRabat_GotFocus(sender As System.Object, e As System.EventArgs) Handles nudRabat.GotFocus
        nudRabat.Select(0, Len(nudRabat.Text))
    End Sub

    Private Sub cboMT_GotFocus(sender As Object, e As System.EventArgs) Handles cboMT.GotFocus
        cboMT.Select(0, Len(cboMT.Text))
    End Sub

    Private Sub nudGodina_GotFocus(sender As Object, e As System.EventArgs) Handles nudGodina.GotFocus
        nudGodina.Select(0, Len(nudGodina.Text))
    End Sub

    Private Sub nudBroj_GotFocus(sender As Object, e As System.EventArgs) Handles nudBroj.GotFocus
        nudBroj.Select(0, Len(nudBroj.Text))
    End Sub

#End Region

#Region "Enter i izlaz iz polja"

    ''' <summary>
    ''' Enter moves on to the next field, as Tab does; leaving a quantity, price or share field
    ''' recalculates the line.
    ''' </summary>
    Private Sub cboMT_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    ''' <summary>
    ''' Checks whether the selected cboMT value may take ULAZ documents on this database.
    ''' </summary>
    Private Sub cboMT_LostFocus(sender As Object, e As System.EventArgs) Handles cboMT.LostFocus
        ' This only warns; the location stays selected.
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            System.Windows.Forms.Application.DoEvents()
        End If
    End Sub

    Private Sub dtpDatum_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtpDatum.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub nudGodina_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles nudGodina.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    ''' <summary>
    ''' Leaving the year shows the document number again even if the value did not change.
    ''' </summary>
    Private Sub nudGodina_LostFocus(sender As Object, e As System.EventArgs) Handles nudGodina.LostFocus
        PrikaziBrojDok()
    End Sub

    Private Sub nudGodina_ValueChanged(sender As Object, e As System.EventArgs) Handles nudGodina.ValueChanged
        ' The next number is proposed even while the form loads; the year prompts wait for Shown.
        PrikaziBrojDok()
        If Not mFormLoaded Then Exit Sub
        ' Answering No keeps the chosen year but returns focus to the field.
        If nudGodina.Value <> Date.Now.Year Then
            If XtraMessageBox.Show(ml_string(3328, "Odabrana godina različita je od trenutne !!! ") & vbLf & ml_string(3329, "Želite li nastaviti ?"), ml_string(3330, "OPREZ"), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                nudGodina.Select()
                Exit Sub
            End If
        End If
        ' This check runs after any Yes answer and only informs; nothing is changed.
        If Year(dtpDatum.Value) <> nudGodina.Value Then
            XtraMessageBox.Show(ml_string(3331, "UPISANI DATUM NE ODGOVARA UPISANOJ GODINI!"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub nudBroj_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles nudBroj.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    ''' <summary>
    ''' The receipt header is loaded first, then its items.
    ''' </summary>
    Private Sub nudBroj_LostFocus(sender As Object, e As System.EventArgs) Handles nudBroj.LostFocus
        PrikaziPrimku()
        PrikaziStavke()
    End Sub

    Private Sub nudBroj_ValueChanged(sender As Object, e As System.EventArgs) Handles nudBroj.ValueChanged
        ' A save that changes the number sets nudSpremanje, so the receipt is not reloaded then.
        If nudSpremanje Then Exit Sub
        PrikaziPrimku()
        PrikaziStavke()
    End Sub

    Private Sub txtDokument_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtDokument.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    ''' <summary>
    ''' Enter with a barcode loads that article; Enter on an empty box opens the article lookup,
    ''' limited to the receipt's supplier when ArtikliDobavDok is "1".
    ''' </summary>
    Private Sub txtEAN_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        ' Keys other than Enter are ignored.
        If e.KeyCode <> Keys.Enter Then Exit Sub
        lblNazivArtikla.Text = ""
        If txtEAN.Text <> "" Then
            Try
                ' The barcode goes in as a parameter, and myConnection must already be open
                ' because the command does not open it.
                Dim cmdEAN As New SqlCommand("Select IDArtikla from EAN where EAN=@EAN", myConnection)
                cmdEAN.Parameters.AddWithValue("@EAN", txtEAN.Text)
                Dim oIDArtikla As Object = cmdEAN.ExecuteScalar()
                ' ExecuteScalar returns Nothing when no EAN row matches.
                If oIDArtikla Is Nothing Then
                    Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                    Exit Sub
                End If
                ' If a barcode had several rows, the first row's IDArtikla is used.
                nudIDArtikla.Value = oIDArtikla
                PostaviArtikl()
            Catch ex As Exception
                Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
            End Try
        Else
            ' The lookup form's six fields are set to the same values passed as FindPLU's matching
            ' arguments below.
            frmFindPLU.nud0.Value = 2
            frmFindPLU.nud1.Value = 5
            frmFindPLU.nud2.Value = 999
            frmFindPLU.nud3.Value = 999
            frmFindPLU.nud4.Value = 999
            frmFindPLU.nud5.Value = 999
            If GetSetting("Bratenex", "OM", "ArtikliDobavDok", "0") = "1" Then
                ' The supplier filter is Val of txt_dobavljac, so an empty supplier box gives 0,
                ' the same value passed in the unfiltered branch.
                nudIDArtikla.Value = frmFindPLU.FindPLU(2, 5, 999, Val(txt_dobavljac.Text), 999, 999, 999, 0L, False, 999, Nothing)
            Else
                nudIDArtikla.Value = frmFindPLU.FindPLU(2, 5, 999, 0, 999, 999, 999, 0L, False, 999, Nothing)
            End If
            ' A result of 0 means no article was chosen, and the line is left as it was.
            If nudIDArtikla.Value = 0 Then Exit Sub
            PostaviArtikl()
        End If
    End Sub

    ''' <summary>
    ''' Shows the article in nudIDArtikla: name, VAT rate, its main barcode (else the first one)
    ''' and, when TrenutnaZalihaDok is "1", its stock at the end of the receipt date.
    ''' </summary>
    Private Sub PostaviArtikl()
        Try
            ' A missing article leaves the table empty, so Rows(0) throws and the Catch shows the
            ' error.
            Dim dt As DataTable = SelectResult("Select * From Artikli where ID=" & nudIDArtikla.Value, Nothing, True)
            lblNazivArtikla.Text = dt.Rows(0).Item("Naziv")
            nudPDVID.Value = dt.Rows(0).Item("Porez")
            dt = SelectResult("Select * from PoreziPDV where ID=" & nudPDVID.Value, Nothing, True)
            ' Without a VAT row, the barcode and stock steps are skipped and focus returns to the
            ' barcode box with its text selected.
            If dt.Rows.Count = 0 Then
                XtraMessageBox.Show(ml_string(4147, "PDV nije definiran !!!"), ml_string(4148, "Pretraga poreza"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtEAN.Select(0, Len(txtEAN.Text))
                txtEAN.Focus()
                Exit Sub
            Else
                nudPDVP.Value = dt.Rows(0).Item("Stopa")
            End If

            ' Sorting GlavniEAN descending puts the main barcode first, and it replaces whatever
            ' was typed or left empty.
            Dim dtEAN As DataTable = SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value & " order by GlavniEAN desc", Nothing, True)
            If dtEAN.Rows.Count > 0 Then txtEAN.Text = dtEAN.Rows(0).Item("EAN")
        Catch ex As Exception
            Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
            Exit Sub
        End Try

        If GetSetting("Bratenex", "OM", "TrenutnaZalihaDok", "0") = "1" Then
            ' Stock is counted up to 23:59:59 on the receipt date, so movements later that day are
            ' included.
            lblZaliha.Text = ZalihaArtikla(cboMT.SelectedValue, CDate(Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59")), nudIDArtikla.Value)
        End If
        ' Moves on from the barcode box once the article is shown, the same way Enter does on the
        ' other fields.
        SendKeys.Send(vbTab)
    End Sub

    Private Sub nudKolicina_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles nudKolicina.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    ''' <summary>
    ''' Izracunaj runs whenever this field is left, even if its value did not change.
    ''' </summary>
    Private Sub nudKolicina_LostFocus(sender As Object, e As System.EventArgs) Handles nudKolicina.LostFocus
        Izracunaj()
    End Sub

    Private Sub nudCijena_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles nudCijena.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub nudCijena_LostFocus(sender As Object, e As System.EventArgs) Handles nudCijena.LostFocus
        ' The gross price follows the net one, e.g. 75.00 at 25% gives 93.75; a zero price leaves
        ' the previous gross price.
        Izracunaj()
        If nudCijena.Value > 0 Then nudCijenaSPDV.Value = nudCijena.Value * (1 + (nudPDVP.Value / 100))
    End Sub

    Private Sub nudUdioJMJ_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles nudUdioJMJ.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub nudUdioJMJ_LostFocus(sender As Object, e As System.EventArgs) Handles nudUdioJMJ.LostFocus
        Izracunaj()
    End Sub

    Private Sub nudRabat_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles nudRabat.KeyDown
        ' Enter on the discount jumps to the save button.
        If e.KeyCode = Keys.Enter Then btnSpremi.Focus()
    End Sub

    ''' <summary>
    ''' The discount is recalculated when focus leaves the field, including the move to btnSpremi
    ''' after Enter.
    ''' </summary>
    Private Sub nudRabat_LostFocus(sender As Object, e As System.EventArgs) Handles nudRabat.LostFocus
        Izracunaj()
    End Sub

#End Region

End Class
