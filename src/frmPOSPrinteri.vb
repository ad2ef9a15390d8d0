' Maintains POS printer records in the POSPrinteri table: the printer name, picked from the
' printers installed in Windows, plus line width, control strings, feed counts and header/footer
' flags. On load, the form fills the printer combo, disables and clears the inputs, and binds the
' grid to the table. Clicking a grid row copies that row into the controls for editing, and
' btnNoviUnos clears them for a new record. nudID carries the shared state: btnSpremi inserts when
' it is 0 and updates the row with that IDPrintera otherwise, taking values from DodajParametre in
' both cases, then reloads the grid and resets the form. Saving, new entry and delete all stop
' early unless OvaBaza.IsGlavna is true.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Public Class frmPOSPrinteri

    Private Sub frmPOSPrinteri_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' nudZnakovaURedu.Enabled works as the edit-mode flag, because EnableKontrole and
        ' DisableKontrole switch it together with the other inputs. In edit mode Escape discards
        ' the entry and stays on the form. Otherwise Escape closes the form.
        If e.KeyCode = Keys.Escape Then 'izlaz iz forme sa Esc
            If nudZnakovaURedu.Enabled Then 'Ako se radi o unosu podataka, onda samo iskljuci kontrole, stavi sve na vrijednosti nula ili prazno
                DisableKontrole()
                Postavi()
                btnNoviUnos.Focus()
            Else 'Ako se samo u prikazu podataka, onda izadji iz forme
                Me.Close()
            End If
        End If
    End Sub

    Private Sub frmPOSPrinteri_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Napuni CMB sa svim printerima iz Windows-a
        For Each oPrinter In PrinterSettings.InstalledPrinters
            cboPrinteri.Items.Add(oPrinter)

        Next

        ' With no printers installed the combo stays empty and nothing is selected. A non-empty
        ' list starts on the first name.
        If cboPrinteri.Items.Count > 0 Then
            cboPrinteri.SelectedIndex = 0
        End If

        ' The order matters. Inputs are locked and cleared first, so the form opens in view mode
        ' with nudID at 0 before the grid is filled.
        DisableKontrole()
        Postavi()
        NapuniPOSPrinteri()
    End Sub

    Private Sub cboPrinteri_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPrinteri.GotFocus
        ' Selecting the whole text on focus lets typing replace the old value instead of appending
        ' to it. Every GotFocus handler below does the same for its control.
        cboPrinteri.Select(0, Len(cboPrinteri.Text))
    End Sub

    Private Sub cboPrinteri_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPrinteri.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Chr(9) is a Tab keystroke, so Enter moves focus to the next control in tab order.
            ' The same pattern repeats in each KeyDown handler below.
            SendKeys.Send(Chr(9))
        End If
    End Sub

    Private Sub cboPrinteri_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPrinteri.LostFocus

    End Sub

    Private Sub cboPrinteri_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPrinteri.SelectedIndexChanged
        
    End Sub

    Private Sub nudZnakovaURedu_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudZnakovaURedu.GotFocus
        nudZnakovaURedu.Select(0, Len(nudZnakovaURedu.Text))
    End Sub

    Private Sub nudZnakovaURedu_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudZnakovaURedu.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(Chr(9))
        End If
    End Sub

    Private Sub nudZnakovaURedu_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudZnakovaURedu.LostFocus


    End Sub

    Private Sub nudZnakovaURedu_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudZnakovaURedu.ValueChanged

    End Sub

    Private Sub txtESCBold_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtESCBold.GotFocus
        txtESCBold.Select(0, Len(txtESCBold.Text))
    End Sub

    Private Sub txtESCBold_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtESCBold.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(Chr(9))
        End If
    End Sub

    Private Sub txtESCBold_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtESCBold.LostFocus

        
    End Sub

    Private Sub txtESCBold_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtESCBold.TextChanged

    End Sub

    Private Sub txtESCUnBold_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtESCUnBold.GotFocus
        txtESCUnBold.Select(0, Len(txtESCUnBold.Text))
    End Sub

    Private Sub txtESCUnBold_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtESCUnBold.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(Chr(9))
        End If
    End Sub

    Private Sub txtESCUnBold_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtESCUnBold.LostFocus

    End Sub

    Private Sub txtESCUnBold_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtESCUnBold.TextChanged

    End Sub

    Private Sub txtESCNoz_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtESCNoz.GotFocus
        txtESCNoz.Select(0, Len(txtESCNoz.Text))
    End Sub

    Private Sub txtESCNoz_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtESCNoz.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(Chr(9))
        End If
    End Sub

    Private Sub txtESCNoz_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtESCNoz.LostFocus
       
    End Sub

    Private Sub txtESCNoz_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtESCNoz.TextChanged

    End Sub
    
    Private Sub txtESCLadica_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtESCLadica.GotFocus
        txtESCLadica.Select(0, Len(txtESCLadica.Text))
    End Sub

    Private Sub txtESCLadica_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtESCLadica.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(Chr(9))
        End If
    End Sub

    Private Sub txtESCLadica_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtESCLadica.LostFocus

    End Sub

    Private Sub txtESCLadica_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtESCLadica.TextChanged

    End Sub

    Private Sub nudFeed_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudFeed.GotFocus
        nudFeed.Select(0, Len(nudFeed.Text))
    End Sub
    
    Private Sub nudFeed_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudFeed.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(Chr(9))
        End If
    End Sub

    Private Sub nudFeed_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudFeed.LostFocus
        
    End Sub

    Private Sub nudFeed_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudFeed.ValueChanged


    End Sub

    Private Sub txtInit_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInit.GotFocus
        txtInit.Select(0, Len(txtInit.Text))
    End Sub

    Private Sub txtInit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInit.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(Chr(9))
        End If
    End Sub

    Private Sub NapuniPOSPrinteri()
        ' The grid columns take the table's column names, and dgvPOSPrinteri_Click reads cells by
        ' those names. Renaming a column in this query or the table breaks that method.
        dgvPOSPrinteri.DataSource = SelectResult("Select * from POSPrinteri order by IDPrintera", Nothing, True)
    End Sub

    'sluzi za postavljanje kontrola u form nakon sto su se podaci spremili da bude sve spremno za nove unose
    Private Sub PostaviNakonSpremanja()
        ' After a save, only a new entry or closing is possible. nudID returns to 0, so the next
        ' save through btnNoviUnos inserts. cboPrinteri keeps its text.
        btnSpremi.Enabled = False
        btnNoviUnos.Enabled = True
        btnBrisi.Enabled = False
        btnOdustani.Enabled = True
        btnNoviUnos.Select()
        nudID.Value = 0
        nudZnakovaURedu.Value = 0
        txtESCBold.Clear()
        txtESCUnBold.Clear()
        txtESCNoz.Clear()
        txtESCLadica.Clear()
        nudFeed.Value = 0
        txtInit.Clear()
        txtESCSlika.Clear()
        txtESCSlip.Clear()
        txtESCKontrolna.Clear()
        chkPrintajHeader.Checked = False
        chkPrintajFooter.Checked = False
        nudFeedSlipHeader.Value = 0
        txtESCSlipKrajPapira.Clear()
        nudSlipBrojRedova.Value = 0
    End Sub
  
    Private Sub EnableKontrole()
        ' nudID stays disabled in both states, because only code sets it (grid click or insert).
        ' Neither this method nor DisableKontrole touches cboPrinteri, so the combo stays editable
        ' in view mode too.
        nudID.Enabled = False
        nudZnakovaURedu.Enabled = True
        txtESCBold.Enabled = True
        txtESCUnBold.Enabled = True
        txtESCNoz.Enabled = True
        txtESCLadica.Enabled = True
        nudFeed.Enabled = True
        txtInit.Enabled = True
        txtESCSlika.Enabled = True
        txtESCSlip.Enabled = True
        txtESCKontrolna.Enabled = True
        chkPrintajHeader.Enabled = True
        chkPrintajFooter.Enabled = True
        nudFeedSlipHeader.Enabled = True
        txtESCSlipKrajPapira.Enabled = True
        nudSlipBrojRedova.Enabled = True
    End Sub

    Private Sub DisableKontrole()
        nudID.Enabled = False
        nudZnakovaURedu.Enabled = False
        txtESCBold.Enabled = False
        txtESCUnBold.Enabled = False
        txtESCNoz.Enabled = False
        txtESCLadica.Enabled = False
        nudFeed.Enabled = False
        txtInit.Enabled = False
        txtESCSlika.Enabled = False
        txtESCSlip.Enabled = False
        txtESCKontrolna.Enabled = False
        chkPrintajHeader.Enabled = False
        chkPrintajFooter.Enabled = False
        nudFeedSlipHeader.Enabled = False
        txtESCSlipKrajPapira.Enabled = False
        nudSlipBrojRedova.Enabled = False
    End Sub

    ''' <summary>
    ''' Both the INSERT and the UPDATE in btnSpremi_Click use exactly these sixteen parameter names.
    ''' A column added to one statement needs its parameter added here as well. The method is meant
    ''' to be called once per command, since a second call would add the same names again.
    ''' </summary>
    Private Sub DodajParametre(ByVal cmd As SqlClient.SqlCommand)
        cmd.Parameters.AddWithValue("@NazivPrintera", cboPrinteri.Text)
        cmd.Parameters.AddWithValue("@ZnakovaURedu", nudZnakovaURedu.Value)
        cmd.Parameters.AddWithValue("@ESCBold", txtESCBold.Text)
        cmd.Parameters.AddWithValue("@ESCUnBold", txtESCUnBold.Text)
        cmd.Parameters.AddWithValue("@ESCNoz", txtESCNoz.Text)
        cmd.Parameters.AddWithValue("@ESCLadica", txtESCLadica.Text)
        cmd.Parameters.AddWithValue("@Feed", nudFeed.Value)
        cmd.Parameters.AddWithValue("@Init", txtInit.Text)
        cmd.Parameters.AddWithValue("@ESCSlika", txtESCSlika.Text)
        cmd.Parameters.AddWithValue("@ESCSlip", txtESCSlip.Text)
        cmd.Parameters.AddWithValue("@ESCKontrolna", txtESCKontrolna.Text)
        ' The checkbox states are stored as 1 or 0 and read back as Booleans in
        ' dgvPOSPrinteri_Click.
        cmd.Parameters.AddWithValue("@PrintajHeader", IIf(chkPrintajHeader.Checked, 1, 0))
        cmd.Parameters.AddWithValue("@PrintajFooter", IIf(chkPrintajFooter.Checked, 1, 0))
        cmd.Parameters.AddWithValue("@FeedSlipHeader", nudFeedSlipHeader.Value)
        cmd.Parameters.AddWithValue("@ESCSlipKrajPapira", txtESCSlipKrajPapira.Text)
        cmd.Parameters.AddWithValue("@SlipBrojRedova", nudSlipBrojRedova.Value)
    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        ' On a database that is not the main one, master data cannot be saved. The message is
        ' shown and nothing is written.
        If Not OvaBaza.IsGlavna Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            System.Windows.Forms.Application.DoEvents()
            Exit Sub
        End If
        ' Answering No returns before any SQL is built or run, leaving the entered values and the
        ' edit mode unchanged.
        If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4873, "Jeste li sigurni da želite snimiti podatke za POS Printer ?"), _
            ml_string(3112, "POS Printeri"), Windows.Forms.MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub


        Dim query As String = ""
        ' The command starts with empty text on the shared myConnection. Each branch below sets
        ' CommandText before executing.
        Dim SqlCmd As New SqlClient.SqlCommand(query, myConnection)
        Dim tmpNazivPrintera As String = ""

        ' nudID is 0 after btnNoviUnos and non-zero after a grid row was picked. That single value
        ' decides between INSERT and UPDATE.
        If nudID.Value = 0 Then
            Try
                ' The batch inserts the row and then selects it back by SCOPE_IDENTITY(), which
                ' gives the identity created by this INSERT in the same scope.
                query = " INSERT INTO POSPrinteri " _
                    & "( NazivPrintera,ZnakovaURedu,ESCBold,ESCUnBold,ESCNoz,ESCLadica,Feed,Init,ESCSlika,ESCSlip,ESCKontrolna,PrintajHeader,PrintajFooter,FeedSlipHeader,ESCSlipKrajPapira,SlipBrojRedova) " _
                    & " VALUES " _
                    & "( @NazivPrintera" _
                    & ",@ZnakovaURedu" _
                    & ",@ESCBold" _
                    & ",@ESCUnBold" _
                    & ",@ESCNoz" _
                    & ",@ESCLadica" _
                    & ",@Feed" _
                    & ",@Init" _
                    & ",@ESCSlika" _
                    & ",@ESCSlip" _
                    & ",@ESCKontrolna" _
                    & ",@PrintajHeader" _
                    & ",@PrintajFooter" _
                    & ",@FeedSlipHeader" _
                    & ",@ESCSlipKrajPapira" _
                    & ",@SlipBrojRedova" _
                    & "); " _
                    & "SELECT IDPrintera,NazivPrintera,ZnakovaURedu,ESCBold,ESCUnBold,ESCNoz,ESCLadica,Feed,Init,ESCSlika,ESCSlip,ESCKontrolna,PrintajHeader,PrintajFooter,FeedSlipHeader,ESCSlipKrajPapira,SlipBrojRedova FROM POSPrinteri WHERE (IDPrintera = SCOPE_IDENTITY())"


                SqlCmd.CommandText = query
                DodajParametre(SqlCmd)
                ' ExecuteScalar returns the first column of the first row, which is IDPrintera. If
                ' the new row got identity 7, for example, nudID becomes 7, but
                ' PostaviNakonSpremanja resets it to 0 two lines later.
                nudID.Value = SqlCmd.ExecuteScalar ' postavi dodijeljeni ID u nudID
                NapuniPOSPrinteri()
                PostaviNakonSpremanja()
                Poruka(ml_string(4874, "PODACI POS PRINTERA SNIMLJENI !"))
            Catch ex As Exception
                XtraMessageBox.Show(ml_string(4875, "GREŠKA PRI SNIMANJU POS PRINTERA !"), _
                    ml_string(3112, "POS Printeri"), Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
            End Try
        Else
            Try
                ' Every column is rewritten from the controls for the row whose IDPrintera equals
                ' nudID. If no row has that ID, the statement affects nothing and no error is
                ' raised.
                query = " UPDATE POSPrinteri " _
              & " SET " _
              & " NazivPrintera = @NazivPrintera" _
              & "," & " ZnakovaURedu = @ZnakovaURedu" _
              & "," & " ESCBold = @ESCBold" _
              & "," & " ESCUnBold = @ESCUnBold" _
              & "," & " ESCNoz = @ESCNoz" _
              & "," & " ESCLadica = @ESCLadica" _
              & "," & " Feed = @Feed" _
              & "," & " Init = @Init" _
              & "," & " ESCSlip = @ESCSlip" _
              & "," & " ESCKontrolna = @ESCKontrolna" _
              & "," & " PrintajHeader = @PrintajHeader" _
              & "," & " PrintajFooter = @PrintajFooter" _
              & "," & " FeedSlipHeader = @FeedSlipHeader" _
              & "," & " ESCSlipKrajPapira = @ESCSlipKrajPapira" _
              & "," & " SlipBrojRedova = @SlipBrojRedova" _
              & "," & " ESCSlika = @ESCSlika" _
              & " where IDPrintera = @IDPrintera"
                SqlCmd.CommandText = query
                DodajParametre(SqlCmd)
                ' @IDPrintera is added after the shared parameters because only the UPDATE uses
                ' it.
                SqlCmd.Parameters.AddWithValue("@IDPrintera", nudID.Value)
                SqlCmd.ExecuteNonQuery()
                NapuniPOSPrinteri()
                PostaviNakonSpremanja()
                Poruka(ml_string(4874, "PODACI POS PRINTERA SNIMLJENI !"))
            Catch ex As Exception
                XtraMessageBox.Show(ml_string(4876, "GREŠKA PRI SNIMANJU PROMJENE POS PRINTERA !"), _
                    ml_string(3112, "POS Printeri"), Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
            End Try
        End If
        ' This runs after both branches and on success or failure, returning the inputs to the
        ' locked view state.
        DisableKontrole()
    End Sub

    ''' <summary>
    ''' The loop is the same as in the Load handler. The grid click clears the items first, so the
    ''' names are not added twice.
    ''' </summary>
    Private Sub NapuniPrintereUCombo()
        'Napuni CMB sa svim printerima iz Windows-a
        For Each oPrinter In PrinterSettings.InstalledPrinters
            cboPrinteri.Items.Add(oPrinter)
        Next
    End Sub
    
    Private Sub dgvPOSPrinteri_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvPOSPrinteri.Click
        ' An empty grid is ignored, so the form stays as it was.
        If dgvPOSPrinteri.RowCount > 0 Then
            ' Emptying the text before refilling means the SelectedText assignment below starts
            ' from a blank edit field.
            cboPrinteri.Items.Clear()
            cboPrinteri.Text = ""
            NapuniPrintereUCombo()
            EnableKontrole()
            ' nudID gets the row's non-zero ID, which sends the next save down the UPDATE path.
            nudID.Value = dgvPOSPrinteri.SelectedRows(0).Cells("IDPrintera").Value
            ' Assigning SelectedText inserts the stored name as the combo's edit text. A name is
            ' shown even when that printer is not installed on this machine.
            cboPrinteri.SelectedText = dgvPOSPrinteri.SelectedRows(0).Cells("NazivPrintera").Value
            nudZnakovaURedu.Value = dgvPOSPrinteri.SelectedRows(0).Cells("ZnakovaURedu").Value
            txtESCBold.Text = dgvPOSPrinteri.SelectedRows(0).Cells("ESCBold").Value
            txtESCUnBold.Text = dgvPOSPrinteri.SelectedRows(0).Cells("ESCUnbold").Value
            txtESCNoz.Text = dgvPOSPrinteri.SelectedRows(0).Cells("ESCNoz").Value
            txtESCLadica.Text = dgvPOSPrinteri.SelectedRows(0).Cells("ESCLadica").Value
            nudFeed.Value = dgvPOSPrinteri.SelectedRows(0).Cells("Feed").Value
            txtInit.Text = dgvPOSPrinteri.SelectedRows(0).Cells("Init").Value
            txtESCSlika.Text = dgvPOSPrinteri.SelectedRows(0).Cells("ESCSlika").Value
            txtESCSlip.Text = dgvPOSPrinteri.SelectedRows(0).Cells("ESCSlip").Value
            txtESCKontrolna.Text = dgvPOSPrinteri.SelectedRows(0).Cells("ESCKontrolna").Value
            ' The stored 1 or 0 converts to True or False on assignment.
            chkPrintajHeader.Checked = dgvPOSPrinteri.SelectedRows(0).Cells("PrintajHeader").Value
            chkPrintajFooter.Checked = dgvPOSPrinteri.SelectedRows(0).Cells("PrintajFooter").Value
            nudFeedSlipHeader.Value = dgvPOSPrinteri.SelectedRows(0).Cells("FeedSlipHeader").Value
            txtESCSlipKrajPapira.Text = dgvPOSPrinteri.SelectedRows(0).Cells("ESCSlipKrajPapira").Value
            nudSlipBrojRedova.Value = dgvPOSPrinteri.SelectedRows(0).Cells("SlipBrojRedova").Value
            nudID.Enabled = False
            ' The form is in edit mode for an existing record. Save and delete are enabled, and a
            ' new entry cannot start until the form is reset.
            btnNoviUnos.Enabled = False
            btnSpremi.Enabled = True
            btnBrisi.Enabled = True
            btnOdustani.Enabled = True
            ' The whole printer name is selected, so typing over it replaces the saved name.
            cboPrinteri.Select(0, Len(cboPrinteri.SelectedText))
            cboPrinteri.Focus()
        End If
    End Sub

    Private Sub btnNoviUnos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoviUnos.Click
        ' The same main-database check as on save blocks starting a new entry elsewhere.
        If Not OvaBaza.IsGlavna Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            System.Windows.Forms.Application.DoEvents()
            Exit Sub
        End If

        ' Resetting nudID to 0 is what makes the next btnSpremi insert instead of update.
        ' cboPrinteri keeps its current text, and that name is the one saved.
        nudID.Value = 0
        nudZnakovaURedu.Value = 0
        txtESCBold.Clear()
        txtESCUnBold.Clear()
        txtESCNoz.Clear()
        txtESCLadica.Clear()
        nudFeed.Value = 0
        txtInit.Clear()
        txtESCSlika.Clear()
        txtESCSlip.Clear()
        txtESCKontrolna.Clear()
        chkPrintajHeader.Checked = False
        chkPrintajFooter.Checked = False
        nudFeedSlipHeader.Value = 0
        txtESCSlipKrajPapira.Clear()
        nudSlipBrojRedova.Value = 0

        ' Delete is disabled because a record with ID 0 has not been saved yet.
        btnBrisi.Enabled = False
        btnSpremi.Enabled = True
        btnNoviUnos.Enabled = False
        btnOdustani.Enabled = True
        EnableKontrole()
        cboPrinteri.Focus()
    End Sub

    'sluzi za postavljanje kontrola u form nakon sto se izadje iz forme da bude sve spremno
    Private Sub Postavi()

        ' The clearing matches PostaviNakonSpremanja, but focus is not moved. This runs on load
        ' and when Escape leaves edit mode.
        nudID.Value = 0
        nudZnakovaURedu.Value = 0
        txtESCBold.Clear()
        txtESCUnBold.Clear()
        txtESCNoz.Clear()
        txtESCLadica.Clear()
        nudFeed.Value = 0
        txtInit.Clear()
        txtESCSlika.Clear()
        txtESCSlip.Clear()
        txtESCKontrolna.Clear()
        chkPrintajHeader.Checked = False
        chkPrintajFooter.Checked = False
        nudFeedSlipHeader.Value = 0
        txtESCSlipKrajPapira.Clear()
        nudSlipBrojRedova.Value = 0

        btnBrisi.Enabled = False
        ' btnSpremi stays disabled until btnNoviUnos or a grid click enters edit mode again.
        btnSpremi.Enabled = False
        btnNoviUnos.Enabled = True
        btnOdustani.Enabled = True
       
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        ' Closes without saving in either mode. Unsaved entries are lost without a prompt.
        Me.Close()
    End Sub

    Private Sub dgvPOSPrinteri_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPOSPrinteri.CellContentClick

    End Sub


    Private Sub txtInit_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInit.LostFocus
       
    End Sub

    Private Sub txtInit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInit.TextChanged

    End Sub

    Private Sub btnBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisi.Click

        ' Delete uses the same main-database check as saving and new entry.
        If Not OvaBaza.IsGlavna Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            System.Windows.Forms.Application.DoEvents()
            Exit Sub
        End If

      
    End Sub

    Private Sub txtESCSlika_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtESCSlika.GotFocus
        txtESCSlika.Select(0, Len(txtESCSlika.Text))
    End Sub

    Private Sub txtESCSlika_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtESCSlika.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(Chr(9))
        End If
    End Sub

    Private Sub txtESCSlika_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtESCSlika.LostFocus

    End Sub

    Private Sub txtESCSlika_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtESCSlika.TextChanged

    End Sub
  
    ''' <summary>
    ''' These nudFeedSlip handlers are wired to nudFeedSlipHeader through their Handles clauses,
    ''' despite the name.
    ''' </summary>
    Private Sub nudFeedSlip_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudFeedSlipHeader.GotFocus
        nudFeedSlipHeader.Select(0, Len(nudFeedSlipHeader.Text))
    End Sub

    Private Sub nudFeedSlip_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudFeedSlipHeader.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(Chr(9))
        End If
    End Sub

    Private Sub nudFeedSlip_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudFeedSlipHeader.LostFocus

    End Sub

    Private Sub nudFeedSlip_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudFeedSlipHeader.ValueChanged

    End Sub

    Private Sub txtESCKontrolna_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtESCKontrolna.TextChanged

    End Sub

    Private Sub txtESCSlip_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtESCSlip.TextChanged

    End Sub

    Sub New()

        ' Set the BackColor of your form to the new color
        MyBase.New()
        InitializeComponent()
        ' InitializeComponent must run first so the form exists before its colour is set from
        ' postavi_boje.
        Me.BackColor = postavi_boje(Me)

        'za lokalizaciju porukica
        Localizer.Active = New MsgBoxLocalizer

    End Sub

End Class
