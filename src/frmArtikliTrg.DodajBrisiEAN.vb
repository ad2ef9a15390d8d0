' Event handlers for an article form that move focus on Enter, load an article when a grid row is
' picked or a barcode is typed, delete articles, add and delete EAN barcodes, and assign
' identifiers to the loaded article. Reads go through SelectResult, and writes go through
' SqlCommand objects on the shared myConnection. Every write path first checks OvaBaza.IsGlavna.
' The article, EAN-delete and EAN-add paths then also check DozvolaOK, in that order, before
' touching the database. The loaded article's ID lives in nudIDArtikla, and the EAN, delete and
' identifier handlers all read it. After an EAN change the form reloads the article with
' PrikaziArtikl and then runs btnSpremi_Click, so the save handler sees the refreshed state.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Partial Public Class frmArtikliTrg
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Empty handlers like this one only keep their Handles binding; they change nothing.
    ''' </summary>
    Private Sub txtNazivKasa_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtNazivKasa.TextChanged

    End Sub

    Private Sub cboJMJ_GotFocus(sender As Object, e As System.EventArgs) Handles cboJMJ.GotFocus

    End Sub

    ''' <summary>
    ''' Enter is turned into a Tab keystroke through SendKeys, so the user moves to the next control
    ''' in tab order; the same one-line pattern repeats for the other controls below.
    ''' </summary>
    Private Sub cboJMJ_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cboJMJ.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub

    Private Sub cboJMJ_LostFocus(sender As Object, e As System.EventArgs) Handles cboJMJ.LostFocus

    End Sub

    Private Sub cboJMJ_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboJMJ.SelectedIndexChanged

    End Sub

    Private Sub nudKalo_GotFocus(sender As Object, e As System.EventArgs) Handles nudKalo.GotFocus
        ' Selecting from 0 for the full text length highlights the whole value on focus, so typing
        ' replaces it instead of appending to it.
        nudKalo.Select(0, Len(nudKalo.Text))
    End Sub

    Private Sub nudKalo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles nudKalo.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub

    Private Sub nudKalo_LostFocus(sender As Object, e As System.EventArgs) Handles nudKalo.LostFocus

    End Sub

    Private Sub nudKalo_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudKalo.ValueChanged

    End Sub

    Private Sub cboOdjel_GotFocus(sender As Object, e As System.EventArgs) Handles cboOdjel.GotFocus

    End Sub

    Private Sub cboOdjel_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cboOdjel.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub

    Private Sub cboOdjel_LostFocus(sender As Object, e As System.EventArgs) Handles cboOdjel.LostFocus

    End Sub

    Private Sub cboOdjel_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboOdjel.SelectedIndexChanged

    End Sub

    Private Sub nudAmbalaza_GotFocus(sender As Object, e As System.EventArgs) Handles nudAmbalaza.GotFocus
        nudAmbalaza.Select(0, Len(nudAmbalaza.Text))
    End Sub

    Private Sub nudAmbalaza_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles nudAmbalaza.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub

    Private Sub nudAmbalaza_LostFocus(sender As Object, e As System.EventArgs) Handles nudAmbalaza.LostFocus

    End Sub

    Private Sub nudAmbalaza_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudAmbalaza.ValueChanged

    End Sub

    Private Sub cboPorez_GotFocus(sender As Object, e As System.EventArgs) Handles cboPorez.GotFocus

    End Sub

    Private Sub cboPorez_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cboPorez.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub

    Private Sub cboPorez_LostFocus(sender As Object, e As System.EventArgs) Handles cboPorez.LostFocus

    End Sub

    Private Sub rbRoba_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles rbRoba.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub

    Private Sub rbUsluga_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbUsluga.CheckedChanged

    End Sub

    Private Sub rbUsluga_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles rbUsluga.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub

    Private Sub rbAmbPET_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbAmbPET.CheckedChanged

    End Sub

    Private Sub rbAmbPET_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles rbAmbPET.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub

    Private Sub rbAmbSTAKLO_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbAmbSTAKLO.CheckedChanged

    End Sub

    Private Sub rbAmbSTAKLO_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles rbAmbSTAKLO.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub

    Private Sub rbAmbALFE_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbAmbALFE.CheckedChanged

    End Sub

    Private Sub rbAmbALFE_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles rbAmbALFE.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub

    Private Sub rbAktivanDA_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles rbAktivanDA.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub

    Private Sub rbAktivanNE_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles rbAktivanNE.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub

    Private Sub dgArtikli_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgArtikli.CellContentClick

    End Sub

    ''' <summary>
    ''' Loads the article whose ID sits in the "ID" cell of the first selected row.
    ''' </summary>
    Private Sub dgArtikli_SelectionChanged(sender As System.Object, e As System.EventArgs) Handles dgArtikli.SelectionChanged
        Try
            ' If rows exist but none is selected, SelectedRows(0) throws, and the two Enabled
            ' lines after it are skipped. With no rows at all, nothing loads, but both buttons are
            ' still enabled.
            If dgArtikli.Rows.Count > 0 Then PrikaziArtikl(Convert.ToInt64(dgArtikli.SelectedRows(0).Cells("ID").Value))
            btnSpremi.Enabled = True
            btnBrisi.Enabled = True
        Catch ex As Exception
            ' The error is shown only when a row is actually selected, so the exception from an
            ' empty selection, as during a rebind, passes silently.
            If dgArtikli.SelectedRows.Count > 0 Then XtraMessageBox.Show(ml_string(3435, "Greška !!!") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the article whose ID is in nudIDArtikla, needing permission 321, then reloads the
    ''' list and clears the form.
    ''' </summary>
    Private Sub btnBrisi_Click(sender As System.Object, e As System.EventArgs) Handles btnBrisi.Click
        If Not OvaBaza.IsGlavna Then Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!")) : Exit Sub

        If Not DozvolaOK(321, gUserID, True) Then Exit Sub

        lblIDArtikla.Text = ""
        BrisanjeArtikli(CLng(nudIDArtikla.Value))
        ' Clearing the current cell before swapping the DataSource drops the old selection; a
        ' SelectionChanged raised meanwhile finds no selected row and shows no message.
        dgArtikli.CurrentCell = Nothing
        ' The reloaded list keeps only articles with Vrsta 1 or Vrsta of 9 and above, sorted by
        ' name, with Sifra shown under the header 'Šifra'.
        dgArtikli.DataSource = SelectResult("Select ID,Naziv,Sifra as 'Šifra' from Artikli where (Vrsta >= 9 or Vrsta = 1)  order by Naziv", Nothing, True)
        Grid()
        Prazni()
        txtSifraBarcode.Clear()
    End Sub

    ''' <summary>
    ''' Only index 1 is acted on. The event is never cancelled, so the tab change itself always goes
    ''' ahead.
    ''' </summary>
    Private Sub TabControl1_Selecting(sender As Object, e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabControl1.Selecting
        Dim tab As Integer = TabControl1.SelectedIndex
        Select Case tab
            Case 1 '================================ tab 1
                ' With an article loaded (ID not 0), its code and name are copied into the tab 1
                ' fields and the cursor goes to the EAN box.
                If nudIDArtikla.Value <> 0 Then
                    txtSifra_Barcode1.Text = txtSifraBarcode.Text
                    txtNaziv1.Text = txtNazivArtikla.Text
                    TabControl1.SelectedIndex = 1
                    txtEAN.Focus()
                Else
                    ' With no article loaded, the save handler runs first, but only when the
                    ' registry setting Aplikacija is "0" or "2". A missing setting reads as "1",
                    ' so nothing is saved.
                    If GetSetting("Bratenex", "OM", "Aplikacija", "1") = "0" Or GetSetting("Bratenex", "OM", "Aplikacija", "1") = "2" Then btnSpremi_Click(sender, e)
                    Exit Sub
                End If

        End Select
    End Sub

    ''' <summary>
    ''' The method name differs from the control; the Handles clause binds it, like its two
    ''' siblings, to txtSifraBarcode.
    ''' </summary>
    Private Sub txtBarcodeGlavni_GotFocus(sender As Object, e As System.EventArgs) Handles txtSifraBarcode.GotFocus
        txtSifraBarcode.Select(0, Len(txtSifraBarcode.Text))
    End Sub

    Private Sub txtBarcodeGlavni_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSifraBarcode.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub

    ''' <summary>
    ''' Looks up a typed or scanned barcode in the Ean table when the box loses focus, and loads the
    ''' article that owns it.
    ''' </summary>
    Private Sub txtBarcodeGlavni_LostFocus(sender As Object, e As System.EventArgs) Handles txtSifraBarcode.LostFocus
        Try
            If txtSifraBarcode.Text <> "" Then

                ' The barcode is trimmed before the lookup, so stray spaces from a scanner or from
                ' typing do not stop a match.
                Dim sBarcode As String = Trim(txtSifraBarcode.Text)
                Dim mln As Long
                Dim dtEAN As DataTable = Nothing
                Try
                    ' Apostrophes are doubled so the value stays inside the SQL literal; for
                    ' example O'K becomes 'O''K'.
                    Dim sCommand As String = "SELECT IDArtikla, Ean from Ean where Ean = '" & Replace(sBarcode, "'", "''") & "'"
                    dtEAN = SelectResult(sCommand, Nothing, True)
                    ' The form is cleared before the result is checked, so an unknown barcode
                    ' leaves the form empty instead of showing the previous article.
                    Prazni()
                    If dtEAN.Rows.Count = 0 Then
                        dtEAN = Nothing
                        Exit Sub
                    End If
                    ' If several rows match, only the first row's article is loaded.
                    mln = CLng(dtEAN.Rows(0)("IDArtikla"))
                    PrikaziArtikl(mln)
                    dtEAN = Nothing
                    sCommand = Nothing
                Catch ex As Exception
                    ' mln is still 0 if the failure came before it was set; for example, a failing
                    ' load of article 42 ends the message with "42 !".
                    Poruka(ml_string(3448, "GREŠKA PRI UČITAVANJU PODATAKA ZA ARTIKL ") & mln & " !")
                End Try
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the EAN selected in dgEAN from the loaded article. If that leaves the article with
    ''' no main EAN, another one is promoted. The result is then saved.
    ''' </summary>
    Private Sub btnBrisiEAN_Click(sender As System.Object, e As System.EventArgs) Handles btnBrisiEAN.Click

        If Not OvaBaza.IsGlavna Then Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!")) : Exit Sub

        ' An article ID of 0 needs permission 20, and an existing article needs 21; the add
        ' handler below uses the same rule.
        If nudIDArtikla.Value = 0 Then
            If Not DozvolaOK(20, gUserID, True) Then Exit Sub
        Else
            If Not DozvolaOK(21, gUserID, True) Then Exit Sub
        End If

        Dim postoji As Boolean = False
        ' The loop only checks that some row is selected; the value actually deleted comes from
        ' SelectedRows(0).
        For i As Integer = 0 To dgEAN.RowCount - 1
            If dgEAN.Rows(i).Selected = True Then
                postoji = True
                Exit For
            End If
        Next
        If postoji = False Then
            Poruka(ml_string(3449, "ODABERITE EAN"))
            Exit Sub
        End If

        Dim odgovor As Boolean = True
        ' odgovor becomes True when the user answers No, so True here means cancel.
        odgovor = (XtraMessageBox.Show(ml_string(3450, "Jeste li sigurni"), ml_string(3451, "Brisanje EAN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No)

        If odgovor = True Then Exit Sub

        Try
            Dim CommandText As String = ""
            ' The delete matches both article ID and EAN text, so an equal EAN belonging to
            ' another article is left alone.
            Dim myCommand As New SqlCommand("DELETE FROM EAN WHERE IDARTIKLA=" & nudIDArtikla.Value & " AND EAN='" & Replace(Convert.ToString(dgEAN.SelectedRows(0).Cells("EAN").Value), "'", "''") & "'", myConnection)
            myCommand.ExecuteNonQuery()
            PrikaziArtikl(CLng(nudIDArtikla.Value))

            ' When the Orderman registry setting is "1", every Orderman row is flagged with
            ' PotrebanInit=1 after the change, reusing the same command object.
            If GetSetting("Bratenex", "OM", "Orderman", "0") = "1" Then
                CommandText = "UPDATE Orderman SET PotrebanInit=1"
                myCommand.CommandText = CommandText
                myCommand.ExecuteNonQuery()
            End If

            Dim barcodeGlavni As Boolean = False

            ' PrikaziArtikl has already run, so the promotion below is written after the display
            ' was refreshed.
            Dim dtEANi As DataTable = SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value, Nothing, True)
            If dtEANi.Rows.Count > 0 Then
                For li As Integer = 0 To dtEANi.Rows.Count - 1
                    If dtEANi.Rows(li)("GlavniEAN") = True Then
                        barcodeGlavni = True
                        Exit For
                    End If
                Next
                ' Example: the article had A (main) and B. Deleting A leaves only B with no main
                ' flag, so B, the first remaining row returned, is promoted. If no EANs remain,
                ' nothing is promoted.
                If barcodeGlavni = False Then ' OVO JE U SLUČAJU DA JE OBRISAN BARKOD KOJI JE BIO ŠIFRA ARTIKLA !!!!!
                    CommandText = "UPDATE EAN SET GlavniEAN=1 where IDArtikla=" & nudIDArtikla.Value & " and EAN='" & Replace(Convert.ToString(dtEANi.Rows(0)("EAN")), "'", "''") & "'"
                    myCommand.CommandText = CommandText
                    myCommand.ExecuteNonQuery()
                End If
            End If

            btnSpremi_Click(sender, e)

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3453, "GREŠKA !!!") & vbNewLine & ex.Message, ml_string(3451, "Brisanje EAN"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the EAN typed in txtEAN to the loaded article after a confirmation and two uniqueness
    ''' checks, then refreshes and saves.
    ''' </summary>
    Private Sub btnDodajEAN_Click(sender As System.Object, e As System.EventArgs) Handles btnDodajEAN.Click
        If Not OvaBaza.IsGlavna Then Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!")) : Exit Sub

        If nudIDArtikla.Value = 0 Then
            If Not DozvolaOK(20, gUserID, True) Then Exit Sub
        Else
            If Not DozvolaOK(21, gUserID, True) Then Exit Sub
        End If

        ' Empty input returns without a message. Unlike the barcode lookup, the text is not
        ' trimmed anywhere in this handler.
        If Len(txtEAN.Text) = 0 Then
            Exit Sub
        End If

        Dim CommandText As String = ""
        ' One command object is created with empty text and reused for the insert and the Orderman
        ' update.
        Dim myCommand As New SqlCommand(CommandText, myConnection)

        If XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(3454, "Dodavanje šifre/EAN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        Try
            Dim dtEANa As New DataTable
            dtEANa = SelectResult("select * from EAN where EAN='" & Replace(txtEAN.Text, "'", "''") & "'", Nothing, True)
            ' The EAN must not already exist for any article. The message shows the IDArtikla of
            ' the first owner found, and the text is selected for correction.
            If dtEANa.Rows.Count > 0 Then
                XtraMessageBox.Show(ml_string(3435, "Greška !!!") & vbNewLine & ml_string(3438, "Šifra / EAN već postoji u bazi !!!") & vbNewLine & ml_string(3439, "(ID artikla: ") & dtEANa.Rows(0)("IDArtikla") & ")")
                dtEANa = Nothing
                txtEAN.Select(0, Len(txtEAN.Text))
                txtEAN.Focus()
                Exit Sub
            End If
            Dim dtEANzbirniBarkodovi As New DataTable
            ' The EAN must also be absent from the ZbirniEAN column of EANZbirni; the same refocus
            ' follows.
            dtEANzbirniBarkodovi = SelectResult("select * from EANZbirni where ZbirniEAN='" & Replace(txtEAN.Text, "'", "''") & "'", Nothing, True)
            If dtEANzbirniBarkodovi.Rows.Count > 0 Then
                XtraMessageBox.Show(ml_string(3435, "Greška !!!") & vbNewLine & ml_string(3455, "Šifra / EAN već postoji u bazi zbirnih barcodova !!!"))
                dtEANzbirniBarkodovi = Nothing
                txtEAN.Select(0, Len(txtEAN.Text))
                txtEAN.Focus()
                Exit Sub
            End If
            ' dodajGlavni becomes True when the article already has a main EAN.
            Dim dodajGlavni As Boolean = False
            dtEANa = SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value, Nothing, True)
            If dtEANa.Rows.Count > 0 Then
                For li As Integer = 0 To dtEANa.Rows.Count - 1
                    If dtEANa.Rows(li)("GlavniEAN") = True Then
                        dodajGlavni = True
                        Exit For
                    End If
                Next
            End If

            ' The new row is main only when no main EAN existed. A first EAN for an article gets
            ' GlavniEAN 1, and each later one gets 0.
            CommandText = "Insert into EAN (IDArtikla, EAN, GlavniEAN) Values (" & nudIDArtikla.Value & ",'" & Replace(txtEAN.Text, "'", "''") & "'," & IIf(dodajGlavni, 0, 1) & ")"
            myCommand.CommandText = CommandText
            myCommand.ExecuteNonQuery()

            If GetSetting("Bratenex", "OM", "Orderman", "0") = "1" Then
                CommandText = "UPDATE Orderman SET PotrebanInit=1"
                myCommand.CommandText = CommandText
                myCommand.ExecuteNonQuery()
            End If

            PrikaziArtikl(CLng(nudIDArtikla.Value))
            btnSpremi_Click(sender, e)
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3435, "Greška !!!") & vbNewLine & ex.Message, ml_string(3456, "Dodavanje EAN"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub txtEAN_KeyDown1(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        ' Enter in the EAN box runs the add directly instead of tabbing on.
        If e.KeyCode = Keys.Enter Then btnDodajEAN_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Choosing DA enables the scale code and direct key fields; choosing NE (below) disables them.
    ''' </summary>
    Private Sub rbNaVaguDA_Click(sender As Object, e As System.EventArgs) Handles rbNaVaguDA.Click
        ' These handlers run on Click, so setting Checked from code does not change the Enabled
        ' states; the form's loading code must set them itself.
        If rbNaVaguDA.Checked = True Then
            nudSifraNaVagi.Enabled = True
            nudDirTipka.Enabled = True
        End If
    End Sub

    Private Sub rbNaVaguDA_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles rbNaVaguDA.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub

    Private Sub rbNaVaguNE_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbNaVaguNE.CheckedChanged

    End Sub

    Private Sub rbNaVaguNE_Click(sender As Object, e As System.EventArgs) Handles rbNaVaguNE.Click
        If rbNaVaguNE.Checked = True Then
            nudSifraNaVagi.Enabled = False
            nudDirTipka.Enabled = False
        End If
    End Sub

    Private Sub rbNaVaguNE_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles rbNaVaguNE.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub


    Private Sub txtTraziSifraBarcode_LostFocus(sender As Object, e As System.EventArgs) Handles txtTraziSifraBarcode.LostFocus

    End Sub

    Private Sub txtTraziSifraBarcode_TextChanged(sender As Object, e As System.EventArgs) Handles txtTraziSifraBarcode.TextChanged

    End Sub

    Private Sub nudSifraNaVagi_GotFocus(sender As Object, e As System.EventArgs) Handles nudSifraNaVagi.GotFocus
        nudSifraNaVagi.Select(0, Len(nudSifraNaVagi.Text))
    End Sub

    Private Sub nudSifraNaVagi_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles nudSifraNaVagi.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub

    Private Sub nudSifraNaVagi_LostFocus(sender As Object, e As System.EventArgs) Handles nudSifraNaVagi.LostFocus

    End Sub

    Private Sub nudSifraNaVagi_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudSifraNaVagi.ValueChanged

    End Sub

    Private Sub nudDirTipka_GotFocus(sender As Object, e As System.EventArgs) Handles nudDirTipka.GotFocus
        nudDirTipka.Select(0, Len(nudDirTipka.Text))
    End Sub

    Private Sub nudDirTipka_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles nudDirTipka.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub

    Private Sub nudDirTipka_LostFocus(sender As Object, e As System.EventArgs) Handles nudDirTipka.LostFocus

    End Sub

    Private Sub nudDirTipka_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudDirTipka.ValueChanged

    End Sub

    Private Sub txtStraniNaziv_GotFocus(sender As Object, e As System.EventArgs) Handles txtStraniNaziv.GotFocus
        txtStraniNaziv.Select(0, Len(txtStraniNaziv.Text))
    End Sub

    Private Sub txtStraniNaziv_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtStraniNaziv.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub

    Private Sub txtStraniNaziv_LostFocus(sender As Object, e As System.EventArgs) Handles txtStraniNaziv.LostFocus

    End Sub


    Private Sub btnSviArtikli_Click(sender As System.Object, e As System.EventArgs) Handles btnSviArtikli.Click
        Try
            ' If loading the article list fails, the catch also skips the second load, and the
            ' error is shown.
            UcitajArtikle()
            UcitajArtikleDrzave()
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3435, "Greška !!!") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cboOdjeliSort_GotFocus(sender As Object, e As System.EventArgs) Handles cboOdjeliSort.GotFocus

    End Sub

    Private Sub cboOdjeliSort_LostFocus(sender As Object, e As System.EventArgs) Handles cboOdjeliSort.LostFocus

    End Sub

    ''' <summary>
    ''' Picking a department in the sort combo reloads the article list through UcitajArtikle.
    ''' </summary>
    Private Sub cboOdjeliSort_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles cboOdjeliSort.SelectedValueChanged
        UcitajArtikle()
    End Sub

    ''' <summary>
    ''' The method names say Komisija, but the Handles clauses bind them to rbKonsignacija.
    ''' </summary>
    Private Sub rbKomisija_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbKonsignacija.CheckedChanged

    End Sub

    Private Sub rbKomisija_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles rbKonsignacija.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub

    Private Sub nudPrinter_GotFocus(sender As Object, e As System.EventArgs) Handles nudPrinter.GotFocus
        nudPrinter.Select(0, Len(nudPrinter.Text))
    End Sub

    Private Sub nudPrinter_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles nudPrinter.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub

    Private Sub nudPrinter_LostFocus(sender As Object, e As System.EventArgs) Handles nudPrinter.LostFocus

    End Sub

    Private Sub nudPrinter_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudPrinter.ValueChanged

    End Sub

    Private Sub cboOdjeliSort_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboOdjeliSort.SelectedIndexChanged

    End Sub

    Private Sub txtSifra_GotFocus(sender As Object, e As System.EventArgs) Handles txtSifra.GotFocus
        txtSifra.Select(0, Len(txtSifra.Text))
    End Sub

    Private Sub txtSifra_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSifra.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub

    Private Sub txtSifra_LostFocus(sender As Object, e As System.EventArgs) Handles txtSifra.LostFocus

    End Sub

    Private Sub txtSifra_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtSifra.TextChanged

    End Sub

    ''' <summary>
    ''' Clicking column 2 of the identifier grid picks an identifier for the row's group and stores
    ''' it; column 3 removes the stored one. Other columns do nothing.
    ''' </summary>
    Private Sub dgvIdent_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvIdent.CellContentClick

        If Not OvaBaza.IsGlavna Then Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!")) : Exit Sub

        If dgvIdent.RowCount = 0 Then Exit Sub

        Dim CommandText As String = "" : Dim myCommand As New SqlCommand("", myConnection)

        Dim IDIdent As Long = 0

        Dim Podaci As DataTable = Nothing

        If e.ColumnIndex = 2 Then

            ' The finder is opened for the group of the selected row. A result of 0 is treated as
            ' no choice, and nothing is written.
            IDIdent = frmFindIdentArtikli.FindIdent(CLng(dgvIdent.SelectedRows(0).Cells("IDGrupe").Value))


            If IDIdent <> 0 Then

                ' Checks whether this article already has an identifier for this group, to choose
                ' between insert and update.
                Podaci = SelectResult("Select * from Artikli_Identifikatori where " & _
                                  "IDArtikla = " & nudIDArtikla.Value & " and IDGrupe = " & dgvIdent.SelectedRows(0).Cells("IDGrupe").Value, Nothing, True)

                ' Example: article 7, group 3, with no stored row, inserts (7, 3, IDIdent). If a
                ' row exists, only its IdentID is replaced, so each article keeps one row per
                ' group through this path.
                If Podaci.Rows.Count = 0 Then

                    CommandText = " INSERT INTO Artikli_Identifikatori ( IDArtikla, IDGrupe, IdentID )  Values ( " & _
                                  nudIDArtikla.Value & "," & dgvIdent.SelectedRows(0).Cells("IDGrupe").Value & "," & IDIdent & ")"

                    myCommand.CommandText = CommandText
                    myCommand.ExecuteNonQuery()

                Else

                    CommandText = " UPDATE Artikli_Identifikatori SET IdentID = " & IDIdent & " where IDArtikla = " & _
                                   nudIDArtikla.Value & " and IDGrupe = " & dgvIdent.SelectedRows(0).Cells("IDGrupe").Value

                    myCommand.CommandText = CommandText
                    myCommand.ExecuteNonQuery()

                End If

                ' The grid is reloaded from the database, so it shows what was stored.
                UcitajIdentifikatore(CLng(nudIDArtikla.Value))

            End If


        ElseIf e.ColumnIndex = 3 Then


            ' Deletes this article's identifier for the selected group. The grid is then reloaded
            ' even if no row matched.
            CommandText = " DELETE FROM Artikli_Identifikatori where IDArtikla = " & _
                          nudIDArtikla.Value & " and IDGrupe = " & dgvIdent.SelectedRows(0).Cells("IDGrupe").Value

            myCommand.CommandText = CommandText
            myCommand.ExecuteNonQuery()

            UcitajIdentifikatore(CLng(nudIDArtikla.Value))

        End If

    End Sub

End Class
