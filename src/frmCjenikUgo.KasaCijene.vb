' Manages the register and price-entry controls of the price-list form. Choosing a cost centre
' reloads its registers, and choosing a register or switching between the active and preparation
' lists clears the grid so rows from the previous choice are not left on screen. Enter in the
' option buttons, combo boxes and price boxes is turned into Tab to move focus forward, and each
' price box selects its whole text on focus. ProvjeriPoslano enables activation only while unsent
' preparation rows exist for the chosen cost centre and register.
Partial Public Class frmCjenikUgo
  Inherits DevExpress.XtraEditors.XtraForm

#Region "Variables"
#End Region

#Region "Functions"
  ''' <summary>
  ''' Resets all five prices to zero and clears the open-price flag. The valid-from date comes from
  ''' ZBO_Datum for the selected cost centre, so a cboMT value that CInt cannot convert throws here,
  ''' because this method has no handler.
  ''' </summary>
  Private Sub ObrisiCijene()
    nudCijena1.Value = 0
    nudCijena2.Value = 0
    nudCijena3.Value = 0
    nudCijena4.Value = 0
    nudCijena5.Value = 0
    chkOtvorenaCijena.Checked = False
    dtpVrijediOd.Value = ZBO_Datum(CInt(cboMT.SelectedValue))
  End Sub

#End Region

#Region "Events"

  ''' <summary>
  ''' The Handles clause binds this handler to txtEAN, not to the control its name suggests, and the
  ''' empty body means text changes there do nothing.
  ''' </summary>
  Private Sub txtIDArtikla_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged
  End Sub

  Private Sub rbCjenikAktivni_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbCjenikAktivni.KeyDown
    ' Sending a Tab keystroke makes Enter move focus to the next control in tab order, as in every
    ' other KeyDown handler in this file.
    If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
  End Sub

  ''' <summary>
  ''' CheckedChanged fires both when the option is checked and when it is unchecked. The True branch
  ''' opens article entry for the preparation list, and the other branch locks it. Both branches
  ''' clear the grid and call Obrisi_kontrole.
  ''' </summary>
  Private Sub rbCjenikPriprema_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCjenikPriprema.CheckedChanged
    Select Case rbCjenikPriprema.Checked
      Case True
        Me.btnPrikaži.Enabled = True
        gbArtikli.Enabled = True
        dgvCjenik.DataSource = Nothing
        Obrisi_kontrole()
        lblVrijediOd.Visible = True
        dtpVrijediOd.Visible = True

        ' And, unlike AndAlso, evaluates both sides, and the init button is shown only when both
        ' the name and the ID match.
        If gUserName = "Administrator" And gUserID = 99999999 Then
          Me.btnInitPripreme.Visible = True
        Else
          Me.btnInitPripreme.Visible = False
        End If

        Me.btnBrisi.Visible = True
      Case Else
        gbArtikli.Enabled = False
        Obrisi_kontrole()
        lblVrijediOd.Visible = False
        dtpVrijediOd.Visible = False
        dgvCjenik.DataSource = Nothing
    End Select
    ' These three steps run after either branch: printing is enabled, ProvjeraVrsteAplikacije
    ' runs, and the grid index is reset to -1.
    btnIspis.Enabled = True
    ProvjeraVrsteAplikacije()
    nudGridIndex.Value = -1
  End Sub

  Private Sub rbCjenikPriprema_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbCjenikPriprema.KeyDown
    If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
  End Sub

  ''' <summary>
  ''' The local price list is set first, and then PostaviKasu reloads the registers for the new cost
  ''' centre and clears the grid.
  ''' </summary>
  Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
    PostaviCjenikLokalno()
    PostaviKasu()
  End Sub

  ''' <summary>
  ''' Loads the registers for the selected cost centre and always clears the grid. Any exception
  ''' clears the register list and the grid; it is not shown, because the load's first call, made
  ''' before the cost-centre list has its ValueMember, always fails.
  ''' </summary>
  Sub PostaviKasu()
    Try
      If PostojiKasa(CLng(cboMT.SelectedValue)) Then
        ' The cost-centre value is concatenated into the SQL text. Registers come back ordered by
        ' number, with the name displayed and the number used as the value.
        cboKasa.DataSource = SelectResult("Select BrBrivovik,NazivBrivovik from brivovik where mt=" & cboMT.SelectedValue & " order by BrBrivovik", Nothing, True)
        cboKasa.DisplayMember = "NazivBrivovik"
        cboKasa.ValueMember = "BrBrivovik"
      Else
        ' When the cost centre has no registers, the previously bound register list is left in
        ' place and only this message is shown.
        DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3510, "Za odabrano mjesto troška ne postoje definirana naplatna mjesta - brivovik."), _
         MLString.ml_string(3509, "Brze tipke"), MessageBoxButtons.OK, MessageBoxIcon.Information)
      End If

      dgvCjenik.DataSource = Nothing
    Catch ex As Exception
      cboKasa.DataSource = Nothing
      dgvCjenik.DataSource = Nothing
    End Try
  End Sub

  Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
  End Sub

  Private Sub cboKasa_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKasa.GotFocus
  End Sub

  Private Sub cboKasa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboKasa.KeyDown
    If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
  End Sub

  Private Sub cboKasa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKasa.LostFocus
  End Sub

  Private Sub cboKasa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboKasa.SelectedIndexChanged
    Try

      ' A register change discards grid rows that belonged to the previous register, and the empty
      ' Catch swallows any failure.
      dgvCjenik.DataSource = Nothing

    Catch ex As Exception

    End Try

  End Sub

  Private Sub nudCijena1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudCijena1.GotFocus
    ' Selecting from position 0 to the text length highlights the whole value, so typing replaces
    ' it; each price box below does the same.
    nudCijena1.Select(0, Len(nudCijena1.Text))
  End Sub

  Private Sub nudCijena1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudCijena1.KeyDown
    If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
  End Sub

  Private Sub nudCijena1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudCijena1.LostFocus
  End Sub

  Private Sub nudCijena2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudCijena2.GotFocus
    nudCijena2.Select(0, Len(nudCijena2.Text))
  End Sub

  Private Sub nudCijena2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudCijena2.KeyDown
    If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
  End Sub

  Private Sub nudCijena2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudCijena2.LostFocus
  End Sub

  Private Sub nudCijena3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudCijena3.GotFocus
    nudCijena3.Select(0, Len(nudCijena3.Text))
  End Sub

  Private Sub nudCijena3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudCijena3.KeyDown
    If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
  End Sub

  Private Sub nudCijena3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudCijena3.LostFocus
  End Sub

  Private Sub nudCijena4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudCijena4.GotFocus
    nudCijena4.Select(0, Len(nudCijena4.Text))
  End Sub

  Private Sub nudCijena4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudCijena4.KeyDown
    If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
  End Sub

  Private Sub nudCijena4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudCijena4.LostFocus
  End Sub

  Private Sub nudCijena5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudCijena5.GotFocus
    nudCijena5.Select(0, Len(nudCijena5.Text))
  End Sub

  Private Sub nudCijena5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudCijena5.KeyDown
    If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
  End Sub

  Private Sub nudCijena5_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudCijena5.LostFocus
  End Sub

  Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
    If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
  End Sub

  Private Sub ProvjeriPoslano()
    Try
      Dim dt As DataTable
      ' Both combo values are concatenated into the SQL, so both a cost centre and a register must
      ' be selected. On any exception the empty Catch leaves the button's state unchanged.
      dt = SelectResult("Select * from CjenikPriprema where MT=" & cboMT.SelectedValue & " and Kasa=" & cboKasa.SelectedValue & " and Poslano=0 ", Nothing, True)
      ' For example, 3 unsent rows enable activation, while 0 rows disable it.
      If dt.Rows.Count > 0 Then
        btnAktiviraj.Enabled = True
      Else
        btnAktiviraj.Enabled = False
      End If
    Catch ex As Exception

    End Try
  End Sub

#End Region

End Class
