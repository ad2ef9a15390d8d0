' A Windows Forms editor for a delivery address book, scoped to the MT picked in cboMT and the
' Kasa picked in cboKasa, which is refilled whenever the MT changes. AdresarDostava holds one row
' per phone number with an identity ID, and AdresarDostavaDodatno holds one or more address rows
' per ID, numbered by ID2. The grid dgvKupci shows the joined rows through Prikaz or the two live
' search boxes, and clicking a row loads it into the edit fields. nudID and nudID2 act as the
' form's mode flag, which btnSpremi reads: both zero means a new phone with its first address, ID
' only means another address for an existing phone, and both set means an update. Every write path
' first requires OvaBaza.IsGlavna.
Imports DevExpress.XtraEditors

Public Class frmAdresarDostava

    Private Sub frmAdresarDostava_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Only active MT rows are listed, sorted by name, and each row's MT column becomes the
        ' combo's value.
        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT where Aktivan=1 order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' GetSetting reads the stored DefMT value, or "0" when none is stored; Val turns text that
        ' is not numeric into 0, so CLng never sees unparsable input.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        ' The handler is called directly so cboKasa is filled for whatever MT ended up selected,
        ' whether or not the assignment above raised SelectedValueChanged.
        cboMT_SelectedValueChanged(cboMT, EventArgs.Empty)

    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
    End Sub


    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        ' Enter is turned into Tab so the user can move through the form with the Return key;
        ' every text box below does the same.
        If e.KeyCode = Keys.Return Then SendKeys.Send(vbTab)
    End Sub
    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
    End Sub

    Private Sub cboMT_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedValueChanged
        Try
            ' The selected MT value is concatenated straight into the SQL, so the Kasa list holds
            ' only the Brivovik rows of that MT, ordered by number. BrBrivovik becomes the value
            ' that the later queries use as Kasa.
            cboKasa.DataSource = SelectResult("Select BrBrivovik,NazivBrivovik from Brivovik where MT=" & cboMT.SelectedValue & " order by BrBrivovik", Nothing, True)
            cboKasa.DisplayMember = "NazivBrivovik"
            cboKasa.ValueMember = "BrBrivovik"
        Catch ex As Exception

        End Try

    End Sub

    Private Sub cboKasa_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKasa.GotFocus
    End Sub

    Private Sub cboKasa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboKasa.KeyDown
        If e.KeyCode = Keys.Return Then SendKeys.Send(vbTab)
    End Sub
    Private Sub cboKasa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKasa.LostFocus
    End Sub
    ''' <summary>
    ''' Live filter by name, rerun on every keystroke; it needs a value in both cboMT and cboKasa,
    ''' or the built SQL is incomplete and the query fails.
    ''' </summary>
    Private Sub txtTraziNaziv_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTraziNaziv.TextChanged
        ' Single quotes in the search text are doubled, so O'Neil becomes '%O''Neil%' and stays
        ' one literal. Although this is a left join, the WHERE tests AdresarDostava columns, so
        ' only detail rows that have a matching header row in the chosen MT and Kasa show up.
        dgvKupci.DataSource = SelectResult("Select AdresarDostavaDodatno.ID,ID2,AdresarDostava.BrojTelefona,AdresarDostavaDodatno.MT,AdresarDostavaDodatno.Kasa, Naziv,Adresa,Grad,KontaktOsoba,OIB,Email,Odjel,Kat,Napomena1,Napomena2 " & _
                                           "from AdresarDostavaDodatno " & _
                                           "left join AdresarDostava on AdresarDostava.ID = AdresarDostavaDodatno.ID " & _
                                           "WHERE AdresarDostava.MT=" & cboMT.SelectedValue & " and AdresarDostava.Kasa =" & cboKasa.SelectedValue & " and Naziv like '%" & Replace(txtTraziNaziv.Text, "'", "''") & "%' order by ID,ID2", Nothing, True)
    End Sub

    ''' <summary>
    ''' Same query as the name search, but it matches a fragment of the phone number held in the
    ''' header table, so every address row of a matching phone is listed.
    ''' </summary>
    Private Sub txtTraziBrTelefona_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTraziBrTelefona.TextChanged
        dgvKupci.DataSource = SelectResult("Select AdresarDostavaDodatno.ID,ID2,AdresarDostava.BrojTelefona,AdresarDostavaDodatno.MT,AdresarDostavaDodatno.Kasa,Naziv,Adresa,Grad,KontaktOsoba,OIB,Email,Odjel,Kat,Napomena1,Napomena2 " & _
                                           "from AdresarDostavaDodatno " & _
                                           "left join AdresarDostava on AdresarDostava.ID = AdresarDostavaDodatno.ID " & _
                                           "WHERE AdresarDostava.MT=" & cboMT.SelectedValue & " and AdresarDostava.Kasa =" & cboKasa.SelectedValue & " and AdresarDostava.BrojTelefona like '%" & Replace(txtTraziBrTelefona.Text, "'", "''") & "%' order by ID,ID2", Nothing, True)


    End Sub

    ''' <summary>
    ''' Lists every address of the chosen MT and Kasa with no text filter.
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Prikaz()
    End Sub
    ''' <summary>
    ''' Reloads the grid unfiltered; btnSpremi also calls this to show a save's result. The
    ''' poruka_radim calls are paired, False before the query and True after it on both the success
    ''' and the error path.
    ''' </summary>
    Private Sub Prikaz()
        Try
            poruka_radim(False, "", "")

            ' Ordering by ID then ID2 keeps all addresses of one phone together, in the order they
            ' were added.
            dgvKupci.DataSource = SelectResult("Select AdresarDostavaDodatno.ID,ID2,AdresarDostava.BrojTelefona,AdresarDostavaDodatno.MT,AdresarDostavaDodatno.Kasa, Naziv,Adresa,Grad,KontaktOsoba,OIB,Email,Odjel,Kat,Napomena1,Napomena2 " & _
                                           "from AdresarDostavaDodatno " & _
                                           "left join AdresarDostava on AdresarDostava.ID = AdresarDostavaDodatno.ID " & _
                                           "WHERE AdresarDostava.MT=" & cboMT.SelectedValue & " and AdresarDostava.Kasa =" & cboKasa.SelectedValue & " order by ID,ID2", Nothing, True)

            poruka_radim(True, "", "")
        Catch ex As Exception

            poruka_radim(True, "", "")

            XtraMessageBox.Show(ml_string(3308, "GREŠKA PRI PRIKAZU ADRESARA DOSTAVE") + vbCrLf + vbCrLf + ex.Message, ml_string(3309, "ADRESAR DOSTAVE"), MessageBoxButtons.OK, MessageBoxIcon.Error)

            Exit Sub
        End Try


    End Sub

    ''' <summary>
    ''' Loads the clicked row into the editor and sets both nudID and nudID2 to nonzero values,
    ''' which puts btnSpremi into update mode. The phone number is taken from the grid because it
    ''' lives only in AdresarDostava; the other fields are read again from AdresarDostavaDodatno.
    ''' </summary>
    Private Sub dgvKupci_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvKupci.CellClick
        Try
            nudID.Value = dgvKupci.SelectedRows(0).Cells("ID").Value
            nudID2.Value = dgvKupci.SelectedRows(0).Cells("ID2").Value
            Dim dtAdresarDostavaDodatno As DataTable = Nothing
            ' MT, Kasa, ID and ID2 together pick out exactly the one detail row that Rows(0) reads
            ' below; if that query finds nothing, Rows(0) throws and the Catch ends the handler.
            dtAdresarDostavaDodatno = SelectResult("Select * from AdresarDostavaDodatno where MT=" & cboMT.SelectedValue & " and Kasa=" & cboKasa.SelectedValue & " and ID=" & dgvKupci.SelectedRows(0).Cells("ID").Value & " and ID2=" & dgvKupci.SelectedRows(0).Cells("ID2").Value, Nothing, True)
            txtTelefon.Text = dgvKupci.SelectedRows(0).Cells("BrojTelefona").Value
            ' A DBNull column cannot convert to String, so a NULL in any of these fields throws;
            ' the handler then stops silently and leaves the fields after it showing their old
            ' values.
            txtNaziv.Text = dtAdresarDostavaDodatno.Rows(0)("Naziv")
            txtAdresa.Text = dtAdresarDostavaDodatno.Rows(0)("Adresa")
            txtGrad.Text = dtAdresarDostavaDodatno.Rows(0)("Grad")
            txtKontaktOsoba.Text = dtAdresarDostavaDodatno.Rows(0)("KontaktOsoba")
            txtOIB.Text = dtAdresarDostavaDodatno.Rows(0)("OIB")
            txtEmail.Text = dtAdresarDostavaDodatno.Rows(0)("Email")
            txtOdjel.Text = dtAdresarDostavaDodatno.Rows(0)("Odjel")
            txtKat.Text = dtAdresarDostavaDodatno.Rows(0)("Kat")
            txtNapomena1.Text = dtAdresarDostavaDodatno.Rows(0)("Napomena1")
            txtNapomena2.Text = dtAdresarDostavaDodatno.Rows(0)("Napomena2")
            ' The phone box is locked because updates and additional addresses reuse the existing
            ' ID, and the UPDATE never writes BrojTelefona.
            txtTelefon.Enabled = False
            txtNaziv.Focus()
        Catch ex As Exception
            ' A click that leaves no selected row, such as a header click, makes SelectedRows(0)
            ' throw and lands here without any message.
            Exit Sub
        End Try

    End Sub

    Private Sub dgvKupci_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvKupci.CellContentClick

    End Sub

    Private Sub dgvKupci_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvKupci.DataBindingComplete
        ' Each rebind starts with nothing selected, so CellClick and btnNovaAdresaIstiBroj see a
        ' selection only after the user clicks a row. btnSpremi selects its saved row after Prikaz
        ' for the same reason.
        dgvKupci.ClearSelection()

    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Close()
    End Sub

    Private Sub btnNoviUnos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoviUnos.Click
        ' Master data may only be changed on the main database; the same check guards saving and
        ' adding a second address.
        If OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Exit Sub
        End If
        Try
            dgvKupci.ClearSelection()
            ' Zeroing both IDs switches btnSpremi into the mode that creates a new phone number
            ' together with its first address.
            nudID.Value = 0
            nudID2.Value = 0
            txtTelefon.Clear()
            txtNaziv.Clear()
            txtAdresa.Clear()
            txtGrad.Clear()
            txtKontaktOsoba.Clear()
            txtOIB.Clear()
            txtEmail.Clear()
            txtOdjel.Clear()
            txtKat.Clear()
            txtNapomena1.Clear()
            txtNapomena2.Clear()
            ' A new entry needs its phone typed, so the box is unlocked and focused first.
            txtTelefon.Enabled = True
            txtTelefon.Focus()
        Catch ex As Exception
            Exit Sub
        End Try

    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        If OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Exit Sub
        End If
        ' The confirmation title follows the mode read from nudID and nudID2, and answering No
        ' leaves the form untouched.
        If nudID.Value = 0 And nudID2.Value = 0 Then
            If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3311, "NOVI UNOS ADRESE DOSTAVE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        ElseIf nudID.Value <> 0 And nudID2.Value = 0 Then
            If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3312, "NOVI UNOS ADRESE DOSTAVE ZA POSTOJEĆI BROJ TELEFONA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        ElseIf nudID.Value <> 0 And nudID2.Value <> 0 Then
            If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3313, "PROMJENA ADRESE DOSTAVE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If
        Dim Sintaksa As String = ""
        ' The command runs on the shared myConnection, which must already be open for
        ' ExecuteScalar and ExecuteNonQuery to work.
        Dim myCommand As New SqlClient.SqlCommand("", myConnection)
        ' A CommandTimeout of 0 lets the statement run with no time limit.
        myCommand.CommandTimeout = 0
        Dim Provjera As DataTable = Nothing
        Dim NoviBroj As Long = 0
        Dim Broj2 As Long = 0
        poruka_radim(False, "", "")
        Try
            If nudID.Value = 0 And nudID2.Value = 0 Then

                ' The duplicate check compares the exact phone text within the chosen MT and Kasa,
                ' so the same number can still exist under another MT or Kasa.
                Provjera = SelectResult("Select * from AdresarDostava where MT=" & cboMT.SelectedValue & " and Kasa=" & cboKasa.SelectedValue & " and BrojTelefona='" & Replace(txtTelefon.Text, "'", "''") & "'", Nothing, True)
                If Provjera.Rows.Count > 0 Then
                    poruka_radim(True, "", "")
                    XtraMessageBox.Show(ml_string(3314, "BROJ TELEFONA VEĆ POSTOJI U BAZI PODATAKA."), ml_string(3315, "ADRESAR DOSTAVA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' On a duplicate the typed number is selected and focused so it can be
                    ' corrected at once, and nothing is written.
                    txtTelefon.SelectAll()
                    txtTelefon.Focus()
                    Exit Sub
                End If
                ' The INSERT and the SELECT run as one batch, so SCOPE_IDENTITY returns the ID
                ' created by this INSERT and ExecuteScalar hands it back as the first column of
                ' the only row.
                Sintaksa = "INSERT INTO AdresarDostava (MT,Kasa,BrojTelefona) Values (" & cboMT.SelectedValue & "," & cboKasa.SelectedValue & ",'" & Replace(txtTelefon.Text, "'", "''") & "'); " & _
                           "SELECT ID from AdresarDostava WHERE (ID = SCOPE_IDENTITY())"
                myCommand.CommandText = Sintaksa
                NoviBroj = myCommand.ExecuteScalar()
                ' Only the detail steps are wrapped here; if the header insert itself fails,
                ' nothing has been written and the outer Catch reports the error.
                Try

                Provjera = SelectResult("Select MAX(id2) AS ID2 FROM dbo.AdresarDostavaDodatno WHERE MT=" & cboMT.SelectedValue & " and Kasa=" & cboKasa.SelectedValue & " and id=" & NoviBroj, Nothing, True)
                ' MAX over no rows gives NULL, so a fresh ID starts at ID2 = 1; if ID2 values 1
                ' and 2 existed, the next would be 2 + 1 = 3.
                If IsDBNull(Provjera.Rows(0)("ID2")) Then
                    Broj2 = 1
                Else
                    Broj2 = Provjera.Rows(0)("ID2") + 1
                End If
                ' Every text field is written with its quotes doubled, and the new row takes the
                ' ID just created and the computed ID2.
                Sintaksa = "INSERT INTO AdresarDostavaDodatno (ID,ID2,MT,Kasa,Naziv,Adresa,Grad,KontaktOsoba,OIB,Email,Odjel,Kat,Napomena1,Napomena2) " & _
                           "Values (" & NoviBroj & "," & Broj2 & "," & cboMT.SelectedValue & "," & cboKasa.SelectedValue & ",'" & Replace(txtNaziv.Text, "'", "''") & "','" & Replace(txtAdresa.Text, "'", "''") & "','" & Replace(txtGrad.Text, "'", "''") & "','" & Replace(txtKontaktOsoba.Text, "'", "''") & "','" & Replace(txtOIB.Text, "'", "''") & "','" & Replace(txtEmail.Text, "'", "''") & "','" & Replace(txtOdjel.Text, "'", "''") & "','" & Replace(txtKat.Text, "'", "''") & "','" & Replace(txtNapomena1.Text, "'", "''") & "','" & Replace(txtNapomena2.Text, "'", "''") & "')"
                myCommand.CommandText = Sintaksa
                myCommand.ExecuteNonQuery()
                Catch exDetalj As Exception
                    ' The header row without its first address is removed again.
                    myCommand.CommandText = "DELETE FROM AdresarDostava WHERE ID=" & NoviBroj
                    myCommand.ExecuteNonQuery()
                    ' Rethrowing after the cleanup sends control to the outer Catch, which resets
                    ' the indicator and shows the new-entry error.
                    Throw
                End Try
            ElseIf nudID.Value <> 0 And nudID2.Value = 0 Then

                ' Adds another address to the phone already loaded in nudID, numbering it from the
                ' highest ID2 stored for that ID in the same MT and Kasa.
                Provjera = SelectResult("Select MAX(id2) AS ID2 FROM dbo.AdresarDostavaDodatno WHERE MT=" & cboMT.SelectedValue & " and Kasa=" & cboKasa.SelectedValue & " and id=" & nudID.Value, Nothing, True)
                If IsDBNull(Provjera.Rows(0)("ID2")) Then
                    Broj2 = 1
                Else
                    Broj2 = Provjera.Rows(0)("ID2") + 1
                End If
                Sintaksa = "INSERT INTO AdresarDostavaDodatno (ID,ID2,MT,Kasa,Naziv,Adresa,Grad,KontaktOsoba,OIB,Email,Odjel,Kat,Napomena1,Napomena2) " & _
                           "Values (" & nudID.Value & "," & Broj2 & "," & cboMT.SelectedValue & "," & cboKasa.SelectedValue & ",'" & Replace(txtNaziv.Text, "'", "''") & "','" & Replace(txtAdresa.Text, "'", "''") & "','" & Replace(txtGrad.Text, "'", "''") & "','" & Replace(txtKontaktOsoba.Text, "'", "''") & "','" & Replace(txtOIB.Text, "'", "''") & "','" & Replace(txtEmail.Text, "'", "''") & "','" & Replace(txtOdjel.Text, "'", "''") & "','" & Replace(txtKat.Text, "'", "''") & "','" & Replace(txtNapomena1.Text, "'", "''") & "','" & Replace(txtNapomena2.Text, "'", "''") & "')"
                myCommand.CommandText = Sintaksa
                myCommand.ExecuteNonQuery()
                ' NoviBroj and Broj2 are kept so the new row can be found in the grid after the
                ' refresh.
                NoviBroj = CType(nudID.Value, Int64)
            ElseIf nudID.Value <> 0 And nudID2.Value <> 0 Then
                NoviBroj = CType(nudID.Value, Int64)
                Broj2 = CType(nudID2.Value, Int64)
                ' The UPDATE matches on ID and ID2 only and changes just the detail columns; MT,
                ' Kasa and the phone stay as they were.
                Sintaksa = "UPDATE AdresarDostavaDodatno " & _
                           "SET Naziv='" & Replace(txtNaziv.Text, "'", "''") & "', " & _
                               "Adresa='" & Replace(txtAdresa.Text, "'", "''") & "', " & _
                               "Grad='" & Replace(txtGrad.Text, "'", "''") & "', " & _
                               "KontaktOsoba='" & Replace(txtKontaktOsoba.Text, "'", "''") & "', " & _
                               "OIB='" & Replace(txtOIB.Text, "'", "''") & "', " & _
                               "Email='" & Replace(txtEmail.Text, "'", "''") & "', " & _
                               "Odjel='" & Replace(txtOdjel.Text, "'", "''") & "', " & _
                               "Kat='" & Replace(txtKat.Text, "'", "''") & "', " & _
                               "Napomena1='" & Replace(txtNapomena1.Text, "'", "''") & "', " & _
                               "Napomena2='" & Replace(txtNapomena2.Text, "'", "''") & "' " & _
                               "Where ID=" & nudID.Value & " and ID2=" & nudID2.Value
                myCommand.CommandText = Sintaksa
                myCommand.ExecuteNonQuery()

            End If

            ' After the refresh the saved row is looked up by NoviBroj and Broj2, selected, and
            ' scrolled so three rows stay visible above it.
            Prikaz()
            Try
                If dgvKupci.RowCount > 0 Then
                    For i As Integer = 0 To dgvKupci.RowCount - 1
                        If dgvKupci.Rows(i).Cells("ID").Value = NoviBroj And dgvKupci.Rows(i).Cells("ID2").Value = Broj2 Then
                            dgvKupci.ClearSelection()
                            dgvKupci.Rows(i).Selected = True
                            If i >= 3 Then
                                ' For example, a match at row 10 makes row 7 the first visible
                                ' row, while matches at rows 0 to 2 scroll to the top.
                                dgvKupci.FirstDisplayedScrollingRowIndex = i - 3
                            Else
                                dgvKupci.FirstDisplayedScrollingRowIndex = 0
                            End If
                            Exit For
                        End If
                    Next
                End If

            Catch ex As Exception

            End Try
            ' Only a successful save resets the form to new-phone mode; the selection in the grid
            ' stays as set above.
            nudID.Value = 0
            nudID2.Value = 0
            txtTelefon.Clear()
            txtNaziv.Clear()
            txtAdresa.Clear()
            txtGrad.Clear()
            txtKontaktOsoba.Clear()
            txtOIB.Clear()
            txtEmail.Clear()
            txtOdjel.Clear()
            txtKat.Clear()
            txtNapomena1.Clear()
            txtNapomena2.Clear()

            txtTelefon.Enabled = True
            txtTelefon.Focus()
            poruka_radim(True, "", "")
            Poruka(ml_string(3316, "PODACI USPJEŠNO SPREMLJENI"))
        Catch ex As Exception

            ' The form is not reset on failure, so nudID and nudID2 still show which operation
            ' failed and choose the matching message. The first two branches show the same
            ' new-entry message.
            poruka_radim(True, "", "")
            If nudID.Value = 0 And nudID2.Value = 0 Then
                XtraMessageBox.Show(ml_string(3317, "GREŠKA PRI UNOSU NOVE ADRESE DOSTAVE") + vbCrLf + vbCrLf + ex.Message, ml_string(3311, "NOVI UNOS ADRESE DOSTAVE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf nudID.Value <> 0 And nudID2.Value = 0 Then
                XtraMessageBox.Show(ml_string(3317, "GREŠKA PRI UNOSU NOVE ADRESE DOSTAVE") + vbCrLf + vbCrLf + ex.Message, ml_string(3311, "NOVI UNOS ADRESE DOSTAVE"), MessageBoxButtons.OK, MessageBoxIcon.Error)

            ElseIf nudID.Value <> 0 And nudID2.Value <> 0 Then
                XtraMessageBox.Show(ml_string(3318, "GREŠKA PRI PROMJENI ADRESE DOSTAVE") + vbCrLf + vbCrLf + ex.Message, ml_string(3313, "PROMJENA ADRESE DOSTAVE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try


    End Sub

    ''' <summary>
    ''' Prepares a further address for the phone that is already loaded: it keeps ID and the phone
    ''' number, sets ID2 to 0 so btnSpremi inserts a new ID2, and clears the address fields.
    ''' </summary>
    Private Sub btnNovaAdresaIstiBroj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovaAdresaIstiBroj.Click
        If OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Exit Sub
        End If
        Try
            ' nudID is nonzero only after a row was loaded through CellClick; without that there
            ' is no phone to attach the address to.
            If nudID.Value = 0 Then
                Poruka(ml_string(3319, "ODABERITE BROJ TELEFONA"))
                Exit Sub
            End If

            ' The ID is read again from the selected grid row; if nothing is selected,
            ' SelectedRows(0) throws and the Catch exits quietly.
            nudID.Value = dgvKupci.SelectedRows(0).Cells("ID").Value
            nudID2.Value = 0
            txtTelefon.Text = dgvKupci.SelectedRows(0).Cells("BrojTelefona").Value

            txtNaziv.Clear()
            txtAdresa.Clear()
            txtGrad.Clear()
            txtKontaktOsoba.Clear()
            txtOIB.Clear()
            txtEmail.Clear()
            txtOdjel.Clear()
            txtKat.Clear()
            txtNapomena1.Clear()
            txtNapomena2.Clear()

            txtTelefon.Enabled = False
            txtNaziv.Focus()
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    Private Sub txtTelefon_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTelefon.GotFocus
        ' Selecting the whole text on focus lets typing replace the old value; every text box
        ' below repeats this pattern.
        txtTelefon.Select(0, Len(txtTelefon.Text))
        txtTelefon.Focus()
    End Sub

    Private Sub txtTelefon_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTelefon.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtTelefon_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTelefon.LostFocus

    End Sub

    Private Sub txtTelefon_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTelefon.TextChanged

    End Sub


    Private Sub txtNaziv_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNaziv.GotFocus
        txtNaziv.Select(0, Len(txtNaziv.Text))
        txtNaziv.Focus()
    End Sub

    Private Sub txtNaziv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNaziv.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtNaziv_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNaziv.LostFocus

    End Sub

    Private Sub txtNaziv_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNaziv.TextChanged

    End Sub


    Private Sub txtAdresa_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAdresa.GotFocus
        txtAdresa.Select(0, Len(txtAdresa.Text))
        txtAdresa.Focus()
    End Sub

    Private Sub txtAdresa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAdresa.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtAdresa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAdresa.LostFocus

    End Sub

    Private Sub txtAdresa_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAdresa.TextChanged

    End Sub


    Private Sub txtGrad_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGrad.GotFocus
        txtGrad.Select(0, Len(txtGrad.Text))
        txtGrad.Focus()
    End Sub

    Private Sub txtGrad_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGrad.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtGrad_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGrad.LostFocus

    End Sub

    Private Sub txtGrad_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGrad.TextChanged

    End Sub

    Private Sub txtKontaktOsoba_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKontaktOsoba.GotFocus
        txtKontaktOsoba.Select(0, Len(txtKontaktOsoba.Text))
        txtKontaktOsoba.Focus()
    End Sub

    Private Sub txtKontaktOsoba_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKontaktOsoba.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtKontaktOsoba_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKontaktOsoba.LostFocus

    End Sub

    Private Sub txtKontaktOsoba_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKontaktOsoba.TextChanged

    End Sub

    Private Sub txtOIB_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOIB.GotFocus
        txtOIB.Select(0, Len(txtOIB.Text))
        txtOIB.Focus()
    End Sub

    Private Sub txtOIB_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOIB.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtOIB_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOIB.LostFocus

    End Sub

    Private Sub txtOIB_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOIB.TextChanged

    End Sub

    Private Sub txtEmail_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmail.GotFocus
        txtEmail.Select(0, Len(txtEmail.Text))
        txtEmail.Focus()
    End Sub

    Private Sub txtEmail_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEmail.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtEmail_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmail.LostFocus

    End Sub

    Private Sub txtEmail_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmail.TextChanged

    End Sub

    Private Sub txtOdjel_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOdjel.GotFocus
        txtOdjel.Select(0, Len(txtOdjel.Text))
        txtOdjel.Focus()
    End Sub

    Private Sub txtOdjel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOdjel.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtOdjel_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOdjel.LostFocus

    End Sub

    Private Sub txtOdjel_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOdjel.TextChanged

    End Sub

    Private Sub txtKat_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKat.GotFocus
        txtKat.Select(0, Len(txtKat.Text))
        txtKat.Focus()
    End Sub

    Private Sub txtKat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKat.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtKat_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKat.LostFocus

    End Sub

    Private Sub txtKat_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKat.TextChanged

    End Sub

    Private Sub txtNapomena1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNapomena1.GotFocus
        txtNapomena1.Select(0, Len(txtNapomena1.Text))
        txtNapomena1.Focus()
    End Sub

    Private Sub txtNapomena1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNapomena1.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtNapomena1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNapomena1.LostFocus

    End Sub

    Private Sub txtNapomena1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNapomena1.TextChanged

    End Sub

    Private Sub txtNapomena2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNapomena2.GotFocus
        txtNapomena2.Select(0, Len(txtNapomena2.Text))
        txtNapomena2.Focus()
    End Sub

    Private Sub txtNapomena2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNapomena2.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtNapomena2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNapomena2.LostFocus

    End Sub

    Private Sub txtNapomena2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNapomena2.TextChanged

    End Sub
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' postavi_boje runs after InitializeComponent, when the form's controls already exist, and
        ' its return value becomes the form's background color.
        Me.BackColor = postavi_boje(Me)
        ' Add any initialization after the InitializeComponent() call.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub
End Class
