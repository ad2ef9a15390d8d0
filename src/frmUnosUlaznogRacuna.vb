''' <summary>
''' Lets the user enter, edit, list and delete UreIre rows that have Ura=1, each identified by the
''' MT chosen in cboMT, the year in nudGodina and the number in nudUlBroj. Load binds the two lookup
''' combos and sets the default values. Focusing nudUlBroj proposes the next free number through
''' ZadnjiBroj, and leaving it loads any existing row through ProvjeriPrikaz. Clicking a grid row
''' also loads that row. btnSpremi inserts or updates depending on whether the key already exists,
''' and the Delete key in the grid removes the selected row. Both buttons, btnNoviUnos and
''' btnSpremi, switch between two states: after a load or a save only btnNoviUnos is enabled, and
''' while editing only btnSpremi is enabled.
''' </summary>
Public Class frmUnosUlaznogRacuna

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs once when the form opens. The order matters: each combo gets its DataSource,
    ''' DisplayMember and ValueMember before any value is selected in it. It also sets the dates and
    ''' the year, then puts the buttons in their idle state.
    ''' </summary>
    Private Sub frmUnosUlaznogRacuna_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        ' Reads a per-user stored setting, falling back to "0". Val followed by CLng turns the
        ' stored text into a Long so that it can be compared with the MT key column. A row is
        ' selected only if that key exists in the bound table.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        ' Only Adresar rows with Dobavljac=1 are offered, so a row loaded later shows its Partner
        ' only when that partner is in this list.
        cboDobavljac.DataSource = SelectResult("Select ID,NazivTvrtke from Adresar WHERE Dobavljac=1 order by NazivTvrtke", Nothing, True)
        cboDobavljac.DisplayMember = "NazivTvrtke"
        cboDobavljac.ValueMember = "ID"

        ' Both dates start on the first day of the current month, so a form opened on the 17th
        ' shows the 1st of the same month and year.
        dtpDatumRacuna.Value = DateSerial(Year(Date.Now), Month(Date.Now), 1)
        dtpDatumDospijeca.Value = DateSerial(Year(Date.Now), Month(Date.Now), 1)
        ' The posting date starts as the current moment, including the time of day; the time is
        ' dropped when the row is saved.
        dtpDatumKnjzenja.Value = Date.Now

        ' The year joins MT as the scope of every number lookup, list and save on this form.
        nudGodina.Value = Year(Date.Now)

        ' Idle state: nothing can be saved until btnNoviUnos is pressed or a grid row is clicked.
        btnNoviUnos.Enabled = True
        btnSpremi.Enabled = False
    End Sub

#Region "KONTROLE"


    Private Sub cboMT_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
    End Sub

    Private Sub cboMT_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        ' Enter behaves like Tab and moves focus to the next control; the same pattern is repeated
        ' in every KeyDown handler below.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    Private Sub nudGodina_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudGodina.GotFocus
        ' Selects the shown value so that typing replaces it rather than appending to it.
        nudGodina.Select(0, Len(nudGodina.Value))
    End Sub

    Private Sub nudGodina_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudGodina.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub nudGodina_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudGodina.LostFocus
    End Sub

    Private Sub nudGodina_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudGodina.ValueChanged

    End Sub

    Private Sub nudUlBroj_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudUlBroj.GotFocus
        ' Every time the field gains focus the number is overwritten with the next free one, so a
        ' typed number lasts only until the field is entered again.
        ZadnjiBroj()
        nudUlBroj.Select(0, Len(nudUlBroj.Value))
    End Sub

    ''' <summary>
    ''' Proposes the next number as the highest stored Broj plus one for the current MT and year
    ''' among rows with Ura=1. For example, if the highest Broj is 41, the field shows 42. When no
    ''' row exists, Max returns NULL and the field shows 1.
    ''' </summary>
    Sub ZadnjiBroj()
        Try
            Dim dt As DataTable = Nothing
            ' The selected MT and the year are placed directly into the SQL text, so both must be
            ' set before this runs.
            dt = SelectResult("Select Max(Broj) as Br from UreIre where Ura=1 and MT=" & cboMT.SelectedValue & " and Godina=" & nudGodina.Value, Nothing, True)
            If IsDBNull(dt.Rows(0)("Br")) Then
                nudUlBroj.Value = 1
            Else
                ' The stored maximum is added to 1 as an Object and then converted to Decimal. If
                ' the result falls outside the control's Minimum and Maximum, assigning it throws
                ' and the Catch below handles it.
                nudUlBroj.Value = CDec(dt.Rows(0)("Br") + 1)
            End If

        Catch ex As Exception
            ' On any error the number keeps its previous value and only the message text is
            ' reported.
            Poruka(ex.Message)
        End Try
    End Sub

    Private Sub nudUlBroj_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudUlBroj.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub nudUlBroj_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudUlBroj.LostFocus
        ' Leaving the number field either loads the row stored under that number or clears the
        ' entry fields.
        ProvjeriPrikaz()
    End Sub

    ''' <summary>
    ''' Looks up the row keyed by the current MT, year and number. If the row exists, its columns
    ''' are copied one by one into the controls; otherwise the fields are cleared through NoviUnos.
    ''' </summary>
    Sub ProvjeriPrikaz()
        Try


            ' Any exception, such as a NULL column, stops the copy at that field and is reported.
            ' Fields after it keep their previous values.
            Dim dt As DataTable = Nothing
            dt = SelectResult("Select * from UreIre where Ura=1 and MT=" & cboMT.SelectedValue & " and Godina =" & nudGodina.Value & " and Broj=" & nudUlBroj.Value, Nothing, True)
            If dt.Rows.Count > 0 Then
                ' The supplier is selected only when the stored Partner matches an ID in the
                ' combo's Dobavljac=1 list.
                cboDobavljac.SelectedValue = dt.Rows(0)("Partner")
                dtpDatumRacuna.Value = CDate(dt.Rows(0)("Datum"))
                dtpDatumDospijeca.Value = CDate(dt.Rows(0)("Dospijece"))
                txtBrojRacuna.Text = dt.Rows(0)("BrRacuna")
                txtNapomena.Text = dt.Rows(0)("Opis")
                nudIznosPoreza.Value = CDec(dt.Rows(0)("PDV"))
                nudBruttoIznos.Value = CDec(dt.Rows(0)("Iznos"))
                txtZiroRacun.Text = dt.Rows(0)("ZiroRn")
                txtPNB1.Text = dt.Rows(0)("PNB1")
                txtPNB2.Text = dt.Rows(0)("PNB2")
                dtpDatumKnjzenja.Value = CDate(dt.Rows(0)("DatumKnjizenja"))
                txtIDVanjski.Text = dt.Rows(0)("IDVanjski")
            Else
                ' NoviUnos leaves the supplier and both invoice dates as they were, so after
                ' moving to an unused number they still show the values of the previously
                ' displayed row.
                NoviUnos()
            End If
        Catch ex As Exception
            Poruka("GREŠKA ! " & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub cboDobavljac_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDobavljac.GotFocus
    End Sub



    Private Sub cboDobavljac_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboDobavljac.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub cboDobavljac_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDobavljac.LostFocus

    End Sub

    Private Sub cboDobavljac_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDobavljac.SelectedIndexChanged

    End Sub

    Private Sub dtpDatumRacuna_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatumRacuna.GotFocus
        ' Highlights the calendar while the picker has focus; LostFocus sets it back to white. The
        ' other two pickers do the same.
        dtpDatumRacuna.CalendarMonthBackground = Color.FromArgb(255, 255, 192)
    End Sub

    Private Sub dtpDatumRacuna_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumRacuna.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub dtpDatumRacuna_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatumRacuna.LostFocus
        dtpDatumRacuna.CalendarMonthBackground = Color.White
    End Sub

    Private Sub dtpDatumRacuna_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatumRacuna.ValueChanged

    End Sub

    Private Sub dtpDatumDospijeca_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatumDospijeca.GotFocus
        dtpDatumDospijeca.CalendarMonthBackground = Color.FromArgb(255, 255, 192)
    End Sub

    Private Sub dtpDatumDospijeca_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumDospijeca.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub dtpDatumDospijeca_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatumDospijeca.LostFocus
        dtpDatumDospijeca.CalendarMonthBackground = Color.White
    End Sub

    Private Sub dtpDatumDospijeca_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatumDospijeca.ValueChanged

    End Sub

    Private Sub txtBrojRacuna_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBrojRacuna.GotFocus
        ' Selects the whole text on entry so that the next keystroke replaces it.
        txtBrojRacuna.Select(0, Len(txtBrojRacuna.Text))
    End Sub

    Private Sub txtBrojRacuna_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBrojRacuna.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub


    Private Sub nudIznosPoreza_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudIznosPoreza.GotFocus
        nudIznosPoreza.Select(0, Len(nudIznosPoreza.Text))
    End Sub

    Private Sub nudIznosPoreza_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudIznosPoreza.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub nudBruttoIznos_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudBruttoIznos.GotFocus
        nudBruttoIznos.Select(0, Len(nudBruttoIznos.Text))
    End Sub

    Private Sub nudBruttoIznos_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudBruttoIznos.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

   
    Private Sub txtZiroRacun_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtZiroRacun.GotFocus
        txtZiroRacun.Select(0, Len(txtZiroRacun.Text))

    End Sub

    Private Sub txtZiroRacun_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtZiroRacun.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
  
    Private Sub txtPNB1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPNB1.GotFocus
        txtPNB1.Select(0, Len(txtPNB1.Text))
    End Sub

    Private Sub txtPNB1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPNB1.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub txtPNB1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPNB1.LostFocus

    End Sub

    Private Sub txtPNB1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPNB1.TextChanged

    End Sub
 
    Private Sub txtPNB2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPNB2.GotFocus
        txtPNB2.Select(0, Len(txtPNB2.Text))
    End Sub

    Private Sub txtPNB2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPNB2.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub txtPNB2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPNB2.LostFocus

    End Sub

    Private Sub txtPNB2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPNB2.TextChanged

    End Sub

#End Region


    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        ' Answering No leaves the database, the fields and the button state untouched.
        If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(4909, "SPREMANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        ' The command uses the shared myConnection, which must already be open because nothing
        ' here opens it.
        Dim cmd As New SqlClient.SqlCommand("", myConnection)
        Dim dt As DataTable = Nothing

        Try
            ' An existence check on the full key decides which statement runs: no row leads to an
            ' INSERT and a found row leads to an UPDATE. If MT or the year is changed after a row
            ' is loaded, the check finds nothing and a new row is inserted while the loaded row
            ' stays.
            dt = SelectResult("Select Broj from UreIre where Ura=1 and MT=" & cboMT.SelectedValue & " and Godina=" & nudGodina.Value & " and Broj=" & nudUlBroj.Value, Nothing, True)
            If dt.Rows.Count = 0 Then
                ' The INSERT fixes Ura to 1 and Placeno to 0. The UPDATE below never sets Placeno,
                ' so an existing value of that column survives an edit.
                cmd.CommandText = "INSERT INTO UreIre (MT,Godina,Ura,Broj,Partner,Datum,Dospijece,BrRacuna,Opis,PDV," _
                                          & "Iznos,Placeno,ZiroRn,PNB1,PNB2,DatumKnjizenja,IDVanjski) VALUES (" _
                                          & "@MT,@Godina,1,@Broj,@Partner,@Datum,@Dospijece,@BrRacuna,@Opis,@PDV," _
                                          & "@Iznos,0,@ZiroRn,@PNB1,@PNB2,@DatumKnjizenja,@IDVanjski)"
                ' These three parameters are added per branch. Both statements store the text as
                ' typed.
                cmd.Parameters.AddWithValue("@Opis", txtNapomena.Text)
                cmd.Parameters.AddWithValue("@ZiroRn", txtZiroRacun.Text)
                cmd.Parameters.AddWithValue("@PNB1", txtPNB1.Text)

            Else
                ' Only non-key columns are set; MT, Godina and Broj serve only in the WHERE
                ' clause, next to the fixed Ura=1.
                cmd.CommandText = "UPDATE UreIre SET Partner = @Partner, " & _
                               "Datum = @Datum, " & _
                               "Dospijece = @Dospijece, " & _
                               "BrRacuna = @BrRacuna, " & _
                               "Opis = @Opis, " & _
                               "PDV = @PDV, " & _
                               "Iznos = @Iznos, " & _
                               "ZiroRn = @ZiroRn, " & _
                               "PNB1= @PNB1, " & _
                               "PNB2 = @PNB2, " & _
                               "DatumKnjizenja = @DatumKnjizenja, " & _
                               "IDVanjski = @IDVanjski " & _
                               "where Ura=1 and MT=@MT and Godina=@Godina and Broj = @Broj"
                cmd.Parameters.AddWithValue("@Opis", txtNapomena.Text)
                cmd.Parameters.AddWithValue("@ZiroRn", txtZiroRacun.Text)
                cmd.Parameters.AddWithValue("@PNB1", txtPNB1.Text)

            End If
            ' Parameters are matched to the SQL by name, so these common ones, added after either
            ' branch, serve both statements regardless of the order they are added in.
            cmd.Parameters.AddWithValue("@MT", cboMT.SelectedValue)
            cmd.Parameters.AddWithValue("@Godina", nudGodina.Value)
            cmd.Parameters.AddWithValue("@Broj", nudUlBroj.Value)
            cmd.Parameters.AddWithValue("@Partner", cboDobavljac.SelectedValue)
            ' Dates are sent as formatted text and converted by the server. The invoice date and
            ' the due date keep their time of day.
            cmd.Parameters.AddWithValue("@Datum", Format(dtpDatumRacuna.Value, "yyyy-MM-dd HH:mm:ss"))
            cmd.Parameters.AddWithValue("@Dospijece", Format(dtpDatumDospijeca.Value, "yyyy-MM-dd HH:mm:ss"))
            cmd.Parameters.AddWithValue("@BrRacuna", txtBrojRacuna.Text)
            cmd.Parameters.AddWithValue("@PDV", nudIznosPoreza.Value)
            cmd.Parameters.AddWithValue("@Iznos", nudBruttoIznos.Value)
            cmd.Parameters.AddWithValue("@PNB2", txtPNB2.Text)
            ' The posting date is sent without its time, so a value taken at 14:30 is stored as
            ' the bare date.
            cmd.Parameters.AddWithValue("@DatumKnjizenja", Format(dtpDatumKnjzenja.Value, "yyyy-MM-dd"))
            cmd.Parameters.AddWithValue("@IDVanjski", txtIDVanjski.Text)
            cmd.ExecuteNonQuery()
            ' The fields are cleared only after a successful execute; on failure they keep what
            ' the user typed so it can be corrected.
            NoviUnos()
        Catch ex As Exception
            Poruka("GREŠKA ! " & vbCrLf & ex.Message)
        End Try

        ' These steps run after both success and failure. Zero must lie within nudUlBroj's range,
        ' because this assignment is outside the Try.
        nudUlBroj.Value = 0
        btnNoviUnos.Enabled = True
        btnSpremi.Enabled = False
        
        ' Reloads the grid for the current MT and year so that the saved row appears at the
        ' bottom.
        PrikaziSveUlRacune()
        btnNoviUnos.Focus()
    End Sub

    ''' <summary>
    ''' Clears the text fields and resets both amounts to zero. MT, year, number, supplier and the
    ''' three dates are left unchanged.
    ''' </summary>
    Sub NoviUnos()
        txtBrojRacuna.Text = ""
        txtZiroRacun.Text = ""
        txtPNB1.Text = ""
        txtPNB2.Text = ""
        nudIznosPoreza.Value = 0
        nudBruttoIznos.Value = 0
        txtNapomena.Text = ""
        txtIDVanjski.Text = ""
    End Sub

    Private Sub txtBrojRacuna_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBrojRacuna.LostFocus

    End Sub

    Private Sub txtBrojRacuna_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBrojRacuna.TextChanged

    End Sub

    Private Sub txtNapomena_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNapomena.GotFocus
        txtNapomena.Select(0, Len(txtNapomena.Text))
    End Sub

    Private Sub txtNapomena_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNapomena.LostFocus

    End Sub


    Private Sub nudBruttoIznos_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudBruttoIznos.ValueChanged

    End Sub

    Private Sub txtZiroRacun_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtZiroRacun.LostFocus

    End Sub

    Private Sub txtZiroRacun_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtZiroRacun.TextChanged

    End Sub

    ''' <summary>
    ''' Re-enables the number field, which a grid click disables, clears the fields and proposes a
    ''' number. Focus then goes to cboMT, and tabbing on into nudUlBroj proposes a number again for
    ''' whatever MT and year are chosen by then.
    ''' </summary>
    Private Sub btnNoviUnos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoviUnos.Click
        nudUlBroj.Enabled = True
        NoviUnos()
        ZadnjiBroj()
        cboMT.Focus()
        btnNoviUnos.Enabled = False
        btnSpremi.Enabled = True
    End Sub

    Private Sub txtIDVanjski_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIDVanjski.GotFocus
        txtIDVanjski.Select(0, Len(txtIDVanjski.Text))
    End Sub

    Private Sub txtIDVanjski_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIDVanjski.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub txtIDVanjski_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIDVanjski.LostFocus

    End Sub

    Private Sub txtIDVanjski_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIDVanjski.TextChanged

    End Sub

    Private Sub dtpDatumKnjzenja_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatumKnjzenja.GotFocus
        dtpDatumKnjzenja.CalendarMonthBackground = Color.FromArgb(255, 255, 192)
    End Sub

    Private Sub dtpDatumKnjzenja_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumKnjzenja.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub dtpDatumKnjzenja_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatumKnjzenja.LostFocus
        dtpDatumKnjzenja.CalendarMonthBackground = Color.White
    End Sub

    Private Sub dtpDatumKnjzenja_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatumKnjzenja.ValueChanged

    End Sub

    Private Sub btnPrikaziSveRacune_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikaziSveRacune.Click
        PrikaziSveUlRacune()
    End Sub
    ''' <summary>
    ''' Lists all rows with Ura=1 for the current MT and year, ordered by Broj. The inner join
    ''' leaves out rows whose Partner has no Adresar entry. The MT, Godina and Broj columns are
    ''' needed because the grid click and delete handlers read them by name.
    ''' </summary>
    Private Sub PrikaziSveUlRacune()
        Try
            Dim dt As DataTable = SelectResult("Select UreIre.Broj,UreIre.Datum,UreIre.DatumKnjizenja,UreIre.Iznos, UreIre.MT,UreIre.Godina,Adresar.NazivTvrtke as Partner " & _
                                               "from UreIre  " & _
                                               "inner join Adresar on Adresar.ID=UreIre.Partner  " & _
                                               "where UreIre.MT=" & cboMT.SelectedValue & " and UreIre.Godina=" & nudGodina.Value & " and UreIre.Ura=1 " & _
                                               "order by UreIre.Broj", Nothing, True)
            dgvRacuni.DataSource = dt
            ' Clearing the current cell leaves no row looking chosen. When more than one row is
            ' shown, the view scrolls so that the last row, the one with the highest Broj, is
            ' visible.
            dgvRacuni.CurrentCell = Nothing
            If dgvRacuni.RowCount > 1 Then dgvRacuni.FirstDisplayedScrollingRowIndex = dgvRacuni.RowCount - 1

        Catch ex As Exception
            ' Any failure shows a fixed message without the exception text, and the grid keeps its
            ' previous contents.
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5811, "GREŠKA PRI UČITAVANJU ULAZNIH RAČUNA"), ml_string(5812, "UNOS ULAZNIH RAČUNA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Same list as PrikaziSveUlRacune but also filtered by the selected supplier. Errors are
    ''' caught without any message and leave the grid as it was.
    ''' </summary>
    Private Sub PrikaziRacunePartnera()
        Try
            Dim dt As DataTable = SelectResult("Select UreIre.Broj,UreIre.Datum,UreIre.DatumKnjizenja,UreIre.Iznos, UreIre.MT,UreIre.Godina,Adresar.NazivTvrtke as Partner " & _
                                               "from UreIre  " & _
                                               "inner join Adresar on Adresar.ID=UreIre.Partner  " & _
                                               "where UreIre.MT=" & cboMT.SelectedValue & " and UreIre.Godina=" & nudGodina.Value & " and UreIre.Partner=" & cboDobavljac.SelectedValue & " and UreIre.Ura=1 " & _
                                               "order by UreIre.Broj", Nothing, True)
            dgvRacuni.DataSource = dt
            dgvRacuni.CurrentCell = Nothing
            If dgvRacuni.RowCount > 1 Then dgvRacuni.FirstDisplayedScrollingRowIndex = dgvRacuni.RowCount - 1

        Catch ex As Exception

        End Try

    End Sub

    Private Sub dgvRacuni_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRacuni.CellContentClick

    End Sub

    ''' <summary>
    ''' Loads the full database row behind the selected grid row, because the grid carries only a
    ''' few columns. It exits when the grid is empty or no whole row is selected.
    ''' </summary>
    Private Sub dgvRacuni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvRacuni.Click
        Try
            If dgvRacuni.RowCount = 0 OrElse dgvRacuni.SelectedRows.Count = 0 Then Exit Sub
            ' Disabling the number field keeps the loaded key fixed, and it also stops the field's
            ' GotFocus from replacing the number with a proposed one, since a disabled control
            ' cannot take focus.
            nudUlBroj.Enabled = False
            Dim dt As DataTable = Nothing
            ' The key values are read from the grid cells named MT, Godina and Broj and placed in
            ' the SQL text.
            dt = SelectResult("Select * from UreIre where Ura=1 and MT=" & dgvRacuni.SelectedRows(0).Cells("MT").Value & " and Godina =" & dgvRacuni.SelectedRows(0).Cells("Godina").Value & " and Broj=" & dgvRacuni.SelectedRows(0).Cells("Broj").Value, Nothing, True)
            ' The key controls are set first and the data fields after them, all without
            ' triggering ProvjeriPrikaz, which runs only when nudUlBroj loses focus.
            cboMT.SelectedValue = dt.Rows(0)("MT")
            nudGodina.Value = CDec(dt.Rows(0)("Godina"))
            nudUlBroj.Value = CDec(dt.Rows(0)("Broj"))
            cboDobavljac.SelectedValue = dt.Rows(0)("Partner")
            dtpDatumRacuna.Value = CDate(dt.Rows(0)("Datum"))
            dtpDatumDospijeca.Value = CDate(dt.Rows(0)("Dospijece"))
            txtBrojRacuna.Text = dt.Rows(0)("BrRacuna")
            txtNapomena.Text = dt.Rows(0)("Opis")
            nudIznosPoreza.Value = CDec(dt.Rows(0)("PDV"))
            nudBruttoIznos.Value = CDec(dt.Rows(0)("Iznos"))
            txtZiroRacun.Text = dt.Rows(0)("ZiroRn")
            txtPNB1.Text = dt.Rows(0)("PNB1")
            txtPNB2.Text = dt.Rows(0)("PNB2")
            dtpDatumKnjzenja.Value = CDate(dt.Rows(0)("DatumKnjizenja"))
            txtIDVanjski.Text = dt.Rows(0)("IDVanjski")
            ' Enables saving, which then takes the UPDATE branch as long as MT and the year are
            ' not changed.
            btnNoviUnos.Enabled = False
            btnSpremi.Enabled = True
        Catch ex As Exception
            Poruka("GREŠKA ! " & vbCrLf & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The Delete key removes the row that is selected in the grid, after a confirmation whose
    ''' default answer is No.
    ''' </summary>
    Private Sub dgvRacuni_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvRacuni.KeyDown
        Try
            If dgvRacuni.RowCount = 0 Then Exit Sub
            If e.KeyCode = Keys.Delete Then
                If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(5536, "BRISANJE RAČUNA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
                Dim cmd As New SqlClient.SqlCommand("", myConnection)
                ' The key comes from the selected grid row, not from the form fields, so whatever
                ' row is highlighted is the one that gets deleted.
                cmd.CommandText = "DELETE FROM UreIre where Ura=1 and MT=@MT and Godina=@Godina and Broj = @Broj"
                cmd.Parameters.AddWithValue("@MT", dgvRacuni.SelectedRows(0).Cells("MT").Value)
                cmd.Parameters.AddWithValue("@Godina", dgvRacuni.SelectedRows(0).Cells("Godina").Value)
                cmd.Parameters.AddWithValue("@Broj", dgvRacuni.SelectedRows(0).Cells("Broj").Value)
                cmd.ExecuteNonQuery()
                ' The list is refreshed, but the form fields keep showing the deleted row's
                ' values.
                PrikaziSveUlRacune()

            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5813, "GREŠKA PRI BRISANJU ODABRANOG ULAZNOG RAČUNA"), ml_string(5814, "ULAZNI RAČUNI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnRacuniPoPartneru_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRacuniPoPartneru.Click
        PrikaziRacunePartnera()
    End Sub

    ''' <summary>
    ''' InitializeComponent must run first so that the controls exist. The form then takes its back
    ''' colour from postavi_boje, and a MsgBoxLocalizer instance is assigned to a static Localizer
    ''' property, so it applies to that library's message boxes throughout the process.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
