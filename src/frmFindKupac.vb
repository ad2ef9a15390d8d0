''' <summary>
''' A modal lookup dialog for choosing a partner from one of two address tables. FindPartner is the
''' entry point: it sets the mode, loads the grid, shows the form and returns the chosen ID.
''' mVrstaPlacanja holds the mode: 3 searches Adresar filtered by the Kupac/Dobavljac checkboxes,
''' and 99999999 searches AdresarEvidencijski and shows the new and edit buttons. Typing in txtInput
''' re-queries by name prefix, and the grid's key handler forwards typed keys into txtInput so
''' searching continues while the grid has focus. Every closing handler sets mbCancel, which
''' FindPartner reads after ShowDialog returns.
''' </summary>
Public Class frmFindKupac
    Inherits DevExpress.XtraEditors.XtraForm
    Public mbCancel As Boolean
    ''' <summary>
    ''' Mode switch read by txtInput_TextChanged: the default 99999999 queries AdresarEvidencijski,
    ''' and 3 queries Adresar using the checkboxes.
    ''' </summary>
    Public mVrstaPlacanja As Integer = 99999999
    Public mIzmjenaKupca As Boolean = False
    Public mNoviKupac As Boolean = False
    ''' <summary>
    ''' FindPartner returns this instead of the grid selection when mNoviKupac or mIzmjenaKupca is
    ''' set.
    ''' </summary>
    Public mKupac As Long = 0


    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is shared, so this replaces the localizer for all DevExpress controls
        ' in the process, not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub
    Private Sub txtInput_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput.GotFocus
    End Sub

    Private Sub txtInput_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInput.KeyDown
        If e.KeyCode = Keys.Escape Then
            mbCancel = True
            Me.Close()
        End If
        ' Up or Down moves focus to the grid so the arrow keys browse rows instead of moving the
        ' caret.
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            dgvKupci.Select()
        End If
    End Sub

    Private Sub txtInput_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput.LostFocus
    End Sub

    Private Sub txtInput_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput.TextChanged


        If mVrstaPlacanja = 99999999 Then
            ' Prefix search: typing "Ma" gives LIKE 'Ma%'. Apostrophes are doubled so a name
            ' containing one stays inside the SQL string literal.
            dgvKupci.DataSource = SelectResult("Select ID,Naziv from AdresarEvidencijski WHERE Naziv like '" & txtInput.Text.Replace("'", "''") & "%' order by naziv", Nothing, True)
        ElseIf mVrstaPlacanja = 3 Then

            ' If both checkboxes are cleared, no branch runs and the grid keeps its previous
            ' results.
            If chkKupac.Checked = True And chkDobavljac.Checked = True Then
                dgvKupci.DataSource = SelectResult("Select ID,NazivTvrtke from Adresar WHERE (Kupac=1 or Dobavljac=1) and NazivTvrtke like '" & txtInput.Text.Replace("'", "''") & "%' order by NazivTvrtke", Nothing, True)

            ElseIf chkKupac.Checked = True And chkDobavljac.Checked = False Then
                dgvKupci.DataSource = SelectResult("Select ID,NazivTvrtke from Adresar WHERE Kupac=1 and NazivTvrtke like '" & txtInput.Text.Replace("'", "''") & "%' order by NazivTvrtke", Nothing, True)
            ElseIf chkKupac.Checked = False And chkDobavljac.Checked = True Then
                dgvKupci.DataSource = SelectResult("Select ID,NazivTvrtke from Adresar WHERE Dobavljac=1 and NazivTvrtke like '" & txtInput.Text.Replace("'", "''") & "%' order by NazivTvrtke", Nothing, True)
            End If
        End If
        ' Runs after every rebind so the ID column stays hidden; each query therefore has to
        ' select ID first.
        Grid()
    End Sub

    Private Sub dgvKupci_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvKupci.DoubleClick
        mbCancel = False
        Me.Close()
    End Sub

    Private Sub dgvKupci_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvKupci.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key stops the grid from moving to the next row on Enter, so the row
            ' the user saw is the one returned.
            e.SuppressKeyPress = True
            mbCancel = False
            Me.Close()

        ElseIf e.KeyCode = Keys.Escape Then
            Me.mbCancel = True
            Me.Close()

        ElseIf e.KeyCode = Keys.F5 Then
            txtInput.Select()

        ElseIf e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then

        ElseIf e.KeyCode = Keys.Back Then
            ' The guard is needed because Mid with a length of -1 throws on empty text.
            If Len(txtInput.Text) <> 0 Then
                txtInput.Text = Mid(txtInput.Text, 1, Len(txtInput.Text) - 1)

            End If

        ElseIf e.KeyCode = 186 Then
            txtInput.Text &= "Č"

        ElseIf e.KeyCode = 219 Then
            txtInput.Text &= "Š"

        ElseIf e.KeyCode = 221 Then
            txtInput.Text &= "Đ"

        ElseIf e.KeyCode = 220 Then
            txtInput.Text &= "Ž"

        ElseIf e.KeyCode = 222 Then
            txtInput.Text &= "Ć"

        ElseIf e.KeyCode >= Keys.NumPad0 And e.KeyCode <= Keys.NumPad9 Then
            ' Converts a numpad key to its digit: NumPad5 is 101, 101 - 96 + 48 = 53, which is
            ' "5".
            txtInput.Text &= Chr(CInt(e.KeyCode) - CInt(Keys.NumPad0) + 48)

        ElseIf (e.KeyCode >= Keys.A And e.KeyCode <= Keys.Z) Or (e.KeyCode >= Keys.D0 And e.KeyCode <= Keys.D9) Or e.KeyCode = Keys.Space Then
            ' Key codes for A–Z, D0–D9 and Space equal their character codes, so letters are
            ' always appended in upper case.
            txtInput.Text &= Chr(e.KeyCode)
        End If
    End Sub

    Private Sub btnOdaberi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOdaberi.Click
        mbCancel = False
        Me.Close()
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        mbCancel = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns the chosen ID, or 0 on cancel, on an exception or on an empty grid. mMT filters the
    ''' query only in the AdresarEvidencijski mode.
    ''' </summary>
    Public Function FindPartner(ByVal mMT As Long, Optional ByVal mRacunOtpremnica As Boolean = False, Optional ByVal mVirman As Boolean = True, Optional ByVal Kupac As Boolean = True, Optional ByVal Dobavljac As Boolean = False) As Long

        nudMT.Value = mMT
        If mVirman Then
            chkKupac.Checked = Kupac
            chkDobavljac.Checked = Dobavljac
            mVrstaPlacanja = 3
            If mRacunOtpremnica Then
                Me.Text = ml_string(3816, "PRETRAŽIVANJE PARTNERA")
            Else
                Me.Text = ml_string(3817, "PRETRAŽIVANJE PARTNERA ( VIRMAN )")
            End If

            btnNoviKupac.Visible = False
            btnIzmjenaKupca.Visible = False

            If Kupac = True And Dobavljac = True Then
                dgvKupci.DataSource = SelectResult("Select ID,NazivTvrtke from Adresar WHERE Kupac=1 or Dobavljac=1 ORDER BY NazivTvrtke", Nothing, True)
            ElseIf Kupac = True And Dobavljac = False Then
                dgvKupci.DataSource = SelectResult("Select ID,NazivTvrtke from Adresar WHERE Kupac=1 ORDER BY NazivTvrtke", Nothing, True)
            ElseIf Kupac = False And Dobavljac = True Then
                dgvKupci.DataSource = SelectResult("Select ID,NazivTvrtke from Adresar WHERE Dobavljac=1 ORDER BY NazivTvrtke", Nothing, True)
            End If
        Else
            mVrstaPlacanja = 99999999
            Me.Text = "PRETRAŽIVANJE - UNOS - IZMJENA KUPACA"
            btnNoviKupac.Visible = True
            btnIzmjenaKupca.Visible = True
            ' mMT is a Long, so it is concatenated without quotes.
            dgvKupci.DataSource = SelectResult("Select ID,Naziv from AdresarEvidencijski where MT=" & mMT & " ORDER BY Naziv", Nothing, True)
        End If

        ' SendKeys only queues the keystroke. It is handled once the dialog is shown and
        ' processing messages.
        SendKeys.Send("{DOWN}")
        Grid()
        ' An exception from the dialog is treated as a cancel, so 0 is returned.
        Try
            ' Starts out as cancel, so closing with the title-bar button, which no handler covers,
            ' returns 0.
            mbCancel = True
            Me.ShowDialog()
        Catch ex As Exception
            mbCancel = True
        End Try

        If mbCancel = False Then
            If mNoviKupac = False And mIzmjenaKupca = False Then
                ' With an empty grid, GoTo 1 skips both the assignment and Close, so the function
                ' returns its default of 0.
                If dgvKupci.Rows.Count = 0 Then
                    GoTo 1
                Else
                    FindPartner = dgvKupci.SelectedRows(0).Cells("ID").Value
                End If
            Else
                If dgvKupci.Rows.Count = 0 Then
                    GoTo 1
                Else
                    ' After the new or edit buttons have been used, mKupac takes priority over the
                    ' grid selection.
                    FindPartner = mKupac
                End If
            End If

        Else
            FindPartner = 0
        End If

        ' ShowDialog has already returned here, so this only closes the hidden form.
        Me.Close()
1:

    End Function
    Sub Grid()

        dgvKupci.Columns(0).Visible = False
        ' Column 1 is the name column, Naziv or NazivTvrtke depending on the query, widened to 612
        ' pixels.
        dgvKupci.Columns(1).Width = 612

    End Sub

    Private Sub btnNoviKupac_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNoviKupac.Click
        mNoviKupac = True
        mIzmjenaKupca = False

        ' frmNoviKupac is the shared default instance, so every field is reset here. ID 0 marks a
        ' new record.
        frmNoviKupac.nudIDKupca.Value = 0

        frmNoviKupac.txtMB.Text = ""
        frmNoviKupac.txtOIB.Text = ""
        frmNoviKupac.txtNaziv.Text = ""
        frmNoviKupac.txtAdresa.Text = ""
        frmNoviKupac.txtPTT.Clear()
        frmNoviKupac.txtGrad.Text = ""
        frmNoviKupac.txtDrzava.Text = ""
        frmNoviKupac.nudIDDrzave.Value = 0
        ' The new partner inherits the MT that FindPartner was given.
        frmNoviKupac.nudMT.Value = nudMT.Value
        frmNoviKupac.txtMB.Focus()
        frmNoviKupac.ShowDialog()
    End Sub

    Private Sub btnIzmjenaKupca_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnIzmjenaKupca.Click
        mNoviKupac = False
        mIzmjenaKupca = True

        ' The edit flag is already set even when there is no row to edit.
        If dgvKupci.RowCount > 0 Then
            frmNoviKupac.nudIDKupca.Value = dgvKupci.SelectedRows(0).Cells("ID").Value
            ' Reloads the full record by ID. Rows(0) assumes the record still exists.
            Dim tblKupac As DataTable = SelectResult("Select * from AdresarEvidencijski where id=" & dgvKupci.SelectedRows(0).Cells("ID").Value, Nothing, True)
            frmNoviKupac.txtMB.Text = tblKupac.Rows(0).Item("MB").ToString()
            ' The OIB box is filled from the PB column.
            frmNoviKupac.txtOIB.Text = tblKupac.Rows(0).Item("PB").ToString()
            frmNoviKupac.txtNaziv.Text = tblKupac.Rows(0).Item("Naziv").ToString()
            frmNoviKupac.txtAdresa.Text = tblKupac.Rows(0).Item("Adresa").ToString()
            frmNoviKupac.txtPTT.Text = tblKupac.Rows(0).Item("PTT").ToString()
            frmNoviKupac.txtGrad.Text = tblKupac.Rows(0).Item("Grad").ToString()
            frmNoviKupac.txtDrzava.Text = tblKupac.Rows(0).Item("Drzava").ToString()
            frmNoviKupac.nudIDDrzave.Value = tblKupac.Rows(0).Item("id_drzave")
            frmNoviKupac.nudMT.Value = tblKupac.Rows(0).Item("MT")
            frmNoviKupac.txtMB.Focus()
            frmNoviKupac.ShowDialog()
        End If
    End Sub

    Private Sub frmFindKupac_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
