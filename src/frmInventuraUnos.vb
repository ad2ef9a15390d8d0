''' <summary>
''' Records counted quantities against a stocktake that was prepared in advance for one location,
''' with the header in InventuraG and the lines in InventuraS. On load the location combo is filled.
''' Focusing or committing a location fills cboPriprema with that location's prepared documents,
''' newest first, and PostaviInventuru then loads the chosen header, sets the buttons from its
''' closed, storno and lock state, and rebinds the grid. An item is found by scanned code or through
''' the finder, checked against the prepared lines, and its count is written by btnSpremi. Other
''' buttons close, reopen, delete, print, import terminal data or re-sync the expected quantities.
''' The hidden numeric controls nudIDArtikla, nudGridIndex and nudRB carry state between handlers.
''' </summary>
Public Class frmInventuraUnos

    ''' <summary>
    ''' Holds whether the document date falls in a locked period for the location. PostaviInventuru
    ''' sets it from the header date and dtpDatum_Validating sets it from the picker. When it is
    ''' True, PostaviInventuru disables every editing button, whatever the document's closed state.
    ''' </summary>
    Dim LockPeriod As Boolean = False

    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a static DevExpress property, so this assignment replaces the active
        ' localizer for every XtraEditors control in the process, not only for this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    ''' <summary>
    ''' Escape works in two steps: the first press clears a non-empty code box and puts the cursor
    ''' back in it, and a press on an already empty box closes the form.
    ''' </summary>
    Private Sub frmInventuraUnos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If txtEAN.Text <> "" Then
                txtEAN.Clear()
                txtEAN.Select()
            ElseIf txtEAN.Text = "" Then
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' cboMT.Select() at the end gives the combo focus, which fires cboMT_GotFocus and so loads the
    ''' prepared documents without any click from the user.
    ''' </summary>
    Private Sub frmUnosInventure_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The default location comes from the DefMT registry setting. Val turns a missing or
        ' non-numeric value into 0, and CLng makes it a Long to match the MT column. For example,
        ' "12" selects location 12, and if no location has the value 0 nothing is preselected.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        cboMT.Select()
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reusing the commit handler means every time focus returns to the location combo, the
    ''' document list is rebound and the newest document is selected again.
    ''' </summary>
    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
        cboMT_SelectionChangeCommitted(sender, e)
    End Sub

    Private Sub cboMT_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectionChangeCommitted
        Try
            ' SelectedValue is numeric only once the combo is bound and has a row selected. Before
            ' that it can be Nothing or a row object, and the reload is skipped.
            If IsNumeric(cboMT.SelectedValue) Then
                cboPriprema.Text = Nothing
                ' Only headers of this location with VrstaSkladista 'T' and VrstaInventure 1 are
                ' listed. Sorting by ID descending puts the highest ID first, and a freshly bound
                ' non-empty combo selects its first row, so PostaviInventuru below loads the
                ' newest document.
                cboPriprema.DataSource = SelectResult("Select ID, Datum from InventuraG WHERE MT=" & cboMT.SelectedValue & " and VrstaSkladista = 'T' and VrstaInventure = 1  ORDER BY ID DESC", Nothing, True)
                cboPriprema.DisplayMember = "Datum"
                cboPriprema.ValueMember = "ID"
                PostaviInventuru()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Acts as the central refresh, and nearly every action calls it after writing. It reads the
    ''' header, derives the button and status state, rebinds the grid with the current zero filter,
    ''' recolours the rows, proposes the next line number and restores the scroll position from
    ''' nudGridIndex.
    ''' </summary>
    Sub PostaviInventuru()
        Try
            ' With no numeric document selected, it returns at once and the buttons, status label
            ' and grid keep whatever they showed before.
            If Not IsNumeric(cboPriprema.SelectedValue) Then Exit Sub
            Dim DT1 As New DataTable()
            DT1 = SelectResult("Select * from InventuraG where ID=" & cboPriprema.SelectedValue, Nothing, True)

            ' A missing header, for example right after btnBriši deletes it, falls to the Else
            ' branch, which resets the form to editable defaults and hides the status label.
            If DT1.Rows.Count > 0 Then
                dtpDatum.Value = CDate(DT1.Rows(0)("Datum"))
                nudGodina.Value = DT1.Rows(0)("Godina")
                nudBroj.Value = DT1.Rows(0)("BrInventure")
                txtNapomena.Text = DT1.Rows(0)("Napomena").ToString()
                ' The lock is evaluated from the stored header date, not from the picker, so it
                ' reflects the saved document.
                LockPeriod = PostojiLock(DT1.Rows(0)("Datum"), cboMT.SelectedValue)

                ' On a closed document every editing action is disabled. The delete button is
                ' relabelled with the storno text, and btnBriši_Click compares against the "Briši"
                ' text, so with this label it only refuses. A document that is also stornoed gets
                ' the button disabled as well.
                If DT1.Rows(0)("Zakljuceno") = True Then
                    btnSpremi.Enabled = False
                    btnUcitaj.Enabled = False
                    btnZakljuci.Enabled = False
                    btnUčitajSKasa.Enabled = False
                    btnIspraviKolicinuPrije.Visible = False

                    btnBriši.Text = ml_string(3335, "STORNO")
                    If DT1.Rows(0)("Storno") = True Then
                        btnBriši.Enabled = False
                        lblStatusDok.Text = ml_string(3336, "DOKUMENT STORNIRAN !")
                    Else
                        lblStatusDok.Text = ml_string(3337, "DOKUMENT ZAKLJUČEN !")
                        btnBriši.Enabled = True
                    End If
                Else
                    ' An open document re-enables editing and restores the "Briši" label, so
                    ' btnBriši_Click will delete on its next click.
                    btnSpremi.Enabled = True
                    btnUcitaj.Enabled = True
                    lblStatusDok.Text = ml_string(92, "DOKUMENT NIJE ZAKLJUČEN !")
                    btnZakljuci.Enabled = True
                    btnBriši.Text = ml_string(296, "Briši")
                    btnBriši.Enabled = True
                    btnUčitajSKasa.Enabled = True
                    btnIspraviKolicinuPrije.Visible = True
                End If

                ' This check runs after the closed and open branches on purpose, so a locked
                ' period overrides both. Even an open document becomes read-only here, and the
                ' lock text is appended to whichever status was just set.
                If LockPeriod = True Then
                    btnSpremi.Enabled = False
                    btnUcitaj.Enabled = False
                    lblStatusDok.Text = lblStatusDok.Text & ml_string(3338, " PERIOD JE ZAKLJUČAN !")
                    btnZakljuci.Enabled = False
                    ' The label goes back to "Briši" even though the button is disabled, so the
                    ' closed-document storno label is not left behind.
                    btnBriši.Text = ml_string(296, "Briši")
                    btnBriši.Enabled = False
                    btnUčitajSKasa.Enabled = False
                    btnIspraviKolicinuPrije.Visible = False
                End If
                lblStatusDok.Visible = True
            Else
                ' The correction button stays hidden in this branch, unlike the open-document
                ' branch, because there is no header to correct.
                lblStatusDok.Visible = False
                btnSpremi.Enabled = True
                btnUcitaj.Enabled = True
                lblStatusDok.Text = ""
                btnZakljuci.Enabled = True
                btnBriši.Text = ml_string(296, "Briši")
                btnBriši.Enabled = True
                btnUčitajSKasa.Enabled = True
                btnIspraviKolicinuPrije.Visible = False
            End If

            DT1 = Nothing
            ' When chkPrikaziNulu is checked, every line is shown. When it is unchecked, lines
            ' whose counted quantity KolicinaPoslije is still 0 are left out. Both queries order
            ' by BrStavke and compute Iznos as KolicinaPoslije times MPC. Naziv gets the code
            ' appended, so for example name "Mlijeko" with code "123" becomes "Mlijeko( 123 )",
            ' and an empty code leaves the name alone.
            If chkPrikaziNulu.Checked = True Then
            DT1 = SelectResult("SELECT InventuraS.BrStavke, InventuraS.EAN, case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, InventuraS.IDArtikla, InventuraS.KolicinaPrije, " & _
                                " InventuraS.KolicinaPoslije, InventuraS.PDVStopa, " & _
                                " InventuraS.PDVIznos, InventuraS.Ambalaza, InventuraS.MPC, " & _
                                " InventuraS.KolicinaPoslije * InventuraS.MPC AS Iznos " & _
                                " FROM Artikli INNER JOIN " & _
                                " InventuraS ON Artikli.ID = InventuraS.IDArtikla " & _
                                " WHERE InventuraS.ID = " & cboPriprema.SelectedValue & _
                                 " ORDER BY InventuraS.BrStavke ", Nothing, True)
            Else
                DT1 = SelectResult("SELECT InventuraS.BrStavke, InventuraS.EAN, case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, InventuraS.IDArtikla, InventuraS.KolicinaPrije, " & _
                                " InventuraS.KolicinaPoslije, InventuraS.PDVStopa, " & _
                                " InventuraS.PDVIznos, InventuraS.Ambalaza, InventuraS.MPC, " & _
                                " InventuraS.KolicinaPoslije * InventuraS.MPC AS Iznos " & _
                                " FROM Artikli INNER JOIN " & _
                                " InventuraS ON Artikli.ID = InventuraS.IDArtikla " & _
                                " WHERE InventuraS.ID = " & cboPriprema.SelectedValue & " and InventuraS.KolicinaPoslije<>0 " & _
                                 " ORDER BY InventuraS.BrStavke ", Nothing, True)
            End If
            ' The column aliases of these queries (BrStavke, EAN, Naziv, IDArtikla, KolicinaPrije,
            ' KolicinaPoslije, MPC) are looked up by name in PrikaziStavku, PofarbajVisakManjak
            ' and here. Renaming one in the SQL breaks those lookups.
            dgvUnosInv.DataSource = DT1
            PofarbajVisakManjak()
            If dgvUnosInv.RowCount > 0 Then
                ' Because rows are sorted by BrStavke, the last visible row has the highest shown
                ' line number, and the proposal is that number plus one; for example, 41 gives 42.
                ' It is derived only from the rows currently displayed, so the zero filter affects
                ' it.
                nudRB.Value = dgvUnosInv.Rows(dgvUnosInv.RowCount - 1).Cells("BrStavke").Value + 1
            Else
                ' An empty grid proposes line number 1.
                nudRB.Value = dgvUnosInv.RowCount + 1
            End If
            ' A value of -1 in nudGridIndex means no remembered row: the selection is cleared and
            ' the grid scrolls to the last row. Any other value reselects that row and scrolls to
            ' it.
            If nudGridIndex.Value = -1 Then
                dgvUnosInv.CurrentCell = Nothing
                ' Scrolling is only adjusted when there is more than one row.
                If dgvUnosInv.RowCount > 1 Then
                    dgvUnosInv.FirstDisplayedScrollingRowIndex = dgvUnosInv.RowCount - 1
                End If
            Else
                Try
                    dgvUnosInv.Rows(nudGridIndex.Value).Selected = True
                    If dgvUnosInv.RowCount > 1 Then
                        dgvUnosInv.FirstDisplayedScrollingRowIndex = nudGridIndex.Value
                    End If
                Catch ex As Exception
                    nudGridIndex.Value = -1
                    dgvUnosInv.CurrentCell = Nothing
                    If dgvUnosInv.RowCount > 1 Then
                        dgvUnosInv.FirstDisplayedScrollingRowIndex = dgvUnosInv.RowCount - 1
                    End If
                End Try
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Colours each row by comparing expected stock KolicinaPrije with the counted KolicinaPoslije.
    ''' A count above expectation turns the row light green, a count below it turns the row coral,
    ''' and equal values keep the default colour. For example, expected 10 and counted 12 is green,
    ''' while expected 10 and counted 7 is coral. Rows always arrive freshly bound from
    ''' PostaviInventuru, so no colour is carried over.
    ''' </summary>
    Private Sub PofarbajVisakManjak()
        Try
            If dgvUnosInv.RowCount = 0 Then Exit Sub
            Dim i As Integer
            For i = 0 To dgvUnosInv.RowCount - 1
                If dgvUnosInv.Rows(i).Cells("KolicinaPrije").Value < dgvUnosInv.Rows(i).Cells("KolicinaPoslije").Value Then
                    dgvUnosInv.Rows(i).DefaultCellStyle.BackColor = Color.LightGreen
                ElseIf dgvUnosInv.Rows(i).Cells("KolicinaPrije").Value > dgvUnosInv.Rows(i).Cells("KolicinaPoslije").Value Then
                    dgvUnosInv.Rows(i).DefaultCellStyle.BackColor = Color.LightCoral
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Refreshes the current document when the location combo loses focus, then runs the database
    ''' check. Here the check only shows a warning. The same check at the start of each action
    ''' handler is what actually stops the action.
    ''' </summary>
    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
        PostaviInventuru()

        'Provjera da se na ovoj bazi radi...
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        Else

        End If
    End Sub

    Private Sub cboPriprema_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPriprema.GotFocus
    End Sub

    ''' <summary>
    ''' Enter is turned into Tab so the keyboard moves on to the next control.
    ''' </summary>
    Private Sub cboPriprema_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPriprema.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub cboPriprema_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPriprema.LostFocus
    End Sub

    Private Sub cboPriprema_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPriprema.SelectedIndexChanged

    End Sub

    Private Sub txtNapomena_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNapomena.TextChanged

    End Sub

    Private Sub txtEAN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.GotFocus
        ' Selecting the whole text on focus lets the next scan overwrite the previous code instead
        ' of appending to it.
        txtEAN.Select(0, Len(txtEAN.Text))
    End Sub

    ''' <summary>
    ''' On Enter, a typed code is looked up in the EAN table, while an empty box opens the item
    ''' finder. Both paths end in PostaviArtikl, which checks that the article belongs to the
    ''' prepared document.
    ''' </summary>
    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' An empty document combo has SelectedValue Nothing, and nothing can be entered
            ' without a prepared document.
            If IsNothing(cboPriprema.SelectedValue) = True Then
                Poruka(ml_string(4100, "ODABERITE PRIPREMLJENI DOKUMENT INVENTURE !"))
                cboPriprema.Focus()
                Exit Sub
            End If
            lblNazivArtikla.Text = ""

            If txtEAN.Text <> "" Then
                If Len(txtEAN.Text) = 0 Then
                    Poruka(ml_string(4030, "ŠIFRA / EAN ?"))
                    Exit Sub
                End If
                Dim EAN As DataTable
                Try
                    ' Single quotes in the typed code are doubled so they stay inside the SQL
                    ' string literal.
                    EAN = SelectResult("Select * from EAN where EAN='" & Replace(txtEAN.Text, "'", "''") & "'", Nothing, True)
                    ' An unknown code only shows a message, and nudIDArtikla keeps the previously
                    ' chosen article.
                    If EAN.Rows.Count = 0 Then
                        EAN = Nothing
                        Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                        Exit Sub
                    End If
                    ' If a code maps to more than one row, the first returned row decides the
                    ' article.
                    nudIDArtikla.Value = EAN.Rows(0)("IDArtikla")
                    PostaviArtikl(nudIDArtikla.Value)
                Catch ex As Exception
                    Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
                End Try
            Else
                ' The finder form's numeric fields are preset before FindPLU is called. A return
                ' value of 0 is treated as "nothing chosen" and leaves the form unchanged.
                SmartOffice.frmFindPLU.nud0.Value = 9
                SmartOffice.frmFindPLU.nud1.Value = 96
                SmartOffice.frmFindPLU.nud2.Value = 999
                SmartOffice.frmFindPLU.nud3.Value = 999
                SmartOffice.frmFindPLU.nud4.Value = 999
                SmartOffice.frmFindPLU.nud5.Value = 999
                nudIDArtikla.Value = frmFindPLU.FindPLU(9, 96, 999, 0, 999, 999, 999, 0, False, 999, Nothing)
                If nudIDArtikla.Value = 0 Then Exit Sub
                PostaviArtikl(nudIDArtikla.Value)
            End If
        End If
    End Sub

    Private Sub txtEAN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.LostFocus
    End Sub

    Private Sub txtEAN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged

    End Sub
    Private Sub nudKolicina_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudKolicina.GotFocus
        ' As with the code box, the whole quantity is selected on focus so typing replaces it.
        nudKolicina.Select(0, Len(nudKolicina.Text))
    End Sub

    Private Sub nudKolicina_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudKolicina.KeyDown
        ' Enter moves on with Tab, so the next control in tab order is reached straight after the
        ' quantity is typed.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub nudKolicina_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudKolicina.LostFocus
    End Sub

    Private Sub nudKolicina_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKolicina.ValueChanged

    End Sub

    Private Sub cboMT_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub btnFindArtikl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Runs the same finder lookup as the empty-code path in txtEAN_KeyDown, but with 999 as
        ' the second argument.
        nudIDArtikla.Value = frmFindPLU.FindPLU(9, 999, 999, 0, 999, 999, 999, 0, False, 999, Nothing)
        If nudIDArtikla.Value = 0 Then Exit Sub
        PostaviArtikl(nudIDArtikla.Value)
    End Sub

    ''' <summary>
    ''' Every caller passes nudIDArtikla.Value, and the queries read that same control rather than
    ''' the ID argument. The method shows the article name, replaces the code box with the article's
    ''' preferred code, checks that the article is a line of the selected document, loads its retail
    ''' price and tabs on. Any failure, such as an ID with no Artikli row, ends in the error
    ''' message.
    ''' </summary>
    Private Sub PostaviArtikl(ByVal ID As Long)
        Try
            Dim DT1 As DataTable
            Dim DT2 As DataTable
            DT1 = SelectResult("Select * From Artikli where ID=" & nudIDArtikla.Value, Nothing, True)
            lblNazivArtikla.Text = DT1.Rows(0)("Naziv")

            ' Picks the code to show. The first row flagged GlavniEAN wins, and if no row is
            ' flagged the first row is used. For example, rows A (not main) and B (main) show B,
            ' while two unflagged rows show A. The code box is overwritten, so a secondary code
            ' that was scanned is replaced by the main one, and that replaced code is what
            ' btnSpremi saves.
            Dim GlavniEANPostoji As Boolean = False
            DT2 = SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value, Nothing, True)
            If DT2.Rows.Count > 0 Then
                Dim i As Integer
                For i = 0 To DT2.Rows.Count - 1
                    If DT2.Rows(i).Item("GlavniEAN") = True Then
                        txtEAN.Text = DT2.Rows(i).Item("EAN")
                        GlavniEANPostoji = True
                        Exit For
                    Else
                        GlavniEANPostoji = False
                    End If
                Next
                If Not GlavniEANPostoji Then txtEAN.Text = DT2.Rows(0).Item("EAN")
            End If

            DT2 = Nothing

            ' Only articles already present in InventuraS for this document can be counted. The
            ' retail price shown comes from the prepared line, not from the article master.
            DT1 = SelectResult("Select MPC from InventuraS where ID=" & cboPriprema.SelectedValue & " and IDArtikla=" & nudIDArtikla.Value, Nothing, True)

            If DT1.Rows.Count = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4101, "Za artikl nije pripremljena inventura.") & vbCrLf & ml_string(4102, "Unos artikla nije moguć !"), ml_string(2984, "Unos inventure"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' After a refusal the code stays selected, so the next scan replaces it.
                txtEAN.Select(0, Len(txtEAN.Text))
                txtEAN.Focus()
                Exit Sub
            Else
                nudMPC.Value = DT1.Rows(0).Item("MPC")
            End If

            ' Tab moves focus from the code box to the next control in tab order.
            SendKeys.Send(vbTab)

            DT1 = Nothing
        Catch ex As Exception
            Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the selected grid row into the edit fields and stores its index in nudGridIndex, so
    ''' that PostaviInventuru can reselect the same row after a save. With no selected row,
    ''' SelectedRows(0) throws and the fields stay as they were.
    ''' </summary>
    Private Sub PrikaziStavku()
        Try

            nudRB.Value = Me.dgvUnosInv.SelectedRows(0).Cells("BrStavke").Value
            txtEAN.Text = Me.dgvUnosInv.SelectedRows(0).Cells("EAN").Value
            lblNazivArtikla.Text = Me.dgvUnosInv.SelectedRows(0).Cells("Naziv").Value

            nudKolicina.Value = Me.dgvUnosInv.SelectedRows(0).Cells("KolicinaPoslije").Value
            nudIDArtikla.Value = Me.dgvUnosInv.SelectedRows(0).Cells("IDArtikla").Value
            nudMPC.Value = Me.dgvUnosInv.SelectedRows(0).Cells("MPC").Value
            nudGridIndex.Value = Me.dgvUnosInv.SelectedRows(0).Index
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Checks run in order: database, permission, then an open fiscal day when the Lorraren setting
    ''' is "0". The line is then updated in place, so it must already exist in the prepared
    ''' stocktake.
    ''' </summary>
    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        'Provjera da se na ovoj bazi radi...
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            ' The database check comes first, and a failure stops the save.
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        Else
            If Not DozvolaOK(136, gUserID, True) Then Exit Sub
            If GetSetting("Bratenex", "OM", "Lorraren", "0") = "0" Then
                If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                    Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                    Exit Sub
                End If
            End If

            ' The command is created with empty text on the shared myConnection and gets its text
            ' later. ExecuteNonQuery needs that connection to be open already, and it is not
            ' opened here.
            Dim SqlInsertKnjiga As SqlClient.SqlCommand
            Dim sqlText As String = ""
            SqlInsertKnjiga = New SqlClient.SqlCommand(sqlText, myConnection)
            Dim DT1 As New DataTable()
            Dim kolicina As Decimal
            Try
                ' The first query only tests whether the article is prepared at all. The second
                ' one tests whether it already has a non-zero count.
                DT1 = SelectResult("Select * from InventuraS where ID=" & cboPriprema.SelectedValue & " and IDArtikla=" & nudIDArtikla.Value, Nothing, True)
                If DT1.Rows.Count = 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4101, "Za artikl nije pripremljena inventura.") & vbCrLf & ml_string(4102, "Unos artikla nije moguć !"), ml_string(2984, "Unos inventure"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                Else
                    DT1 = SelectResult("Select * from InventuraS where ID=" & cboPriprema.SelectedValue & " and KolicinaPoslije <> 0 AND IDArtikla=" & nudIDArtikla.Value, Nothing, True)
                    If DT1.Rows.Count = 0 Then
                        ' With no earlier count, the typed quantity is stored as it is.
                        kolicina = nudKolicina.Value
                    Else
                        Dim strMsg As String
                        strMsg = ml_string(4022, "Želite li unijeti ispravak količine ?") & vbCrLf & _
                            ml_string(4023, "Ukoliko kliknete 'Da', prije unesena količina ( ") & Format(DT1.Rows(0).Item("KolicinaPoslije"), "#,##0.00000") & ml_string(4024, " ) bit će zamijenjena.") & vbCrLf & _
                            ml_string(4025, "U protivnom prije unesena količina ( ") & Format(DT1.Rows(0).Item("KolicinaPoslije"), "#,##0.00000") & ml_string(4026, " ) bit će uvećana za ") & Format(nudKolicina.Value, "#,##0.00000")
                        ' The second button, No, is the default, so pressing Enter adds to the
                        ' stored count. For example, with 5 stored and 3 typed, Yes stores 3 and
                        ' No stores 8.
                        If DevExpress.XtraEditors.XtraMessageBox.Show(strMsg, ml_string(4027, "Provjera unosa"), MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                            kolicina = nudKolicina.Value
                        Else
                            kolicina = DT1.Rows(0).Item("KolicinaPoslije") + nudKolicina.Value
                        End If

                    End If
                End If

                ' The quantity is placed in the SQL text with any comma turned into a dot, so a
                ' decimal comma from the current culture becomes a decimal point; for example, 2,5
                ' becomes 2.5. The code goes in as a parameter. The WHERE clause matches every
                ' line of this document with this article.
                sqlText = " UPDATE InventuraS SET  KolicinaPoslije = " & Replace(kolicina, ",", ".") & "," & _
                                      " EAN = @EAN WHERE ID = " & cboPriprema.SelectedValue & " AND IDArtikla = " & nudIDArtikla.Value
                SqlInsertKnjiga.CommandText = sqlText
                SqlInsertKnjiga.Parameters.AddWithValue("@EAN", txtEAN.Text)
                SqlInsertKnjiga.ExecuteNonQuery()


                ' A disabled code box means the entry started from a grid row (PostaviStavku
                ' disables it), so that row index is kept for the refresh. A scanned entry resets
                ' it to -1, which makes the grid scroll to the bottom.
                If txtEAN.Enabled = True Then
                    nudGridIndex.Value = -1
                End If
                PostaviInventuru()
                ' NovaStavka must run after the refresh, because it re-enables the code box that
                ' the check above relies on.
                NovaStavka()
                txtEAN.Select()
            Catch ex As Exception
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbCrLf & ex.Message, ml_string(4082, "SPREMANJE PRIMKE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Clears the entry fields for the next item and re-enables the code box that grid editing
    ''' disables. The line number and retail price are not reset here.
    ''' </summary>
    Sub NovaStavka()
        txtEAN.Text = Nothing
        lblNazivArtikla.Text = Nothing
        nudKolicina.Value = 0
        nudIDArtikla.Value = 0
        txtEAN.Enabled = True
    End Sub

    Private Sub btnZakljuci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZakljuci.Click
        'Provjera da se na ovoj bazi radi...
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        Else
            ' The permission check runs only after the database check has passed.
            If Not DozvolaOK(137, gUserID, True) Then Exit Sub

            ' This counts visible rows, so with the zero filter on, a document whose lines are all
            ' still 0 is treated as empty.
            If Me.dgvUnosInv.RowCount = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4103, "Dokument koji ne sadrži stavke nije moguće zaključiti."), ml_string(925, "Inventura"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If GetSetting("Bratenex", "OM", "Lorraren", "0") = "0" Then
                If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                    Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                    Exit Sub
                End If
            End If

            Dim SqlInsertKnjiga As SqlClient.SqlCommand
            Dim sqlText As String = ""
            SqlInsertKnjiga = New SqlClient.SqlCommand(sqlText, myConnection)
            ' The fiscal day number is read once, before the confirmations, and is the value
            ' written into the header's Z column on a first closing.
            Dim z As Integer = ZBO_Z(cboMT.SelectedValue)
            Dim DT1 As DataTable
            Dim DT2 As DataTable
            DT1 = Nothing
            Dim UserZakljucioPri As Boolean = False

            ' Any row still waiting for this location in TMP_InventuraSBrivovik with Kasa other than 0
            ' blocks closing until it is loaded.
            DT1 = SelectResult("Select * from TMP_InventuraSBrivovik where MT = " & cboMT.SelectedValue & " and Kasa <> 0", Nothing, True)

            If DT1.Rows.Count > 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4104, "POSTOJE NE UČITANI ARTIKLI S BRIVOVIK !") & vbCrLf & vbCrLf & ml_string(4105, "NE MOŽETE ZAKLJUČITI INVENTURU !"), ml_string(4106, "Inventura unos"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' AzurirajPripremu set to True blocks closing. Only btnIspraviKolicinuPrije_Click
            ' clears it, after re-syncing the expected quantities.
            DT1 = SelectResult("Select AzurirajPripremu from InventuraG where ID=" & cboPriprema.SelectedValue, Nothing, True)
            If DT1.Rows.Count > 0 Then
                If DT1.Rows(0)("AzurirajPripremu") = True Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4107, "PRIMJEĆENI SU ULAZNI DOKUMENTI S DATUMOM PRIJE INVENTURE !") & vbCrLf & ml_string(4108, "POKRENITE KONTROLU PRIPREME PRIJE ZAKLJUČIVANJA INVENTURE."), ml_string(4109, "VAŽNO"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If
            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(4110, "Zaključenje dokumenta"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            Application.DoEvents()

            ' poruka_radim with False shows the waiting message, and the later calls with True
            ' close it.
            poruka_radim(False, "", "")
            Application.DoEvents()

            Dim datum As Date
            Dim tmpUseFiskDan As Boolean
            ' The posting date is the end of a day. It uses the fiscal day date when the
            ' FiskalniDan setting is "1" (the default) and the document's picker date otherwise.
            ' Any day D becomes D 23:59:59.
            datum = ZBO_Datum(cboMT.SelectedValue)
            If GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1" Then
                tmpUseFiskDan = True
            Else
                tmpUseFiskDan = False
            End If

            Dim dateEnd As Date = CDate(IIf(tmpUseFiskDan = True, Format(datum, "yyyy-MM-dd 23:59:59"), Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59")))
            ' A non-empty UserOtklj means the document was closed before and then reopened by
            ' btnOtkljucaj_Click. That case changes which header update runs below.
            DT2 = SelectResultThread("Select UserOtklj from InventuraG where id=" & cboPriprema.SelectedValue)
            If DT2.Rows.Count > 0 Then
                If DT2.Rows(0).Item("UserOtklj") <> "" Then
                    UserZakljucioPri = True
                End If
            End If


            Try
                poruka_radim(False, "", "")
                Application.DoEvents()
                ' Recomputes margin and VAT for every line from its purchase price, retail price,
                ' tax ID and packaging through IzracunajMarzuPorez. From the result, index 1 is
                ' the VAT amount, index 2 the margin amount and index 3 the margin, and index 0 is
                ' read but not stored. Any error in this loop is caught here, and closing still
                ' goes on to the header update.
                Try
                    Dim rs As DataTable
                    Dim arr() As Decimal
                    Dim BREndP As Integer
                    Dim IDArtEndP As Long
                    Dim NCI_EndP As Decimal
                    Dim MPC_EndP As Decimal
                    Dim Porez_EndP As Integer
                    Dim Amb_EndP As Decimal
                    Dim Marza_EndP As Decimal
                    Dim MarzaIznos_EndP As Decimal
                    Dim PDVIznos As Decimal
                    Dim PrviIznos_EndP As Decimal
                    rs = Nothing
                    ReDim arr(0 To 3)
                    rs = SelectResult("Select BrStavke,IDArtikla,NC,MPC,PDVID,Ambalaza from InventuraS where ID=" & cboPriprema.SelectedValue, Nothing, True)
                    If rs.Rows.Count > 0 Then
                        Dim i As Integer
                        For i = 0 To rs.Rows.Count - 1
                            BREndP = 0
                            IDArtEndP = 0
                            NCI_EndP = 0
                            MPC_EndP = 0
                            Porez_EndP = 0
                            Amb_EndP = 0
                            Marza_EndP = 0
                            MarzaIznos_EndP = 0
                            PDVIznos = 0
                            PrviIznos_EndP = 0
                            BREndP = rs.Rows(i).Item("BrStavke")             'Br Stavke Zakljucka 
                            IDArtEndP = rs.Rows(i).Item("IDArtikla")         'IDArikla Zakljucka 
                            NCI_EndP = rs.Rows(i).Item("NC")                 'Nabavna cijena 
                            MPC_EndP = rs.Rows(i).Item("MPC")                'MPC Zakljucka 
                            Porez_EndP = rs.Rows(i).Item("PDVID")            'Porez na maloprodaji (ID) 
                            Amb_EndP = rs.Rows(i).Item("Ambalaza")           'Ambalaza 
                            arr = IzracunajMarzuPorez(NCI_EndP, MPC_EndP, Porez_EndP, Amb_EndP)
                            Marza_EndP = arr(3)
                            MarzaIznos_EndP = arr(2)
                            PrviIznos_EndP = arr(0)
                            PDVIznos = arr(1)
                            ' Each line is matched by document ID, BrStavke and IDArtikla. The
                            ' decimals get the same comma-to-dot replacement as in btnSpremi.
                            sqlText = "UPDATE InventuraS SET Marza=" & Replace(Marza_EndP, ",", ".") & "," & " MarzaIznos=" & Replace(MarzaIznos_EndP, ",", ".") & "," & _
                                " PDVIznos=" & Replace(PDVIznos, ",", ".") & " where ID=" & cboPriprema.SelectedValue & " and BrStavke=" & BREndP & " and IDArtikla=" & IDArtEndP
                            SqlInsertKnjiga.CommandText = sqlText
                            SqlInsertKnjiga.ExecuteNonQuery()
                        Next
                    End If

                Catch ex As Exception
                End Try

                If DT2.Rows.Count > 0 Then
                    If DT2.Rows(0).Item("UserOtklj") <> "" Then
                        ' A reopened document only gets its closed and sync flags set again, so
                        ' its first Z, DatumZaklj and UserZaklj are kept.
                        sqlText = "Update InventuraG SET Zakljuceno=1,SmartCommStatus=1 WHERE ID=" & cboPriprema.SelectedValue
                    Else
                        ' A first closing stores the fiscal day number, copies the document's own
                        ' Datum into DatumZaklj, records the user name with quotes doubled, and
                        ' adds the actual time.
                        sqlText = "Update InventuraG SET Z=" & z & ",SmartCommStatus=1,Zakljuceno=1, DatumZaklj=Datum, UserZaklj='" & Replace(My.User.Name, "'", "''") &
                            "',RealDatumZaklj='" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE ID=" & cboPriprema.SelectedValue
                    End If
                Else
                    sqlText = "Update InventuraG SET Z=" & z & ",SmartCommStatus=1,Zakljuceno=1, DatumZaklj=Datum, UserZaklj='" & Replace(My.User.Name, "'", "''") &
                        "',RealDatumZaklj='" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE ID=" & cboPriprema.SelectedValue
                End If

                SqlInsertKnjiga.CommandText = sqlText
                SqlInsertKnjiga.ExecuteNonQuery()
            Catch ex As Exception
                poruka_radim(True, "", "")
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbCrLf & ex.Message, ml_string(4111, "ZAKLJUČENJE INVENTURE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try


            'Knjizenje stanja iz Inventure u GT..
            Dim VPC, Saldo As Decimal

            Try
                DT1 = SelectResult("Select sum(kolicinaPrije*mpc) as Prije, sum(kolicinaPoslije*mpc) as Poslije from InventuraS where ID=" & cboPriprema.SelectedValue, Nothing, True)

                If IsDBNull(DT1.Rows(0).Item("Prije")) Then
                    VPC = 0
                Else
                    VPC = DT1.Rows(0).Item("Prije")
                End If

                If IsDBNull(DT1.Rows(0).Item("Poslije")) Then
                    Saldo = 0
                Else
                    Saldo = DT1.Rows(0).Item("Poslije")
                End If

                DT1 = Nothing

                ' The counted value goes in as Saldo and the expected value is passed negated.
                ' This block runs only after the closing update above has succeeded.
                SrediKP(cboMT.SelectedValue, nudGodina.Value, CDate(Format(dateEnd, "yyyy-MM-dd HH:mm:ss")), nudBroj.Value, 1, cboPriprema.SelectedValue, Saldo, -VPC)
            Catch ex As Exception
                ' A posting error is reported, but the header is already closed, and execution
                ' continues to the refresh and final message below.
                poruka_radim(True, "", "")
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4112, "Greška pri kreiranju knjige popisa !") & vbCrLf & ex.Message, ml_string(4113, "Inventura - zaključenje"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try


            ' Forgetting the row index and refreshing makes the buttons show the new closed state.
            nudGridIndex.Value = -1
            PostaviInventuru()
            txtEAN.Enabled = True
            poruka_radim(True, "", "")

            Poruka(ml_string(4041, "INVENTURA USPJEŠNO ZAKLJUČENA"))
        End If
    End Sub

    ''' <summary>
    ''' Prints the counted list and a VAT summary through a report viewer. The list holds only lines
    ''' with a non-zero count, sorted by article name rather than line number.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Dim DT1 As DataTable
        Dim DT2 As DataTable
        Dim sqlText As String

        ' The waiting message has its own Try, so a failure to show it does not stop the report.
        Try
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception
        End Try

        Try
            sqlText = "SELECT InventuraS.BrStavke, InventuraS.EAN, case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, InventuraS.IDArtikla, InventuraS.KolicinaPrije, InventuraS.KolicinaPoslije, InventuraS.PDVStopa, " & _
                       " InventuraS.PDVIznos, InventuraS.Ambalaza, InventuraS.MPC, InventuraS.KolicinaPoslije * InventuraS.MPC AS Iznos " & _
                       " FROM Artikli INNER JOIN InventuraS ON Artikli.ID = InventuraS.IDArtikla " & _
                       " WHERE InventuraS.ID = " & cboPriprema.SelectedValue & " AND KolicinaPoslije <>0 ORDER BY Artikli.Naziv"

            DT1 = SelectResult(sqlText, Nothing, True)

            ' Groups by VAT rate. The base per line is quantity × (MPC − packaging) / (1 +
            ' rate/100), and the tax is that base × rate/100. For example, 2 × 12.50 with no
            ' packaging at 25% gives a base of 20 and a tax of 5. Lines counted as 0 add nothing.
            DT2 = SelectResult(" SELECT InventuraS.PDVStopa as Stopa, SUM((InventuraS.KolicinaPoslije * (InventuraS.MPC - InventuraS.Ambalaza)) / (1 + InventuraS.PDVStopa / 100)) AS Osnovica, " & _
                                " SUM((InventuraS.KolicinaPoslije * (InventuraS.MPC - InventuraS.Ambalaza)) / (1 + InventuraS.PDVStopa / 100) * InventuraS.PDVStopa / 100) AS IznosPoreza " & _
                                " FROM InventuraG INNER JOIN " & _
                                " InventuraS ON InventuraG.ID = InventuraS.ID " & _
                                " WHERE InventuraS.ID = " & cboPriprema.SelectedValue & _
                                " GROUP BY InventuraS.PDVStopa ", Nothing, True)

            Dim rpt As New rptInventuraUnos
            ' The subreport gets its data before the main report.
            rpt.Subreports("subrptInvPorez").SetDataSource(DT2)
            rpt.SetDataSource(DT1)
            frmCR.CrystalReportViewer1.ReportSource = rpt
            ' Label parameters are filled from ml_string, and the company data comes from
            ' module-level variables.
            rpt.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            rpt.SetParameterValue("mBrojInventure", ml_string(6385, "Broj inventure:"))
            rpt.SetParameterValue("mDatumInventure", ml_string(935, "Datum inventure:"))
            rpt.SetParameterValue("mNapomena", ml_string(93, "Napomena:"))

            rpt.SetParameterValue("mRB", ml_string(57, "RB"))
            rpt.SetParameterValue("mNazivArtikla", ml_string(120, "Naziv artikla"))

            rpt.SetParameterValue("mMPC", ml_string(118, "MPC"))
            rpt.SetParameterValue("mKolicina", ml_string(446, "Količina"))
            rpt.SetParameterValue("mIznos", ml_string(633, "Iznos"))
            rpt.SetParameterValue("mPotpis", ml_string(6391, "Potpis:"))

            rpt.SetParameterValue("NazivDokumenta", ml_string(4114, "UNOS INVENTURE - INVENTURNA LISTA"))
            rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rpt.SetParameterValue("Tel", mTelefon)
            rpt.SetParameterValue("Fax", mFax)
            rpt.SetParameterValue("Ziro", mZiro)
            rpt.SetParameterValue("MB", mOIB)

            rpt.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            rpt.SetParameterValue("mFax", ml_string(23, "Fax:"))
            rpt.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            rpt.SetParameterValue("mMB", ml_string(15, "OIB:"))
            ' The footer line combines the application version, machine name, user and print time.
            rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

            rpt.SetParameterValue("MT", cboMT.Text)
            rpt.SetParameterValue("Datum", dtpDatum.Value)
            rpt.SetParameterValue("Broj", nudBroj.Value.ToString & " / " & nudGodina.Value.ToString)
            rpt.SetParameterValue("Napomena", txtNapomena.Text)
            ' The printed status is the label text, so it includes any locked-period suffix that
            ' PostaviInventuru appended.
            rpt.SetParameterValue("StatusDokumenta", lblStatusDok.Text)
            poruka_radim(True, "", "")
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()

        Catch ex As Exception
            ' On error the waiting message is closed and the error is shown.
            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3382, "GREŠKA") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' After the database check and, when Lorraren is "0", the fiscal day check, it opens
    ''' frmInventuraSKasa as an MDI child. Before that it sets the module values RTVrstaDokumenta to
    ''' 7 and RTMT to the location, and puts "1" in lblInvTRG. btnUcitaj_Click sets RTVrstaDokumenta
    ''' to 0 for the same form.
    ''' </summary>
    Private Sub btnUčitajSKasa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUčitajSKasa.Click
        'Provjera da se na ovoj bazi radi...
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        Else
            If GetSetting("Bratenex", "OM", "Lorraren", "0") = "0" Then
                If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                    Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                    Exit Sub
                End If
            End If

            Me.Cursor = Cursors.WaitCursor
            RTVrstaDokumenta = 7
            RTMT = cboMT.SelectedValue
            frmInventuraSKasa.lblInvTRG.Text = "1"
            frmInventuraSKasa.MdiParent = frmGlavniForm
            frmInventuraSKasa.Show()
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Pulls data from a handheld terminal and imports it. The first prompt confirms the action.
    ''' The second chooses between pulling new data (Yes) and only reviewing items already pulled
    ''' (No), which opens frmInventuraSKasa with RTVrstaDokumenta 0.
    ''' </summary>
    Private Sub btnUcitaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUcitaj.Click
        'Provjera da se na ovoj bazi radi...
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        Else
            If GetSetting("Bratenex", "OM", "Lorraren", "0") = "0" Then
                If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                    Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                    Exit Sub
                End If
            End If

            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(4115, "Povlačenje podataka s RT-a."), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4116, "Za povlačenje sa RT-a kliknite DA") & vbCrLf & vbCrLf & ml_string(4117, "Za pregled već povučenih artikala sa RT-a kliknite NE"), ml_string(4118, "ARTIKLI SA RT-a"), MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then
                Me.Cursor = Cursors.Default
                RTVrstaDokumenta = 0
                RTMT = cboMT.SelectedValue
                frmInventuraSKasa.MdiParent = frmGlavniForm
                frmInventuraSKasa.Show()
                Exit Sub
            End If

            Dim tmpError As Boolean
            ' The RAPI object is created before any branching so every later exit can hand it to
            ' ZatvoriRapi. Each exit after this point does so.
            Dim rapi As New OpenNETCF.Desktop.Communication.RAPI

            ' For every terminal model other than "2", the external program named in RTProgram
            ' runs hidden, and Shell with Wait True blocks this form until it exits. A start
            ' failure is reported and ends the import.
            If GetSetting("Bratenex", "OM", "RTModel", "0") <> "2" Then
                Dim RTProgram As String = GetSetting("Bratenex", "OM", "RTProgram", "C:\")
                Try
                    Shell(RTProgram, AppWinStyle.Hide, True)
                Catch ex As Exception
                    DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3382, "GREŠKA") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ZatvoriRapi(rapi)
                    Exit Sub
                End Try

            Else
                If GetSetting("Bratenex", "OM", "RTModel", "0") = "2" Then
                    poruka_radim(False, ml_string(4119, "PRIČEKAJTE POVLAČIM PODATKE SA TERMINALA..."), "")
                    Application.DoEvents()
                    ' OpenNETCF RAPI's CopyFileFromDevice takes the desktop path first and the
                    ' device path second. So the variable named remote is the file on this
                    ' computer and local is the file on the terminal, which is why local is what
                    ' DeleteDeviceFile removes afterwards.
                    Dim remote As String = mSmartOfficeTalvenor & "\PT-90\GET\Dok.txt"
                    Dim local As String = "\SmartHandy\SYNC\SEND\Dok.txt"
                    Try
                        ' With no terminal present, the message stays up for two seconds, is
                        ' closed, and the import ends.
                        If rapi.DevicePresent Then
                            rapi.Connect()
                            If rapi.Connected Then
                                rapi.CopyFileFromDevice(remote, local, True)
                            End If
                        Else
                            poruka_radim(False, ml_string(4120, "TERMINAL NIJE PRIKLJUČEN NA RAČUNALO !"), "")
                            Application.DoEvents()
                            System.Threading.Thread.Sleep(2000)
                            poruka_radim(True, "", "")
                            ZatvoriRapi(rapi)
                            Exit Sub
                        End If
                        poruka_radim(True, "", "")

                        DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4121, "PODACI UREDNO POVUČENI !"), ml_string(4122, "POVLAČENJE PODATAKA SA RT-a"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Application.DoEvents()
                        rapi.DeleteDeviceFile(local)

                        DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4123, "DATOTEKA Dok.txt NA TERMINALU USPJEŠNO OBRISANA !"), ml_string(4122, "POVLAČENJE PODATAKA SA RT-a"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Application.DoEvents()
                    Catch ex As Exception
                        poruka_radim(True, "", "")
                        DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4124, "GREŠKA - PODACI NISU POVUČENI !") & vbCrLf & ex.Message, ml_string(4125, "SLANJE PODATAKA NA RT"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ZatvoriRapi(rapi)
                        Exit Sub
                    End Try
                End If
            End If

            ' A No at this prompt still releases the terminal connection before leaving.
            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4126, "ŽELITE LI UČITATI PODATKE?"), ml_string(4127, "UČITAVANJE SA RT-A"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then ZatvoriRapi(rapi) : Exit Sub

            Me.Cursor = Cursors.WaitCursor
            tmpError = False

            ' Dispatches to the model-specific import routine chosen by RTModel and, for model
            ' "0", by RTVerzija. Each returns a Boolean. An unlisted model leaves tmpError False
            ' and ends in the error message.
            If GetSetting("Bratenex", "OM", "RTModel", "0") = "0" Then
                If GetSetting("Bratenex", "OM", "RTVerzija", "1") = "2" Then
                    tmpError = FormulaF734(cboMT.SelectedValue)
                Else
                    tmpError = FormulaNova(cboMT.SelectedValue)
                End If
            ElseIf GetSetting("Bratenex", "OM", "RTModel", "0") = "1" Then
                tmpError = ZebexPDL20(cboMT.SelectedValue)
            ElseIf GetSetting("Bratenex", "OM", "RTModel", "0") = "2" Then
                tmpError = Argox_PT90(cboMT.SelectedValue)
                ' Only a successful model "2" import creates the BRISI folder on the terminal.
                If tmpError = True Then

                    rapi.CreateDeviceDirectory("\SmartHandy\SYNC\BRISI")
                End If
            ElseIf GetSetting("Bratenex", "OM", "RTModel", "0") = "3" Then
                tmpError = Cipherlab8200(cboMT.SelectedValue)
            End If
            ' Despite its name, tmpError True means success: it leads to the success message and
            ' opens the review form.
            If tmpError = True Then
                Me.Cursor = Cursors.Default
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4128, "Podaci s RT-a uspješno preneseni ! "), ml_string(925, "Inventura"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                RTVrstaDokumenta = 0
                RTMT = cboMT.SelectedValue
                frmInventuraSKasa.MdiParent = frmGlavniForm
                frmInventuraSKasa.Show()
            Else
                Me.Cursor = Cursors.Default
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4129, "Greška pri kreiranju inventure s podacima iz RT-a. "), ml_string(4130, "RT inventura"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Me.Cursor = Cursors.Default
            ZatvoriRapi(rapi)
        End If
    End Sub

    ''' <summary>
    ''' Disconnects only an active connection, then always disposes the object.
    ''' </summary>
    Private Sub ZatvoriRapi(ByVal rapi As OpenNETCF.Desktop.Communication.RAPI)
        If rapi.Connected Then rapi.Disconnect()
        rapi.Dispose()
    End Sub

    ''' <summary>
    ''' The action depends on the button label that PostaviInventuru set. "Briši" (open document or
    ''' no header) deletes the whole document after permission and confirmation. Any other label,
    ''' the storno text of a closed document, only shows that storno is not possible. Both sides of
    ''' the comparison come from ml_string(296), so they match in any language.
    ''' </summary>
    Private Sub btnBriši_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBriši.Click
        'Provjera da se na ovoj bazi radi...
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        Else
            If GetSetting("Bratenex", "OM", "Lorraren", "0") = "0" Then
                If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                    Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                    Exit Sub
                End If
            End If

            If btnBriši.Text = ml_string(296, "Briši") Then
                If Not DozvolaOK(136, gUserID, True) Then Exit Sub

                If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(3350, "Brisanje dokumenta"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

                Dim cmd As New SqlClient.SqlCommand("", SmartOffice.myConnection)
                Dim tran As SqlClient.SqlTransaction
                Try
                    cmd.Connection = myConnection
                    ' Lines are deleted before the header inside one transaction on myConnection,
                    ' so either both deletes stay or the rollback removes both.
                    tran = myConnection.BeginTransaction
                    cmd.Transaction = tran

                    cmd.CommandText = "Delete FROM InventuraS WHERE ID = " & cboPriprema.SelectedValue
                    cmd.ExecuteNonQuery()
                    cmd.CommandText = "Delete FROM InventuraG WHERE ID=" & cboPriprema.SelectedValue
                    cmd.ExecuteNonQuery()
                    tran.Commit()
                    ' The deleted ID is still selected, so the refresh finds no header and resets
                    ' the form to defaults. Returning focus to the location combo then rebinds the
                    ' document list.
                    PostaviInventuru()
                    cboMT.Select()
                    txtEAN.Enabled = True
                Catch ex As Exception
                    cmd.Transaction.Rollback()
                    DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4039, "GREŠKA PRI BRISANJU !"), ml_string(4040, "BRISANJE INVENTURE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4131, "STORNO INVENTURE NIJE MOGUĆ"), ml_string(4106, "Inventura unos"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Committing another document reloads the header, buttons and grid for it.
    ''' </summary>
    Private Sub cboPriprema_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPriprema.SelectionChangeCommitted
        PostaviInventuru()
    End Sub

    Private Sub dgvUnosInv_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvUnosInv.CellContentClick

    End Sub

    ''' <summary>
    ''' A grid click starts editing that row through PostaviStavku, but only when the grid has rows.
    ''' </summary>
    Private Sub dgvUnosInv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvUnosInv.Click
        If dgvUnosInv.RowCount = 0 Then Exit Sub
        PostaviStavku()
    End Sub

    ''' <summary>
    ''' Disabling the code box keeps the article fixed while an existing row is edited. btnSpremi
    ''' reads this disabled state to keep the row index, and NovaStavka enables the box again.
    ''' </summary>
    Private Sub PostaviStavku()
        txtEAN.Enabled = False
        PrikaziStavku()
    End Sub

    ''' <summary>
    ''' Reopens a closed stocktake after the database, permission and fiscal day checks. The
    ''' document must exist, be closed and not be stornoed. No later closed stocktake may exist for
    ''' the location, and its closing date must lie after the latest lock date.
    ''' </summary>
    Private Sub btnOtkljucaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOtkljucaj.Click
        'Provjera da se na ovoj bazi radi...
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        Else
            Try
                If Not DozvolaOK(296, gUserID, True) Then Exit Sub

                Dim tmpIDInventure As Long
                ' Unlike the other actions, this fiscal day check does not depend on the Lorraren
                ' setting.
                If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                    Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                    Exit Sub
                End If

                tmpIDInventure = 0
                Dim SqlInsertKnjiga As SqlClient.SqlCommand
                Dim sqlText As String = ""
                SqlInsertKnjiga = New SqlClient.SqlCommand(sqlText, myConnection)
                Dim DT2 As DataTable
                Dim DT1 As DataTable = SelectResult("Select Zakljuceno, Storno, DatumZaklj from InventuraG where ID=" & cboPriprema.SelectedValue, Nothing, True)

                If DT1.Rows.Count = 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4132, "INVENTURA NE POSTOJI"), ml_string(4133, "OTKLJUČAVANJE INVENTURE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                Else
                    If DT1.Rows(0)("Zakljuceno") = False Then
                        DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4134, "NE ZAKLJUČENU INVENTURU NE MOŽETE OTKLJUČATI"), ml_string(4133, "OTKLJUČAVANJE INVENTURE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If

                    If DT1.Rows(0)("Storno") = True Then
                        DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4135, "STORNIRANU INVENTURU NE MOŽETE OTKLJUČATI"), ml_string(4133, "OTKLJUČAVANJE INVENTURE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If

                End If

                ' Lists closed, non-storno headers of the same kind for this location closed at or
                ' after this one. That list includes the document itself, so one row is the normal
                ' case, and more than one means a later closed stocktake exists, which blocks
                ' reopening.
                DT2 = SelectResult(" Select ID, DatumZaklj from InventuraG where MT=" & cboMT.SelectedValue & " and VrstaSkladista='T' and VrstaInventure=1 and Zakljuceno=1 and Storno=0 " &
                                    " and DatumZaklj >= '" & Format(DT1.Rows(0).Item("DatumZaklj"), "yyyy-MM-dd HH:mm:ss") & "'", Nothing, True)
                If DT2.Rows.Count = 0 Then
                    tmpIDInventure = -1
                Else
                    tmpIDInventure = DT2.Rows(0).Item("ID")
                End If

                If DT2.Rows.Count > 1 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4136, "POSTOJI VIŠE OD JEDNA INVENTURA !") & vbCrLf & ml_string(4137, "INVENTURU JE NEMOGUĆE OTKLJUČATI"), ml_string(4133, "OTKLJUČAVANJE INVENTURE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

                ' Only the most recent lock date matters. A lock date on or after the closing date
                ' refuses reopening, so an equal date also refuses.
                Dim DT_Lock As DataTable = SelectResult("Select LockDatum from Lock where MT=" & cboMT.SelectedValue & " order by LockDatum DESC", Nothing, True)
                If DT_Lock.Rows.Count > 0 Then
                    If DT_Lock.Rows(0).Item("LockDatum") >= DT1.Rows(0).Item("DatumZaklj") Then
                        DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4138, "POSLOVNI PERIOD U KOJEM SE INVENTURA NALAZI JE ZAKLJUČAN") & vbCrLf & ml_string(4137, "INVENTURU JE NEMOGUĆE OTKLJUČATI"), ml_string(4139, "OTKLJUČAVANJE INVENTURA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If

                If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3367, "OTKLJUČAVANJE DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
                ' Recording DatumOtklj and UserOtklj here is what makes a later btnZakljuci keep
                ' the first closing's Z and dates.
                sqlText = "UPDATE InventuraG SET SmartCommStatus=1, Zakljuceno=0, DatumOtklj='" & Format(DateTime.Now, "yyyy-MM-dd HH:mm:ss") &
                    "', UserOtklj='" & Replace(My.User.Name, "'", "''") & "' where ID=" & cboPriprema.SelectedValue
                SqlInsertKnjiga.CommandText = sqlText
                SqlInsertKnjiga.ExecuteNonQuery()
                Poruka(ml_string(4046, "INVENTURA USPJEŠNO OTKLJUČANA"))

                DT1 = Nothing
                DT2 = Nothing
                DT_Lock = Nothing

                PostaviInventuru()
            Catch ex As Exception
                Poruka(ml_string(4140, "INVENTURA NIJE USPJEŠNO OTKLJUČANA"))
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4047, "GREŠKA PRI OTKLJUČAVANJU INVENTURE"), ml_string(4141, "DOKUMENT INVENTURE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' F5 remembers the selected row index and moves to the quantity field. Unlike a click, it does
    ''' not copy the row values into the fields.
    ''' </summary>
    Private Sub dgvUnosInv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvUnosInv.KeyDown
        If dgvUnosInv.RowCount = 0 Then Exit Sub
        If e.KeyCode = Keys.F5 Then
            If Me.dgvUnosInv.SelectedRows.Count = 0 Then Exit Sub
            nudGridIndex.Value = Me.dgvUnosInv.SelectedRows(0).Index
            nudKolicina.Select(0, Len(nudKolicina.Value))
            nudKolicina.Focus()
        End If
    End Sub

    ''' <summary>
    ''' A date in a locked period is rejected. The picker is reset to now and validation is
    ''' cancelled, so focus stays on it. LockPeriod changes here, but the buttons only follow it on
    ''' the next PostaviInventuru.
    ''' </summary>
    Private Sub dtpDatum_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtpDatum.Validating
        LockPeriod = PostojiLock(dtpDatum.Value, cboMT.SelectedValue)
        If LockPeriod = True Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3574, "Datum je u zaključanom periodu"), ml_string(3575, "Provjera zaključanog perioda"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            dtpDatum.Value = Date.Now()
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Re-syncs the expected quantities with stock on the document date. The stored procedure
    ''' returns per-article stock and purchase price for the location. Existing lines get new
    ''' KolicinaPrije and NC values, and articles without a line are added with a count of 0.
    ''' Finally AzurirajPripremu is cleared, which lifts the block in btnZakljuci_Click.
    ''' </summary>
    Private Sub btnIspraviKolicinuPrije_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnIspraviKolicinuPrije.Click
        Dim rts As DataTable
        Dim od_datuma As Date
        Dim params12() As SqlClient.SqlParameter
        Dim artikli As DataTable
        Dim dok As DataTable

        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        Else
            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(4142, "KONTROLA PRIPREME INVENTURE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

            poruka_radim(False, "", "")
            Application.DoEvents()

            artikli = Nothing
            dok = Nothing
            Dim s_sqlQuery As String = ""
            Dim SqlInsertKnjiga As New SqlClient.SqlCommand("", SmartOffice.myConnection)

            Try
                ' The document's own Datum is the cutoff passed to the stored procedure, together
                ' with the location, storage type 'T' and mVrstaNC.
                dok = SelectResult("Select Datum from InventuraG where ID=" & cboPriprema.SelectedValue, Nothing, True)
                od_datuma = dok.Rows(0).Item("Datum")
                ReDim params12(6)
                params12(0) = New SqlClient.SqlParameter("@MT", SqlDbType.Int)
                params12(0).Value = cboMT.SelectedValue
                params12(1) = New SqlClient.SqlParameter("@dateEnd", SqlDbType.DateTime)
                params12(1).Value = Format(od_datuma, "yyyy-MM-dd HH:mm:ss")
                params12(2) = New SqlClient.SqlParameter("@VrstaSkladista", SqlDbType.NVarChar)
                params12(2).Value = "T"
                params12(3) = New SqlClient.SqlParameter("@IDArtikla", SqlDbType.BigInt)
                params12(3).Value = 0
                params12(4) = New SqlClient.SqlParameter("@odjel", SqlDbType.BigInt)
                params12(4).Value = 0
                params12(5) = New SqlClient.SqlParameter("@tip", SqlDbType.Int)
                params12(5).Value = 2
                params12(6) = New SqlClient.SqlParameter("@tip_nc", SqlDbType.Int)
                params12(6).Value = mVrstaNC
                artikli = SelectFromSP("StanjeiNCnaDanNew", params12, Nothing)
                If artikli.Rows.Count = 0 Then
                    poruka_radim(True, "", "")
                    DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4143, "NEMA ARTIKALA ZA KONTROLU !"), ml_string(4142, "KONTROLA PRIPREME INVENTURE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If


                Dim SaldoE1 As Decimal = Nothing
                Dim NCE1 As Decimal = Nothing
                Dim Porez_EndP As Integer = 0
                Dim PDV_P_EndP As Decimal = Nothing
                Dim Amb_EndP As Decimal = Nothing
                Dim MPC_EndP As Decimal = Nothing
                Dim EAN_EndP As String = ""
                Dim Marza_EndP As Decimal
                Dim Ostvareno_EndP As Decimal
                For i As Integer = 0 To artikli.Rows.Count - 1
                    rts = SelectResult("Select * from InventuraS where ID=" & cboPriprema.SelectedValue & " and IDArtikla=" & artikli.Rows(i).Item("IDArtikla"), Nothing, True)
                    ' Existing lines keep their counted quantity; only the expected quantity and
                    ' purchase price are replaced, with commas turned into dots.
                    If rts.Rows.Count > 0 Then
                        s_sqlQuery = "UPDATE InventuraS SET KolicinaPrije=" & Replace(artikli.Rows(i).Item("Saldo"), ",", ".") & _
                            "," & " NC=" & Replace(artikli.Rows(i).Item("NC"), ",", ".") & _
                             " where ID=" & cboPriprema.SelectedValue & " and IDArtikla=" & artikli.Rows(i).Item("IDArtikla")
                        SqlInsertKnjiga.CommandText = s_sqlQuery
                        SqlInsertKnjiga.ExecuteNonQuery()
                    Else
                        'ubacivanje stavke ako ih je bilo u InventuriS , a nakon knjizenja je inventura open pa se u artikli dodao neki novi artikl
                        Dim arr() As Decimal
                        ReDim arr(0 To 3)
                        Marza_EndP = Nothing
                        Ostvareno_EndP = Nothing
                        Dim DTMax As DataTable
                        Dim Max As Integer = 0
                        ' The next line number is queried again for each insert, so consecutive
                        ' new articles get increasing numbers. For example, a maximum of 41 gives
                        ' 42 and then 43.
                        DTMax = SelectResult("SELECT Max(BrStavke)+1 as uk from InventuraS where ID=" & cboPriprema.SelectedValue, Nothing, True)
                        Max = DTMax.Rows(0).Item("uk")

                        ' NULL values from the procedure become 0 for the numbers and an empty
                        ' string for the code, so the INSERT text never contains NULL.
                        If IsDBNull(artikli.Rows(i).Item("Saldo")) Then SaldoE1 = Nothing Else SaldoE1 = artikli.Rows(i).Item("Saldo")
                        If IsDBNull(artikli.Rows(i).Item("NC")) Then NCE1 = Nothing Else NCE1 = artikli.Rows(i).Item("NC")

                        If IsDBNull(artikli.Rows(i).Item("Porez")) Then Porez_EndP = 0 Else Porez_EndP = artikli.Rows(i).Item("Porez")
                        If IsDBNull(artikli.Rows(i).Item("PDV_P")) Then PDV_P_EndP = Nothing Else PDV_P_EndP = artikli.Rows(i).Item("PDV_P")
                        If IsDBNull(artikli.Rows(i).Item("Ambalaza")) Then Amb_EndP = Nothing Else Amb_EndP = artikli.Rows(i).Item("Ambalaza")
                        If IsDBNull(artikli.Rows(i).Item("MPC")) Then MPC_EndP = Nothing Else MPC_EndP = artikli.Rows(i).Item("MPC")
                        If IsDBNull(artikli.Rows(i).Item("EAN")) Then EAN_EndP = "" Else EAN_EndP = artikli.Rows(i).Item("EAN")

                        ' The same IzracunajMarzuPorez index layout as in closing is used: index 3
                        ' is the margin, 2 the margin amount and 1 the VAT amount.
                        arr = IzracunajMarzuPorez(NCE1, MPC_EndP, Porez_EndP, Amb_EndP)
                        Marza_EndP = arr(3)
                        Ostvareno_EndP = arr(2)
                        Dim PDVIznos As Decimal = arr(1)


                        ' A new line starts with the procedure's stock as KolicinaPrije and 0 as
                        ' KolicinaPoslije. PDVID takes the tax ID and PDVStopa the rate from
                        ' PDV_P.
                        s_sqlQuery = "INSERT INTO InventuraS " & _
                        " (ID, BrStavke, IDArtikla, KolicinaPrije, KolicinaPoslije, NC, Marza, MarzaIznos, PDVID, PDVStopa, PDVIznos, Ambalaza, MPC, EAN) " & _
                        " VALUES (" & cboPriprema.SelectedValue & "," & Max & "," & artikli.Rows(i).Item("IDArtikla") & ", " & Replace(SaldoE1, ",", ".") & ",0," & _
                        Replace(NCE1, ",", ".") & "," & Replace(Marza_EndP, ",", ".") & "," & _
                        Replace(Ostvareno_EndP, ",", ".") & "," & Porez_EndP & "," & Replace(PDV_P_EndP, ",", ".") & _
                        "," & Replace(PDVIznos, ",", ".") & "," & Replace(Amb_EndP, ",", ".") & "," & Replace(MPC_EndP, ",", ".") & ",'" & Replace(EAN_EndP, "'", "''") & "')"
                        SqlInsertKnjiga.CommandText = s_sqlQuery
                        SqlInsertKnjiga.ExecuteNonQuery()
                    End If
                Next

                ' Clearing the flag only after every article is processed means a failure part-way
                ' leaves closing blocked.
                s_sqlQuery = "UPDATE InventuraG SET AzurirajPripremu=0 where ID=" & cboPriprema.SelectedValue
                SqlInsertKnjiga.CommandText = s_sqlQuery
                SqlInsertKnjiga.ExecuteNonQuery()

                PostaviInventuru()
                poruka_radim(True, "", "")
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4144, "KONTROLA PRIPREME INVENTURE USPJEŠNO ZAVRŠENA"), ml_string(4145, "KONTROLA PRIPREME"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                poruka_radim(True, "", "")
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4146, "GREŠKA PRI KONTROLI PRIPREME INVENTURE") & vbCrLf & vbCrLf & ex.Message, ml_string(4145, "KONTROLA PRIPREME"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub chkPrikaziNulu_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPrikaziNulu.CheckedChanged
        ' Toggling the filter rebinds the grid with or without the uncounted lines.
        PostaviInventuru()
    End Sub

End Class
