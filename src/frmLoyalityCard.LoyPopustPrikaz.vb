' Maintains extra discount bands for one loyalty card, switches the form between single-card and
' card-group modes, and shows a card's limits from a remote loyalty service. Saving first writes
' the card's extra discount days to LoyalityCard, then inserts or updates a LoyalityDodatniPopust
' row depending on whether nudIDPopust is zero. After a successful save or delete, the editors are
' reset through PrazniPopust and the band list is reloaded through UcitajDodatnePopuste. Saving
' and deleting are both refused unless the current database is the main one. Selecting an owner
' loads that owner's cards and records in mSelectedGrid whether the owner grid had rows.
Imports DevExpress.XtraEditors

Partial Public Class frmLoyalityCard
  Inherits DevExpress.XtraEditors.XtraForm

  Dim mNoviUnos As Boolean = False
  ''' <summary>
  ''' Set to 1 after the owner grid had rows and the card grid was reloaded for the selected owner,
  ''' and to 0 when the owner grid is empty.
  ''' </summary>
  Dim mSelectedGrid As Integer = 0

  Private WithEvents COMPort As New System.IO.Ports.SerialPort()

  Public Delegate Sub StringSubPointer(Buffer As String)

  Public Sub New()
    InitializeComponent()
    ' The style helper returns the colour, and the form applies it as its own background.
    Me.BackColor = mod_style.postavi_boje(Me)
    ' Localizer.Active is a static DevExpress setting, so this localizer then applies to every
    ' DevExpress control in the application, not only this form.
    DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
  End Sub

  Private Sub btnSpremiLoyPopust_Click(sender As System.Object, e As System.EventArgs) Handles btnSpremiLoyPopust.Click
    ' Master data may only be changed on the main database, so the handler stops before any
    ' command is built.
    If OvaBaza.IsGlavna = False Then
      Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
      Windows.Forms.Application.DoEvents()
      Exit Sub
    End If

    Dim Query As String = ""
    Dim myCmd As New SqlClient.SqlCommand("", myConnection)
    ' One command object serves both statements below; only CommandText is swapped, so the
    ' @Kartica parameter carries over to each query.
    myCmd.Parameters.AddWithValue("@Kartica", txtKartica.Text)
    Try

      ' The days update runs only if the card row exists; when no row is found, nothing is updated
      ' here, but the discount band is still saved.
      Dim dtLoy As DataTable = SelectResult("Select * from LoyalityCard where Kartica='" & Replace(txtKartica.Text, "'", "''") & "'", , True)
      If dtLoy.Rows.Count > 0 Then
        Query = "Update LoyalityCard SET DodatniPopustDana=" & nudPopustDani.Value & " where Kartica=@Kartica"
        myCmd.CommandText = Query
        myCmd.ExecuteNonQuery()
      End If

    Catch ex As Exception
      DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4511, "GREŠKA PRI SPREMANJU POPUSTA") & vbNewLine & vbNewLine & ex.Message, ml_string(4512, "LOYALITY DODATNI POPUSTI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
      ' Leaving here means a failed days update also prevents the discount band from being
      ' written.
      Exit Sub
    End Try


    Try
      ' An ID of 0 marks a band that is not yet stored, so it is inserted; any other value updates
      ' that stored row.
      If nudIDPopust.Value = 0 Then
        ' Decimals are converted to text using the current culture, so a Croatian setting yields
        ' "12,50"; the comma is replaced to give "12.50" for SQL. Aktivno is stored as 1 or 0, and
        ' VrstaPopusta as the combo's index position.
        Query = "INSERT INTO LoyalityDodatniPopust (Kartica,MinIznos,MaxIznos,Popust,Aktivno,VrstaPopusta) Values ( @Kartica," & Replace(nudMin.Value, ",", ".") & "," & Replace(nudMax.Value, ",", ".") & "," & Replace(nudPopustDodatno.Value, ",", ".") & "," & IIf(chkAktivno.Checked = True, 1, 0) & "," & cboVrstaDodatnogPopusta.SelectedIndex & ");" & _
              " SELECT ID FROM LoyalityDodatniPopust WHERE (ID = SCOPE_IDENTITY())"
        myCmd.CommandText = Query
        ' ExecuteScalar returns the first column of the first row, which here is the new ID from
        ' the trailing SELECT on SCOPE_IDENTITY().
        nudIDPopust.Value = myCmd.ExecuteScalar
      Else
        ' The WHERE clause matches both the band ID and the card, so a band is changed only under
        ' the card currently entered.
        Query = "UPDATE LoyalityDodatniPopust SET MinIznos=" & Replace(nudMin.Value, ",", ".") & "," & " MaxIznos=" & Replace(nudMax.Value, ",", ".") & "," & " Popust=" & Replace(nudPopustDodatno.Value, ",", ".") & "," & " Aktivno=" & IIf(chkAktivno.Checked = True, 1, 0) & "," & " VrstaPopusta=" & cboVrstaDodatnogPopusta.SelectedIndex & " where ID = " & nudIDPopust.Value & " and Kartica=@Kartica"
        myCmd.CommandText = Query
        myCmd.ExecuteNonQuery()
      End If

      ' The editor is cleared next and no band stays selected, so the delete button is hidden.
      btnBrisiLoyPopust.Visible = False
      PrazniPopust()
      UcitajDodatnePopuste()
      nudMin.Focus()

    Catch ex As Exception
      DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4511, "GREŠKA PRI SPREMANJU POPUSTA") & vbNewLine & vbNewLine & ex.Message, ml_string(4512, "LOYALITY DODATNI POPUSTI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
      Exit Sub

    End Try


  End Sub

  Private Sub PrazniPopust()
    ' Resetting the ID to 0 puts the next save into insert mode. The discount type combo is left
    ' unchanged.
    nudIDPopust.Value = 0
    nudMin.Value = 0
    nudMax.Value = 0
    nudPopustDodatno.Value = 0
    chkAktivno.Checked = False
  End Sub

  Private Sub btnBrisiLoyPopust_Click(sender As System.Object, e As System.EventArgs) Handles btnBrisiLoyPopust.Click
    If OvaBaza.IsGlavna = False Then
      Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
      Windows.Forms.Application.DoEvents()
      Exit Sub
    End If

    ' Only an explicit No cancels; any other answer goes ahead with the delete.
    If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3412, "BRISANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
      Exit Sub
    End If

    Dim Query As String = ""
    Dim myCmd As New SqlClient.SqlCommand("", myConnection)
    myCmd.Parameters.AddWithValue("@Kartica", txtKartica.Text)
    Try
      ' The delete is limited to the band ID together with the current card.
      Query = "DELETE FROM LoyalityDodatniPopust where ID=" & nudIDPopust.Value & " and Kartica=@Kartica"
      myCmd.CommandText = Query
      myCmd.ExecuteNonQuery()
      btnBrisiLoyPopust.Visible = False
      PrazniPopust()
      UcitajDodatnePopuste()

    Catch ex As Exception
      DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4513, "GREŠKA PRI BRISANJU POPUSTA") & vbNewLine & vbNewLine & ex.Message, ml_string(4512, "LOYALITY DODATNI POPUSTI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
      Exit Sub

    End Try

  End Sub

  Private Sub cboVrstaDodatnogPopusta_GotFocus(sender As Object, e As System.EventArgs) Handles cboVrstaDodatnogPopusta.GotFocus

  End Sub

  Private Sub cboVrstaDodatnogPopusta_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cboVrstaDodatnogPopusta.KeyDown
    ' Enter is turned into Tab, so pressing it moves focus to the next control.
    If e.KeyCode = Keys.Enter Then
      SendKeys.Send(vbTab)
    End If
  End Sub

  Private Sub cboVrstaDodatnogPopusta_LostFocus(sender As Object, e As System.EventArgs) Handles cboVrstaDodatnogPopusta.LostFocus

  End Sub

  Private Sub txtPretragaPoImenu_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPretragaPoImenu.TextChanged
    ' The grid is refiltered on every keystroke, using the search text as entered.
    Grid(txtPretragaPoImenu.Text)
  End Sub

  ''' <summary>
  ''' Changing the selection raises CheckedChanged on both radio buttons, so PrikazLoyality runs
  ''' once from each handler.
  ''' </summary>
  Private Sub rbLoyalityCard_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbLoyalityCard.CheckedChanged
    PrikazLoyality()
  End Sub

  Private Sub rbLoyalityGrupe_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbLoyalityGrupe.CheckedChanged
    PrikazLoyality()
  End Sub

  ''' <summary>
  ''' Clears the grid filter, the card number and the editors, then sets the labels and visible
  ''' fields for the mode that is checked.
  ''' </summary>
  Private Sub PrikazLoyality()
    Grid("")
    txtKartica.Text = ""
    Brisi()

    ' The first configured card-reader prefix that matches, checked in the order Prefix, Prefix2,
    ' Prefix3, is removed; for example, prefix ";" turns ";12345" into "12345". An empty setting
    ' matches any text, so that branch is taken and nothing is removed.
    If (GetSetting("Bratenex", "OM", "MSRPrefix", "") <> "" Or GetSetting("Bratenex", "OM", "MSRPrefix2", "") <> "" Or GetSetting("Bratenex", "OM", "MSRPrefix3", "") <> "") Then
      If Mid(txtKartica.Text, 1, Len(GetSetting("Bratenex", "OM", "MSRPrefix", ""))) = GetSetting("Bratenex", "OM", "MSRPrefix", "") Then
        txtKartica.Text = Mid(txtKartica.Text, Len(GetSetting("Bratenex", "OM", "MSRPrefix", "")) + 1)
      ElseIf Mid(txtKartica.Text, 1, Len(GetSetting("Bratenex", "OM", "MSRPrefix2", ""))) = GetSetting("Bratenex", "OM", "MSRPrefix2", "") Then
        txtKartica.Text = Mid(txtKartica.Text, Len(GetSetting("Bratenex", "OM", "MSRPrefix2", "")) + 1)
      ElseIf Mid(txtKartica.Text, 1, Len(GetSetting("Bratenex", "OM", "MSRPrefix3", ""))) = GetSetting("Bratenex", "OM", "MSRPrefix3", "") Then
        txtKartica.Text = Mid(txtKartica.Text, Len(GetSetting("Bratenex", "OM", "MSRPrefix3", "")) + 1)
      End If
    End If

    ' Suffixes are handled the same way from the end of the text; for example, suffix "?" turns
    ' "12345?" into "12345".
    If (GetSetting("Bratenex", "OM", "MSRSufix", "") <> "" Or GetSetting("Bratenex", "OM", "MSRSufix2", "") <> "" Or GetSetting("Bratenex", "OM", "MSRSufix3", "") <> "") Then

      If Microsoft.VisualBasic.Right(txtKartica.Text, Len(GetSetting("Bratenex", "OM", "MSRSufix", ""))) = GetSetting("Bratenex", "OM", "MSRSufix", "") Then
        txtKartica.Text = Mid(txtKartica.Text, 1, Len(txtKartica.Text) - Len(GetSetting("Bratenex", "OM", "MSRSufix", "")))
      ElseIf Microsoft.VisualBasic.Right(txtKartica.Text, Len(GetSetting("Bratenex", "OM", "MSRSufix2", ""))) = GetSetting("Bratenex", "OM", "MSRSufix2", "") Then
        txtKartica.Text = Mid(txtKartica.Text, 1, Len(txtKartica.Text) - Len(GetSetting("Bratenex", "OM", "MSRSufix2", "")))
      ElseIf Microsoft.VisualBasic.Right(txtKartica.Text, Len(GetSetting("Bratenex", "OM", "MSRSufix3", ""))) = GetSetting("Bratenex", "OM", "MSRSufix3", "") Then
        txtKartica.Text = Mid(txtKartica.Text, 1, Len(txtKartica.Text) - Len(GetSetting("Bratenex", "OM", "MSRSufix3", "")))
      End If
    End If

    If rbLoyalityCard.Checked = True Then
      dgLoyalityOwner.Visible = True
      cboLoyGrupa.Enabled = True

      ' The first SELECT adds a "no group" option with ID 0, one row for each row in Config. ORDER
      ' BY applies to the whole union, so this option is sorted alphabetically among the group
      ' names.
      Dim dtGrupa As DataTable = SelectResult("Select 0 LoycardID, 'BEZ GRUPE UVJETA' Kartica from Config UNION ALL Select LoycardID,Kartica from LoyalityCard where isnull(IsGrupa,0)=1 order by Kartica", , True)
      cboLoyGrupa.DataSource = dtGrupa
      cboLoyGrupa.DisplayMember = "Kartica"
      cboLoyGrupa.ValueMember = "LoyCardID"

      lblkartica.Text = "Kartica"
      If dgLoyalityCard.Columns("Kartica") IsNot Nothing Then
        dgLoyalityCard.Columns("Kartica").HeaderText = "Kartica"
      End If


      ' Card mode shows the owner, address, validity, city, postal code and OIB fields.
      lblkorisnik.Visible = True
      txtKorisnik.Visible = True
      lbladresa.Visible = True
      txtAdresa.Visible = True
      lblmail.Visible = True
      txtEmail.Visible = True
      lblvrijediod.Visible = True
      lblvrijedido.Visible = True
      dtpKorisnikOd.Visible = True
      dtpVrijediDo.Visible = True
      lblgrad.Visible = True
      txtGrad.Visible = True
      nudPTT.Visible = True
      lbloib.Visible = True
      txtOIB.Visible = True

    ElseIf rbLoyalityGrupe.Checked = True Then
      ' Group mode hides the owner grid, disables group selection and hides all personal fields.
      dgLoyalityOwner.Visible = False
      cboLoyGrupa.Enabled = False


      lblkartica.Text = "Grupa"
      If dgLoyalityCard.Columns("Kartica") IsNot Nothing Then
        dgLoyalityCard.Columns("Kartica").HeaderText = "Grupa"
      End If


      lblkorisnik.Visible = False
      txtKorisnik.Visible = False
      lbladresa.Visible = False
      txtAdresa.Visible = False
      lblmail.Visible = False
      txtEmail.Visible = False
      lblvrijediod.Visible = False
      lblvrijedido.Visible = False
      dtpKorisnikOd.Visible = False
      dtpVrijediDo.Visible = False
      lblgrad.Visible = False
      txtGrad.Visible = False
      nudPTT.Visible = False
      lbloib.Visible = False
      txtOIB.Visible = False
    End If
  End Sub

  Private Sub dgLoyalityOwner_SelectionChanged(sender As Object, e As System.EventArgs) Handles dgLoyalityOwner.SelectionChanged
    Try
      If dgLoyalityOwner.RowCount > 0 Then
        ' The third cell of the selected owner row supplies the KorisnikID. Any error is
        ' swallowed, so the card grid and mSelectedGrid keep their previous values.
        dgLoyalityCard.DataSource = SelectResult("Select * from LoyalityCard where KorisnikID=" & dgLoyalityOwner.SelectedRows(0).Cells(2).Value, , True)
        mSelectedGrid = 1
      Else
        mSelectedGrid = 0
      End If
    Catch ex As Exception

    End Try

  End Sub

  Private Sub dgLoyalityCard_Enter(sender As Object, e As System.EventArgs) Handles dgLoyalityCard.Enter
    ' The search label shows which grid last received focus.
    lblpretraga.Text = ml_string(4514, "Pretraga po kartici")
  End Sub

  Private Sub dgLoyalityOwner_Enter(sender As Object, e As System.EventArgs) Handles dgLoyalityOwner.Enter
    lblpretraga.Text = ml_string(4515, "Pretraga po korisniku")
  End Sub

  Private Sub btn_LoySRVInfo_Click(sender As System.Object, e As System.EventArgs) Handles btn_LoySRVInfo.Click
    ' The remote lookup runs only when the service is enabled and the form is in card mode, not
    ' group mode.
    If mSmartLoySRV = True And Not rbLoyalityGrupe.Checked Then
      Dim objSMARTSRV As New SmartSRVConector.Clients("https://loyalty.ralterix.example/Service.svc", "https://data.ralterix.example/Service.svc", "loyalty.user", "<LOYALTY_PASSWORD>", "data.user", "<DATA_PASSWORD>")
      Dim nLimiti As New SmartSRVConector.SmartLoyInfoResp

      Try
        ' Limits are requested for the company's OIB, the entered card and the current time.
        nLimiti = objSMARTSRV.DajLoyCardLimitInfo(mOIB, txtKartica.Text, DateTime.Now)

        ' A negative limit is shown as "not defined". Other limits are formatted with two decimals
        ' and a thousands separator, so 1234.5 shows as 1,234.50 under an English culture.
        MsgBox(ml_string(4516, "Status   : ") & nLimiti.status & vbNewLine & _
               ml_string(4517, "Korisnik : ") & nLimiti.NazivKorisnika & vbNewLine & _
               ml_string(4518, "D.limit iznosa : ") & If(nLimiti.DnevniLimitIznosa >= 0, Format(nLimiti.DnevniLimitIznosa, "#,##0.00"), ml_string(4519, "Nije definiran ")) & vbNewLine & _
               ml_string(4520, "D.limit popusta : ") & If(nLimiti.DnevniLimitPopusta >= 0, Format(nLimiti.DnevniLimitPopusta, "#,##0.00"), ml_string(4519, "Nije definiran ")) & vbNewLine & _
               ml_string(4521, "M.limit iznosa : ") & If(nLimiti.MjesecniLimitIznosa >= 0, Format(nLimiti.MjesecniLimitIznosa, "#,##0.00"), ml_string(4522, "Nije definiran")) & vbNewLine & _
               ml_string(4523, "M.limit popusta : ") & If(nLimiti.MjesecniLimitPopusta >= 0, Format(nLimiti.MjesecniLimitPopusta, "#,##0.00"), ml_string(4522, "Nije definiran")))
      Catch ex As Exception
        ' A failed service call is reported with its message and changes nothing on the form.
        MsgBox(String.Format(ml_string(4524, "Greška kod dohvata podataka sa SmartLoySRV : {0}"), ex.Message))
      End Try
    End If

  End Sub

End Class
