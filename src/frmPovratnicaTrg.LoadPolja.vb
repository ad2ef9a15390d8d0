' Runs the header and item entry of a return document form. On load, it fills the location and
' supplier combo boxes from the database, restores the saved default location, checks the fiscal
' day and uses stored settings to show or hide the price, margin and stock controls. Enter is
' turned into Tab, so focus walks through the fields. Focusing year or number calls NovaStavka,
' and leaving or changing the number reloads the document through PrikaziPovrat and PrikaziStavke.
' Articles come from a barcode lookup or from the frmFindPLU search, and both paths end in
' PostaviArtikl. Leaving the date runs period, database and inventory checks before btnUpdateGlave
' is enabled.
Imports DevExpress.XtraEditors

Partial Public Class frmPovratnicaTrg
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Escape has two meanings. If the barcode box holds text, it calls NovaStavka, refreshes the
    ''' items and puts focus back in the barcode box. If the box is empty, it closes the form. F2
    ''' jumps to quantity and F11 toggles free price entry.
    ''' </summary>
    Private Sub frmPovratnicaTrg_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If txtEAN.Text <> "" Then
                NovaStavka()
                PrikaziStavke()
                txtEAN.Select()
            ElseIf txtEAN.Text = "" Then
                Me.Close()
            End If
        ElseIf e.KeyCode = Keys.F2 Then
            nudKolicina.Focus()
        ElseIf e.KeyCode = Keys.F11 Then
            ' Flipping the checkbox here has the same effect as setting Checked to Not Checked.
            If chkSlobodniUnosCijene.Checked Then
                chkSlobodniUnosCijene.Checked = False
            Else
                chkSlobodniUnosCijene.Checked = True
            End If
        End If
    End Sub

    Private Sub frmPovratnicaTrg_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only locations linked to the current user in MTOper are listed. When gUserID is
        ' 99999999, the OR test is true for every row, so every location with at least one MTOper
        ' link appears. GROUP BY removes duplicates when several MTOper rows point at one
        ' location.
        cboMT.DataSource = SelectResult("Select mt.MT,NazivMT from MT inner join MTOper on mt.mt = mtoper.MT where MTOper.IDOper = " & gUserID & " or " & gUserID & " = 99999999 group by mt.mt, nazivmt order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        ' Only address book entries with Dobavljac = 1 are offered as suppliers, sorted by name.
        cboDobavljac.DataSource = SelectResult("Select ID,NazivTvrtke from Adresar WHERE Dobavljac=1 order by NazivTvrtke", Nothing, True)
        cboDobavljac.DisplayMember = "NazivTvrtke"
        cboDobavljac.ValueMember = "ID"


        ' The value is set after DataSource and ValueMember so it is matched against the MT
        ' column. Val turns non-numeric stored text into 0, and "12" selects location 12.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        ' When the Lorraren setting is not "0" the fiscal-day check is skipped. When the day is not
        ' open, Exit Sub leaves the year, date, dtpDatumZaklj and the visibility settings below at
        ' their designer defaults.
        If GetSetting("Bratenex", "OM", "Lorraren", "0") = "0" Then
            ' The fiscal-day test uses the location just restored, so a missing or wrong default
            ' changes the outcome.
            If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If
        End If

        Dim PeriodOp As System.DateTime

        ' The year comes from ZBO_Datum for the location, while dtpDatum takes the clock. Setting
        ' nudGodina here raises its ValueChanged handler, which calls PrikaziBrojDok.
        PeriodOp = ZBO_Datum(cboMT.SelectedValue)
        nudGodina.Value = PeriodOp.Year
        dtpDatum.Value = Date.Now
        ' The date is formatted as the text "01.01.1900", and that text is assigned back to the
        ' picker.
        dtpDatumZaklj.Value = Format(Convert.ToDateTime("1900-01-01 00:00:00.000"), "dd.MM.yyyy")

        ' Only the value "1" shows nudNC, both margin inputs, their labels and the grid's NC
        ' column. Any other value hides all of them.
        If GetSetting("Bratenex", "OM", "KalkVidNaDok", "0") = "1" Then
            nudNC.Visible = True
            nudMarza.Visible = True
            nudMarzaP.Visible = True
            lblnc.Visible = True
            lblmarza.Visible = True
            lblmarzakn.Visible = True
            dgvPovrat.Columns("NC").Visible = True
        Else
            nudNC.Visible = False
            nudMarza.Visible = False
            nudMarzaP.Visible = False
            lblnc.Visible = False
            lblmarza.Visible = False
            lblmarzakn.Visible = False
            dgvPovrat.Columns("NC").Visible = False
        End If

        ' The stock label pair is shown only when this setting is "1".
        If GetSetting("Bratenex", "OM", "TrenutnaZalihaDok", "0") = "1" Then
            lblZalihaTXT.Visible = True
            lblZaliha.Visible = True
        Else
            lblZalihaTXT.Visible = False
            lblZaliha.Visible = False
        End If

        ' The value -1 lies outside every valid row index. Free price entry always starts
        ' unchecked.
        nudGridIndex.Value = -1
        chkSlobodniUnosCijene.Checked = False

    End Sub

    Private Sub btnOdustani_Click(sender As Object, e As EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub cboMT_GotFocus(sender As Object, e As EventArgs) Handles cboMT.GotFocus
        ' Selecting all text on focus lets typing replace the old value. The other GotFocus
        ' handlers follow the same pattern.
        cboMT.Select(0, Len(cboMT.Text))
    End Sub
    Private Sub cboMT_KeyDown(sender As Object, e As KeyEventArgs) Handles cboMT.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Sending Tab moves focus to the next control in tab order, so Enter advances through
            ' the form.
            System.Windows.Forms.SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboMT_LostFocus(sender As Object, e As EventArgs) Handles cboMT.LostFocus
        ' A failed check only shows a message. Focus is not held, so the user can still leave the
        ' field. DoEvents lets the message and pending input be processed before returning.
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            System.Windows.Forms.Application.DoEvents()
            Exit Sub
        End If
    End Sub

    Private Sub cboMT_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboMT.SelectedIndexChanged
    End Sub
    Private Sub nudGodina_GotFocus(sender As Object, e As EventArgs) Handles nudGodina.GotFocus
        nudGodina.Select(0, Len(nudGodina.Text))
        ' Entering the year or number field calls NovaStavka before the user edits the header.
        NovaStavka()
    End Sub

    Private Sub nudGodina_KeyDown(sender As Object, e As KeyEventArgs) Handles nudGodina.KeyDown
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudGodina_LostFocus(sender As Object, e As EventArgs) Handles nudGodina.LostFocus
        ' PrikaziBrojDok also runs from ValueChanged, so one edit followed by leaving the field
        ' calls it twice.
        PrikaziBrojDok()
    End Sub

    Private Sub nudGodina_ValueChanged(sender As Object, e As EventArgs) Handles nudGodina.ValueChanged
        PrikaziBrojDok()
        ' PrikaziBrojDok has already run before this exit. The year warning appears only after
        ' mFormLoaded is set. For example, choosing 2023 while the clock says 2024 asks for
        ' confirmation. Answering No reselects the field but keeps the chosen year.
        If Not mFormLoaded Then Exit Sub
        If nudGodina.Value <> Date.Now.Year Then
            If XtraMessageBox.Show(ml_string(3328, "Odabrana godina različita je od trenutne !!! ") + vbLf + ml_string(3329, "Želite li nastaviti ?"), ml_string(3330, "OPREZ"), MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                nudGodina.Select()
                Exit Sub
            End If
        End If

    End Sub

    Private Sub nudBroj_GotFocus(sender As Object, e As EventArgs) Handles nudBroj.GotFocus
        nudBroj.Select(0, Len(nudBroj.Text))
        NovaStavka()
    End Sub

    Private Sub nudBroj_KeyDown(sender As Object, e As KeyEventArgs) Handles nudBroj.KeyDown
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudBroj_LostFocus(sender As Object, e As EventArgs) Handles nudBroj.LostFocus
        ' Leaving the number reloads the header and items even if ValueChanged already did so for
        ' the same edit.
        PrikaziPovrat()
        PrikaziStavke()
    End Sub

    Private Sub nudBroj_ValueChanged(sender As Object, e As EventArgs) Handles nudBroj.ValueChanged
        ' While nudSpremanje is True, number changes do not reload the document.
        If nudSpremanje = True Then
            Exit Sub
        End If
        PrikaziPovrat()
        PrikaziStavke()
    End Sub

    Private Sub cboDobavljac_GotFocus(sender As Object, e As EventArgs) Handles cboDobavljac.GotFocus
        cboDobavljac.Select(0, Len(cboDobavljac.Text))
    End Sub

    Private Sub cboDobavljac_KeyDown(sender As Object, e As KeyEventArgs) Handles cboDobavljac.KeyDown
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboDobavljac_LostFocus(sender As Object, e As EventArgs) Handles cboDobavljac.LostFocus
    End Sub

    Private Sub cboDobavljac_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDobavljac.SelectedIndexChanged
    End Sub

    Private Sub txtDokument_GotFocus(sender As Object, e As EventArgs) Handles txtNapomena.GotFocus
        txtNapomena.Select(0, Len(txtNapomena.Text))
    End Sub

    Private Sub txtDokument_LostFocus(sender As Object, e As EventArgs) Handles txtNapomena.LostFocus

    End Sub

    Private Sub txtDokument_TextChanged(sender As Object, e As EventArgs) Handles txtNapomena.TextChanged

    End Sub

    Private Sub txtEAN_GotFocus(sender As Object, e As EventArgs) Handles txtEAN.GotFocus
        txtEAN.Select(0, Len(txtEAN.Text))

    End Sub

    ''' <summary>
    ''' Enter with a code looks up the EAN table by exact match. Enter with an empty box opens the
    ''' article search. Either path fills nudIDArtikla and calls PostaviArtikl.
    ''' </summary>
    Private Sub txtEAN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtEAN.KeyDown

        Dim table As DataTable

        If e.KeyCode = Keys.Enter Then
            lblNazivArtikla.Text = ""

            If txtEAN.Text <> "" Then
                Try
                    ' Doubling apostrophes keeps a quote in the code inside the SQL string
                    ' literal. Only the first matching row is used.
                    table = SelectResult("Select * from EAN where EAN='" + Replace(txtEAN.Text, "'", "''") + "'", Nothing, True)

                    ' When no row matches, nudIDArtikla keeps its previous value and PostaviArtikl
                    ' is not called.
                    If table.Rows.Count = 0 Then
                        table = Nothing
                        Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                        Exit Sub
                    End If
                    nudIDArtikla.Value = table.Rows(0).Item("IDArtikla")
                    PostaviArtikl(nudIDArtikla.Value)
                Catch ex As Exception
                    ' Errors from the query, the ID assignment or PostaviArtikl all end here as a
                    ' message.
                    Poruka(ml_string(3334, "GREŠKA - ") + ex.Message)
                End Try
            Else
                ' The document date picks the third search filter. From 1 January 2014 onward it
                ' is 999, and for earlier dates it is 93. Both the nud2 preset and the FindPLU
                ' argument follow this choice, and all other arguments are the same.
                If dtpDatum.Value >= DateSerial(2014, 1, 1) Then
                    frmFindPLU.nud0.Value = 9
                    frmFindPLU.nud1.Value = 96
                    frmFindPLU.nud2.Value = 999
                    frmFindPLU.nud3.Value = 999
                    frmFindPLU.nud4.Value = 999
                    frmFindPLU.nud5.Value = 999

                    ' When ArtikliDobavDok is "1", the selected supplier is passed as the fourth
                    ' argument. Otherwise 0 is passed.
                    If GetSetting("Bratenex", "OM", "ArtikliDobavDok", "0") = "1" Then
                        nudIDArtikla.Value = frmFindPLU.FindPLU(9, 96, 999, cboDobavljac.SelectedValue, 999, 999, 999, 0L, False, 999, Nothing)
                    Else
                        nudIDArtikla.Value = frmFindPLU.FindPLU(9, 96, 999, 0L, 999, 999, 999, 0L, False, 999, Nothing)
                    End If
                Else
                    frmFindPLU.nud0.Value = 9
                    frmFindPLU.nud1.Value = 96
                    frmFindPLU.nud2.Value = 93
                    frmFindPLU.nud3.Value = 999
                    frmFindPLU.nud4.Value = 999
                    frmFindPLU.nud5.Value = 999

                    If GetSetting("Bratenex", "OM", "ArtikliDobavDok", "0") = "1" Then
                        nudIDArtikla.Value = frmFindPLU.FindPLU(9, 96, 93, cboDobavljac.SelectedValue, 999, 999, 999, 0L, False, 999, Nothing)
                    Else
                        nudIDArtikla.Value = frmFindPLU.FindPLU(9, 96, 93, 0L, 999, 999, 999, 0L, False, 999, Nothing)
                    End If
                End If

                ' A result of 0 is already stored in nudIDArtikla, but PostaviArtikl is skipped.
                If nudIDArtikla.Value = 0 Then
                    Exit Sub
                End If
                PostaviArtikl(nudIDArtikla.Value)
            End If

        End If
    End Sub

    Private Sub txtEAN_LostFocus(sender As Object, e As EventArgs) Handles txtEAN.LostFocus

    End Sub

    Private Sub txtEAN_TextChanged(sender As Object, e As EventArgs) Handles txtEAN.TextChanged

    End Sub

    Private Sub nudKolicina_GotFocus(sender As Object, e As EventArgs) Handles nudKolicina.GotFocus
        nudKolicina.Select(0, Len(nudKolicina.Text))

    End Sub

    Private Sub nudKolicina_KeyDown(sender As Object, e As KeyEventArgs) Handles nudKolicina.KeyDown
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudKolicina_LostFocus(sender As Object, e As EventArgs) Handles nudKolicina.LostFocus

    End Sub

    Private Sub nudKolicina_ValueChanged(sender As Object, e As EventArgs) Handles nudKolicina.ValueChanged

    End Sub

    Private Sub nudNC_GotFocus(sender As Object, e As EventArgs) Handles nudNC.GotFocus
        nudNC.Select(0, Len(nudNC.Text))

    End Sub

    Private Sub nudNC_ValueChanged(sender As Object, e As EventArgs) Handles nudNC.ValueChanged

    End Sub


    Private Sub dtpDatum_KeyDown(sender As Object, e As KeyEventArgs) Handles dtpDatum.KeyDown
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub dtpDatum_LostFocus(sender As Object, e As EventArgs) Handles dtpDatum.LostFocus
        ' All date checks are skipped while btnZakljuci is disabled.
        If btnZakljuci.Enabled = False Then Exit Sub


        ' A year mismatch only informs the user. It does not stop the remaining checks.
        If Year(dtpDatum.Value) <> nudGodina.Value Then
            XtraMessageBox.Show(ml_string(3331, "UPISANI DATUM NE ODGOVARA UPISANOJ GODINI!"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' The result is kept in LockPeriod. A locked date is replaced with today and focus returns
        ' to the picker, and btnUpdateGlave is not enabled on this pass. The new date is checked
        ' the next time the field is left.
        LockPeriod = PostojiLock(dtpDatum.Value, cboMT.SelectedValue)
        If LockPeriod Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3574, "Datum je u zaključanom periodu"), ml_string(3575, "Provjera zaključanog perioda"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            dtpDatum.Value = Date.Now
            dtpDatum.Focus()
            Exit Sub
        End If


        ' btnUpdateGlave is enabled only after both the lock check and this database check pass.
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            System.Windows.Forms.Application.DoEvents()
            Exit Sub
        End If
        btnUpdateGlave.Enabled = True

        ' This check runs after btnUpdateGlave is enabled. When a closed inventory exists, the
        ' date is reset to today and focus returns, but the button remains enabled.
        mPostojiInventura = PostojiInventura(dtpDatum.Value, cboMT.SelectedValue, "T")
        If mPostojiInventura = True Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4167, "Datum zaključenja dokumenta ne može biti prije već zaključene inventure!"), ml_string(4168, "Provjera da li postoji zaključena inventura"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            dtpDatum.Value = Date.Now
            dtpDatum.Focus()
        End If


    End Sub
End Class
