' Maintains CjenikLoyality rules, which give a loyalty card at one MT either a discount amount
' (Popust with IznosPopusta) or a price list number (Cjenik with BrojCjenika), for an article
' (Odjel = 0) or an Odjel (Odjel = 1), the latter optionally with Gratis and nGratis. Grid loads
' the card's status and its rules for the chosen MT and sets grupa from the card's IsGrupa flag.
' Clicking a row runs Prikaz to copy it into the editors, and Brisi clears them. Save and delete
' handlers first act on the selected card, then, when grupa is True, repeat the change for every
' card whose GrupaID equals this card's LoyCardID. All writes are refused unless OvaBaza.IsGlavna
' is True, and each successful write ends with Brisi then Grid.
Imports DevExpress.XtraEditors

Public Class frmArtikliLoyality
    ''' <summary>
    ''' Mirrors the current card's IsGrupa flag as loaded by Grid, and is forced to False when Grid
    ''' fails; every save and delete handler reads it to decide whether to repeat the change on the
    ''' group's member cards.
    ''' </summary>
    Public grupa As Boolean = False

    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a shared DevExpress setting, so this assignment affects DevExpress
        ' editor texts across the application, not only this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub frmArtikliLoyality_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape works in two steps: with an article ID loaded it only clears the editors through
        ' Brisi; a second Escape, with nudIDArtikla back at 0, closes the form.
        If e.KeyCode = Keys.Escape Then
            If nudIDArtikla.Value <> 0 Then
                Brisi()
            ElseIf nudIDArtikla.Value = 0 Then
                Me.Close()
            End If
        End If
    End Sub

    Private Sub frmArtikliLoyality_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT where Aktivan=1 order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The default MT comes from a stored user setting; when the setting is missing the default
        ' "0" is used, so Val yields 0 and that value is assigned as the selection.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        ' Each card is shown as holder name followed by card number, while the card number alone
        ' is the value used in every query.
        cboKartice.DataSource = SelectResult("Select Kartica,NazivKorisnika+' '+ Kartica as NazivKorisnika from LoyalityCard order by NazivKorisnika", Nothing, True)
        cboKartice.DisplayMember = "NazivKorisnika"
        cboKartice.ValueMember = "Kartica"

        ' Index 0 corresponds to BrojCjenika 1, because saves write SelectedIndex + 1.
        cboCijena.SelectedIndex = 0
        ' Loads status and rules for whichever card and MT are selected once both combo boxes are
        ' bound.
        Grid()
    End Sub
    ''' <summary>
    ''' Returns the selected card number with each single quote doubled so it can sit inside a SQL
    ''' string literal; for example a value A'1 becomes A''1.
    ''' </summary>
    Private Function KarticaSql() As String
        Return Replace("" & cboKartice.SelectedValue, "'", "''")
    End Function

    ''' <summary>
    ''' Refreshes the status labels, grupa and the rules grid for the selected card and MT; every
    ''' save and delete calls it afterwards so the grid matches the database.
    ''' </summary>
    Public Sub Grid()
        Try
            ' Rows(0) requires the card to exist. If there is no card or no selection, this
            ' throws, and the Catch clears the grid and resets grupa.
            Dim dtaNeaktivan As DataTable = SelectResult("Select Aktivan, RazlogNeaktivnosti,IsGrupa from LoyalityCard where Kartica = '" & KarticaSql() & "'", Nothing, True)
            ' When Aktivan is set, one picture and the active text are shown; otherwise the other
            ' picture is shown and the label appends RazlogNeaktivnosti after a line break.
            If dtaNeaktivan.Rows(0)("Aktivan") = True Then
                picAktivan.Visible = True
                picNeaktivan.Visible = False
                lblRazlogNeaktivnosti.Text = ml_string(3408, "LOYALITY KARTICA JE AKTIVNA")
                lblRazlogNeaktivnosti.Visible = True
            Else
                picAktivan.Visible = False
                picNeaktivan.Visible = True
                lblRazlogNeaktivnosti.Text = ml_string(3409, "LOYALITY KARTICA NIJE AKTIVNA !") & vbCrLf & ml_string(3410, "Razlog: ") & dtaNeaktivan.Rows(0)("RazlogNeaktivnosti")
                lblRazlogNeaktivnosti.Visible = True
            End If
            grupa = dtaNeaktivan.Rows(0)("IsGrupa")


            ' The first half of the union returns article rules (Odjel = 0) named from Artikli
            ' through a left join, so a rule whose article is gone still appears with an empty
            ' name; the second half returns Odjel = 1 rules named from Odjeli through an inner
            ' join, so a rule whose Odjeli row is gone is not listed. Both names are aliased
            ' NazivArtikla, which Prikaz reads. cboMT.SelectedValue is inserted unquoted, so with
            ' no MT selected the SQL is malformed and the Catch empties the grid.
            Dim dta As DataTable = SelectResult(" Select IDArtikla, Naziv as NazivArtikla, Popust, IznosPopusta, Cjenik, BrojCjenika, CjenikLoyality.Odjel,Gratis,nGratis  from CjenikLoyality " & _
                                                " left join Artikli on CjenikLoyality.IDArtikla=Artikli.ID " & _
                                                " where MT = " & cboMT.SelectedValue & " and LoyalityKartica = '" & KarticaSql() & "'" & _
                                                " and CjenikLoyality.Odjel = 0 " & _
                                                " union all " & _
                                                " Select IDArtikla, Naziv as NazivArtikla, Popust, IznosPopusta, Cjenik, BrojCjenika, CjenikLoyality.Odjel,Gratis,nGratis " & _
                                                " from CjenikLoyality " & _
                                                " inner join Odjeli on CjenikLoyality.IDArtikla=Odjeli.ID " & _
                                                " where MT = " & cboMT.SelectedValue & " and LoyalityKartica = '" & KarticaSql() & "'" & _
                                                " and CjenikLoyality.Odjel = 1", Nothing, True)

            dgLoyality.DataSource = dta
            ' No row is left current after binding; the scroll then brings the last row into view,
            ' for example with 5 rows FirstDisplayedScrollingRowIndex becomes 4.
            dgLoyality.CurrentCell = Nothing
            If dgLoyality.RowCount > 1 Then dgLoyality.FirstDisplayedScrollingRowIndex = dgLoyality.RowCount - 1
        Catch ex As Exception
            ' Any failure, including a card with no LoyalityCard row, leaves an empty grid and
            ' grupa False, so later saves and deletes touch only the selected card.
            dgLoyality.DataSource = Nothing
            grupa = False
        End Try


    End Sub

    ''' <summary>
    ''' Saves one rule for the loaded article or Odjel as an upsert: it looks for a row with the
    ''' same MT, card, IDArtikla and Odjel, updates it if found and inserts otherwise, then
    ''' propagates to member cards when grupa is True.
    ''' </summary>
    Private Sub btnDodaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click

        If OvaBaza.IsGlavna = False Then Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!")) : Exit Sub

        ' The check passes when either value is nonzero, so an Odjel rule with IDArtikla 0 is
        ' accepted.
        If nudIDArtikla.Value = 0 And nudOdjel.Value = 0 Then Poruka(ml_string(3411, "ODABERITE ARTIKL / ODJEL !")) : Exit Sub

        Try
            Dim commandString As String = ""
            Dim cmd As SqlClient.SqlCommand
            Dim dtaProvjeraPostojanja As DataTable = Nothing
            ' The two queries differ only in the Odjel filter, which keeps an article rule and an
            ' Odjel rule with the same ID apart.
            If nudOdjel.Value = 0 Then
                dtaProvjeraPostojanja = SelectResult("Select * from CjenikLoyality where MT=" & cboMT.SelectedValue & " and LoyalityKartica='" & KarticaSql() & "' and IDArtikla=" & nudIDArtikla.Value & " and Odjel = 0", Nothing, True)
            Else
                dtaProvjeraPostojanja = SelectResult("Select * from CjenikLoyality where MT=" & cboMT.SelectedValue & " and LoyalityKartica='" & KarticaSql() & "' and IDArtikla=" & nudIDArtikla.Value & " and Odjel = 1", Nothing, True)
            End If


            If dtaProvjeraPostojanja.Rows.Count = 0 Then
                ' nudPopust.Value is turned into text in the current culture, so a comma decimal
                ' separator is replaced by a dot for SQL; for example 12,5 becomes 12.5.
                ' BrojCjenika is SelectedIndex + 1 (index 2 stores 3), and the member of the
                ' Popust/Cjenik pair that is not chosen is stored as 0. Gratis and nGratis are
                ' written only for Odjel rules; article rules always get 0 for both.
                commandString = "Insert into CjenikLoyality (MT,LoyalityKartica, IDArtikla,Popust,IznosPopusta,Cjenik,BrojCjenika, Odjel,Gratis,nGratis) values (" & cboMT.SelectedValue & ",@Kartica," & nudIDArtikla.Value & "," & IIf(rbPopust.Checked, 1, 0) & "," & IIf(rbPopust.Checked, Replace(nudPopust.Value, ",", "."), 0) & "," & IIf(rbCijena.Checked, 1, 0) & "," & IIf(rbCijena.Checked, cboCijena.SelectedIndex + 1, 0) & "," & If(nudOdjel.Value = 0, 0, 1) & "," & IIf(nudOdjel.Value = 1, IIf(chkGratis.Checked, 1, 0), 0) & "," & IIf(nudOdjel.Value = 1, nudnGratis.Value, 0) & ")"

            Else
                ' Only the value columns change; MT, card, IDArtikla and Odjel identify the row
                ' exactly as in the existence check.
                commandString = "UPDATE CjenikLoyality " & _
                           "set " & _
                          "Popust=" & IIf(rbPopust.Checked, 1, 0) & ", " & _
                          "IznosPopusta=" & IIf(rbPopust.Checked, Replace(nudPopust.Value, ",", "."), 0) & ", " & _
                          "Cjenik=" & IIf(rbCijena.Checked, 1, 0) & ", " & _
                          "BrojCjenika=" & IIf(rbCijena.Checked, cboCijena.SelectedIndex + 1, 0) & ", " & _
                          "Gratis=" & IIf(nudOdjel.Value = 1, IIf(chkGratis.Checked, 1, 0), 0) & ", " & _
                          "nGratis=" & IIf(nudOdjel.Value = 1, nudnGratis.Value, 0) & _
                          "where MT=" & cboMT.SelectedValue & " and LoyalityKartica=@Kartica and IDArtikla=" & nudIDArtikla.Value & " and Odjel = " & nudOdjel.Value
            End If
            cmd = New SqlClient.SqlCommand(commandString, myConnection)
            ' The card goes in as a parameter, and the same parameter stays attached to cmd for
            ' the group commands that reuse it below.
            cmd.Parameters.AddWithValue("@Kartica", "" & cboKartice.SelectedValue)

            cmd.ExecuteNonQuery()
            If grupa = True Then
                ' Removes this rule from every member card, meaning each LoyalityCard whose
                ' GrupaID equals the LoyCardID of the selected card, so the following insert
                ' cannot create duplicates and member cards lose any individual values for this
                ' rule.
                commandString = "Delete from CjenikLoyality where Odjel=" & If(nudOdjel.Value = 0, 0, 1) & " and IDArtikla=" & nudIDArtikla.Value & " and MT=" & cboMT.SelectedValue & " and LoyalityKartica in (select Kartica from LoyalityCard lc inner join (select LoyCardID from LoyalityCard where Kartica =@Kartica) lg on lc.GrupaID=lg.LoyCardID) "
                cmd.CommandText = commandString
                cmd.ExecuteNonQuery()



                ' Inserts one copy of the rule per member card through INSERT ... SELECT, with the
                ' same values written for the group card.
                commandString = "Insert into CjenikLoyality (MT,LoyalityKartica, IDArtikla,Popust,IznosPopusta,Cjenik,BrojCjenika,Odjel,Gratis,nGratis) " & _
                                "Select " & cboMT.SelectedValue & ",lc.Kartica," & nudIDArtikla.Value & "," & IIf(rbPopust.Checked, 1, 0) & "," & IIf(rbPopust.Checked, Replace(nudPopust.Value, ",", "."), 0) & "," & IIf(rbCijena.Checked, 1, 0) & "," & IIf(rbCijena.Checked, cboCijena.SelectedIndex + 1, 0) & "," & If(nudOdjel.Value = 0, 0, 1) & "," & IIf(nudOdjel.Value = 1, IIf(chkGratis.Checked, 1, 0), 0) & "," & IIf(nudOdjel.Value = 1, nudnGratis.Value, 0) & _
                                "from LoyalityCard lc inner join (select LoyCardID from LoyalityCard where Kartica =@Kartica) lg on lc.GrupaID=lg.LoyCardID"

                cmd.CommandText = commandString
                cmd.ExecuteNonQuery()
            End If
            ' Clears the editors before reloading so the next entry starts without an article
            ' loaded.
            Brisi()
            Grid()
        Catch ex As Exception
            Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Resets the article and Odjel selection and the Gratis fields, then returns focus to txtEAN
    ''' for the next entry; nudPopust, the radio buttons and cboCijena keep their values and carry
    ''' over to the next save.
    ''' </summary>
    Sub Brisi()
        nudOdjel.Value = 0
        nudIDArtikla.Value = 0
        lblNazivArtikla.Text = ""
        chkGratis.Checked = False
        nudnGratis.Value = 0
        txtEAN.Clear()
        txtEAN.Focus()
    End Sub

    Private Sub txtEAN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Copies the selected grid row into the editors, which the save and delete handlers then read
    ''' instead of the grid. A rule saved as a discount has BrojCjenika 0, giving SelectedIndex -1
    ''' and an empty cboCijena. Any exception, such as no selected row or a value outside a
    ''' NumericUpDown's range, is swallowed and leaves the editors partly filled.
    ''' </summary>
    Sub Prikaz()
        Try
            If dgLoyality.SelectedRows(0).Cells("Odjel").Value = True Then
                nudOdjel.Value = 1
            Else
                nudOdjel.Value = 0
            End If

            nudIDArtikla.Value = dgLoyality.SelectedRows(0).Cells("IDArtikla").Value
            lblNazivArtikla.Text = "" & dgLoyality.SelectedRows(0).Cells("NazivArtikla").Value


            nudPopust.Value = dgLoyality.SelectedRows(0).Cells("IznosPopusta").Value
            cboCijena.SelectedIndex = dgLoyality.SelectedRows(0).Cells("BrojCjenika").Value - 1
            If dgLoyality.SelectedRows(0).Cells("Popust").Value = True Then
                rbPopust.Checked = True
                rbCijena.Checked = False
            Else
                rbCijena.Checked = True
                rbPopust.Checked = False
            End If


            ' Gratis is set before nGratis because unchecking chkGratis zeroes nudnGratis; in this
            ' order the loaded count is kept.
            If dgLoyality.SelectedRows(0).Cells("Gratis").Value = True Then
                Me.chkGratis.Checked = True
            Else
                chkGratis.Checked = False
            End If
            nudnGratis.Value = dgLoyality.SelectedRows(0).Cells("nGratis").Value
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Click reloads the editors even when the clicked row was already current, a case in which
    ''' RowEnter is not raised.
    ''' </summary>
    Private Sub dgLoyality_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgLoyality.Click
        Prikaz()
    End Sub

    Private Sub rbCijena_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCijena.CheckedChanged
        ' Each handler clears the other option only when its own becomes checked, so both can stay
        ' unchecked; a save then stores 0 for both Popust and Cjenik.
        If rbCijena.Checked = True Then rbPopust.Checked = False
    End Sub

    Private Sub rbPopust_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPopust.CheckedChanged
        If rbPopust.Checked = True Then rbCijena.Checked = False
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Applies the current editor values as Odjel = 1 rules to each Odjel picked in frmFindOdjeli,
    ''' one upsert per ID, with group propagation per ID as in btnDodaj. Unlike btnDodaj, Gratis and
    ''' nGratis are always taken from the controls.
    ''' </summary>
    Private Sub btnOdjel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdjel.Click

        If OvaBaza.IsGlavna = False Then Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!")) : Exit Sub

        Dim adIDs = frmFindOdjeli.FindOdjeli

        ' FindOdjeli returns the IDs as one comma-separated string; for "3,7" the loop below runs
        ' twice, with "3" and "7". An empty result splits into a single empty element, which ends
        ' the handler.
        Dim ar = Split(adIDs, ",")

        If ar(0) = "" Then Exit Sub

        Dim commandString As String = ""
        ' One command object carries the @Kartica parameter for every statement in the loop; only
        ' CommandText changes.
        Dim cmd As New SqlClient.SqlCommand(commandString, myConnection)
        cmd.Parameters.AddWithValue("@Kartica", "" & cboKartice.SelectedValue)
        Dim dtaProvjeraPostojanja As DataTable = Nothing
        Try


            For i = 0 To UBound(ar)
                ' Each ID string goes into the SQL exactly as returned by the picker.
                dtaProvjeraPostojanja = SelectResult("Select * from CjenikLoyality where MT=" & cboMT.SelectedValue & " and LoyalityKartica='" & KarticaSql() & "' and Odjel = 1 and IDArtikla = " & ar(i), Nothing, True)
                If dtaProvjeraPostojanja.Rows.Count = 0 Then
                    commandString = "Insert into CjenikLoyality (MT,LoyalityKartica, IDArtikla,Popust,IznosPopusta,Cjenik,BrojCjenika,Odjel,Gratis,nGratis) values (" & cboMT.SelectedValue & ",@Kartica," & ar(i) & "," & IIf(rbPopust.Checked, 1, 0) & "," & IIf(rbPopust.Checked, Replace(nudPopust.Value, ",", "."), 0) & "," & IIf(rbCijena.Checked, 1, 0) & "," & IIf(rbCijena.Checked, cboCijena.SelectedIndex + 1, 0) & ",1," & IIf(chkGratis.Checked, 1, 0) & "," & nudnGratis.Value & ")"
                Else
                    commandString = "UPDATE CjenikLoyality " & _
                               "set " & _
                              "Popust=" & IIf(rbPopust.Checked, 1, 0) & ", " & _
                              "IznosPopusta=" & IIf(rbPopust.Checked, Replace(nudPopust.Value, ",", "."), 0) & ", " & _
                              "Cjenik=" & IIf(rbCijena.Checked, 1, 0) & ", " & _
                              "BrojCjenika=" & IIf(rbCijena.Checked, cboCijena.SelectedIndex + 1, 0) & ", " & _
                              "Gratis=" & IIf(chkGratis.Checked, 1, 0) & ", " & _
                              "nGratis=" & nudnGratis.Value & _
                              "where MT=" & cboMT.SelectedValue & " and LoyalityKartica=@Kartica and IDArtikla=" & ar(i) & " and Odjel = 1"
                End If
                cmd.CommandText = commandString : cmd.ExecuteNonQuery()
                If grupa = True Then
                    commandString = "Delete from CjenikLoyality where Odjel=1 and IDArtikla=" & ar(i) & " and MT=" & cboMT.SelectedValue & " and LoyalityKartica in (select Kartica from LoyalityCard lc inner join (select LoyCardID from LoyalityCard where Kartica =@Kartica) lg on lc.GrupaID=lg.LoyCardID) "
                    cmd.CommandText = commandString
                    cmd.ExecuteNonQuery()

                    commandString = "Insert into CjenikLoyality (MT,LoyalityKartica, IDArtikla,Popust,IznosPopusta,Cjenik,BrojCjenika,Odjel,Gratis,nGratis) " & _
                                        "Select " & cboMT.SelectedValue & ",lc.Kartica," & ar(i) & "," & IIf(rbPopust.Checked, 1, 0) & "," & IIf(rbPopust.Checked, Replace(nudPopust.Value, ",", "."), 0) & "," & IIf(rbCijena.Checked, 1, 0) & "," & IIf(rbCijena.Checked, cboCijena.SelectedIndex + 1, 0) & ",1," & IIf(chkGratis.Checked, 1, 0) & "," & nudnGratis.Value & _
                                        "from LoyalityCard lc inner join (select LoyCardID from LoyalityCard where Kartica =@Kartica) lg on lc.GrupaID=lg.LoyCardID"


                    cmd.CommandText = commandString : cmd.ExecuteNonQuery()
                End If
            Next
            Brisi()
            Grid()
            poruka_radim(True, "", "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try

    End Sub

    Private Sub cboKartice_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboKartice.GotFocus

    End Sub

    Private Sub cboKartice_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboKartice.KeyDown
        ' Enter is turned into Tab so the operator can move through the fields with Enter; the
        ' other KeyDown handlers below follow the same pattern.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub cboKartice_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboKartice.LostFocus

    End Sub

    ''' <summary>
    ''' Changing the card reloads the grid and grupa at once, so a following save uses the new
    ''' card's group flag.
    ''' </summary>
    Private Sub cboKartice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboKartice.SelectedIndexChanged
        Grid()
    End Sub

    ''' <summary>
    ''' Deletes the rule identified by the editors (nudIDArtikla, nudOdjel) rather than by reading
    ''' the grid, so it relies on Prikaz having loaded the row; member cards lose the same rule when
    ''' grupa is True.
    ''' </summary>
    Private Sub btnBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisi.Click

        If OvaBaza.IsGlavna = False Then Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!")) : Exit Sub

        If dgLoyality.RowCount = 0 Then Exit Sub
        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3412, "BRISANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        Try
            Dim commandString As String = "Delete from CjenikLoyality where IDArtikla=" & nudIDArtikla.Value & " and MT=" & cboMT.SelectedValue & " and LoyalityKartica =@Kartica and Odjel = " & nudOdjel.Value
            Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(commandString, myConnection)
            cmd.Parameters.AddWithValue("@Kartica", "" & cboKartice.SelectedValue)
            cmd.ExecuteNonQuery()

            If grupa = True Then

                commandString = "Delete from CjenikLoyality where IDArtikla=" & nudIDArtikla.Value & " and MT=" & cboMT.SelectedValue & " and Odjel = " & nudOdjel.Value & " and LoyalityKartica in (select Kartica from LoyalityCard lc inner join (select LoyCardID from LoyalityCard where Kartica =@Kartica) lg on lc.GrupaID=lg.LoyCardID) "
                cmd.CommandText = commandString
                cmd.ExecuteNonQuery()
            End If
            Brisi()
            Grid()

        Catch ex As Exception
            ' Unlike the save handlers, this error message omits the exception text.
            XtraMessageBox.Show(ml_string(3413, "Greška pri brisanju"), ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub txtEAN_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEAN.GotFocus
        ' Selecting all text on focus lets a new scan or typed code replace the previous EAN.
        Me.txtEAN.Select(0, Len(Me.txtEAN.Text))
    End Sub

    Private Sub txtEAN_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        ' Enter with text looks the code up in EAN; Enter on an empty box opens the frmFindPLU
        ' picker instead. Either way a found ID goes through PostaviArtikl, which fills the name
        ' and moves focus on.
        If e.KeyCode = Keys.Enter Then
            lblNazivArtikla.Text = ""
            If txtEAN.Text <> "" Then
                Try
                    Dim dta As DataTable = SelectResult("Select * from EAN where EAN='" & Replace(txtEAN.Text, "'", "''") & "'", Nothing, True)
                    ' An unknown code leaves nudIDArtikla unchanged, while the name label has
                    ' already been blanked above.
                    If dta.Rows.Count = 0 Then dta = Nothing : Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!")) : Exit Sub
                    nudIDArtikla.Value = dta.Rows(0)("IDArtikla")
                    PostaviArtikl(nudIDArtikla.Value)
                Catch ex As Exception
                    Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
                End Try
            Else

                frmFindPLU.nud0.Value = 0
                frmFindPLU.nud1.Value = 1
                frmFindPLU.nud2.Value = 4
                frmFindPLU.nud3.Value = 9
                frmFindPLU.nud4.Value = 999
                frmFindPLU.nud5.Value = 999

                nudIDArtikla.Value = frmFindPLU.FindPLU(0, 1, 4, 0, 9, 999, 999, 0, False, 999, Nothing)
                ' A result of 0 ends the handler with the name label still blank.
                If nudIDArtikla.Value = 0 Then Exit Sub
                PostaviArtikl(nudIDArtikla.Value)

            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows the article name and its EAN. Both queries use nudIDArtikla.Value, which each caller
    ''' sets to the ID it passes. If no Artikli row exists, Rows(0) throws and the error is shown.
    ''' </summary>
    Private Sub PostaviArtikl(ByVal ID As Int64)
        Try
            Dim dta As DataTable = SelectResult("Select Naziv From Artikli where ID=" & nudIDArtikla.Value, Nothing, True)
            lblNazivArtikla.Text = dta.Rows(0)("Naziv")

            Dim bGlavniEan As Boolean = False
            Dim dtaEAN As DataTable = SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value, Nothing, True)
            If dtaEAN.Rows.Count > 0 Then
                ' Prefers the EAN marked GlavniEAN, else the first EAN row: for rows A (not main)
                ' and B (main), B is shown; for A and C, neither main, A is shown. With no EAN
                ' rows txtEAN keeps its current text.
                For i = 0 To dtaEAN.Rows.Count - 1
                    If dtaEAN.Rows(i)("GlavniEAN") = True Then
                        txtEAN.Text = dtaEAN.Rows(i)("EAN")
                        bGlavniEan = True
                        Exit For
                    Else : bGlavniEan = False
                    End If
                Next
                If bGlavniEan = False Then
                    txtEAN.Text = dtaEAN.Rows(0)("EAN")
                End If
            End If
            ' Sending Tab moves focus past txtEAN to the next control once the article is set.
            SendKeys.Send(vbTab)
            dtaEAN = Nothing

            dta = Nothing

        Catch ex As Exception
            Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try
    End Sub

    Private Sub txtEAN_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEAN.LostFocus

    End Sub

    Private Sub txtEAN_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged

    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus

    End Sub

    Private Sub cboMT_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus

    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    Private Sub cboCijena_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCijena.GotFocus

    End Sub

    Private Sub cboCijena_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboCijena.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub cboCijena_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCijena.LostFocus

    End Sub

    Private Sub cboCijena_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCijena.SelectedIndexChanged

    End Sub

    Private Sub nudPopust_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudPopust.GotFocus
        ' Selects the whole spin-box text on focus so typing replaces the value.
        Me.nudPopust.Select(0, Len(Me.nudPopust.Text))
    End Sub

    Private Sub nudPopust_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudPopust.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub nudPopust_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudPopust.LostFocus

    End Sub

    Private Sub nudPopust_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudPopust.ValueChanged

    End Sub

    Private Sub rbPopust_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbPopust.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub rbCijena_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbCijena.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub dgLoyality_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgLoyality.CellContentClick

    End Sub

    Private Sub dgLoyality_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgLoyality.KeyDown

        ' On a non-main database only Delete is blocked with a message; other keys fall through to
        ' the checks below, which act on Delete alone.
        If e.KeyCode = Keys.Delete AndAlso OvaBaza.IsGlavna = False Then Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!")) : Exit Sub

        If Me.dgLoyality.RowCount = 0 Then Exit Sub
        If e.KeyCode = Keys.Delete Then
            If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3412, "BRISANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
            Try
                ' As in btnBrisi, the Odjel filter keeps an article rule and a department rule
                ' sharing this ID apart.
                Dim commandString As String = "Delete from CjenikLoyality where IDArtikla=" & nudIDArtikla.Value & " and MT=" & cboMT.SelectedValue & " and LoyalityKartica =@Kartica and Odjel = " & nudOdjel.Value
                Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(commandString, myConnection)
                cmd.Parameters.AddWithValue("@Kartica", "" & cboKartice.SelectedValue)
                cmd.ExecuteNonQuery()

                If grupa = True Then


                    commandString = "Delete from CjenikLoyality where IDArtikla=" & nudIDArtikla.Value & " and MT=" & cboMT.SelectedValue & " and Odjel = " & nudOdjel.Value & " and LoyalityKartica in (select Kartica from LoyalityCard lc inner join (select LoyCardID from LoyalityCard where Kartica =@Kartica) lg on lc.GrupaID=lg.LoyCardID) "
                    cmd.CommandText = commandString
                    cmd.ExecuteNonQuery()
                End If
                Brisi()
                Grid()
            Catch ex As Exception
                XtraMessageBox.Show(ml_string(3414, "GREŠKA PRI BRISANJU") & vbCrLf & ex.Message, ml_string(3382, "GREŠKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub dgLoyality_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgLoyality.RowEnter
        Prikaz()
    End Sub

    ''' <summary>
    ''' Removes every rule, article and Odjel alike, for the selected card at the selected MT; when
    ''' grupa is True, member cards lose all their rules at that MT as well.
    ''' </summary>
    Private Sub btnBrisiSve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisiSve.Click


        If OvaBaza.IsGlavna = False Then Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!")) : Exit Sub

        If dgLoyality.RowCount = 0 Then Exit Sub
        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3415, "BRISANJE SVIH PODATAKA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        Try
            Dim commandString As String = "Delete from CjenikLoyality where MT=" & cboMT.SelectedValue & " and LoyalityKartica =@Kartica"
            Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(commandString, myConnection)
            cmd.Parameters.AddWithValue("@Kartica", "" & cboKartice.SelectedValue)
            cmd.ExecuteNonQuery()
            If grupa = True Then
                commandString = "Delete from CjenikLoyality where  MT=" & cboMT.SelectedValue & " and LoyalityKartica in (select Kartica from LoyalityCard lc inner join (select LoyCardID from LoyalityCard where Kartica =@Kartica) lg on lc.GrupaID=lg.LoyCardID) "
                cmd.CommandText = commandString
                cmd.ExecuteNonQuery()
            End If
            Brisi()
            Grid()
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3416, "GREŠKA PRI BRISANJU SVIH PODATAKA") & vbCrLf & ex.Message, ml_string(3382, "GREŠKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub nudnGratis_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudnGratis.GotFocus
        Me.nudnGratis.Select(0, Len(Me.nudnGratis.Text))
    End Sub

    Private Sub nudnGratis_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudnGratis.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub nudnGratis_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudnGratis.LostFocus

    End Sub

    Private Sub nudnGratis_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudnGratis.ValueChanged

    End Sub

    Private Sub chkGratis_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGratis.CheckedChanged
        ' Clearing Gratis zeroes the count, so btnOdjel, which writes nudnGratis as is, stores 0
        ' for an unchecked Gratis unless the count is raised again afterwards.
        If Not chkGratis.Checked Then nudnGratis.Value = 0
    End Sub

    Private Sub chkGratis_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkGratis.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    ''' <summary>
    ''' This is the way to reload after picking another MT, since cboMT_SelectedIndexChanged does
    ''' nothing.
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Me.Grid()
    End Sub
End Class
