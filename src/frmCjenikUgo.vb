' Lets the user pick an MT and a register (cboKasa), then shows either the Cjenik or the
' CjenikPriprema rows for that pair in dgvCjenik and enables the action buttons that the current
' setup allows. Load binds cboMT from the MT table and restores the saved default MT. It then
' calls PostaviCjenikLokalno, which reads the MT's CjenikLokalno flag and runs
' ProvjeraVrsteAplikacije to set the buttons. Postavi rebuilds the grid from the radio-button and
' sort choices, then uses nudGridIndex to reselect an article or, when it is -1, to scroll to the
' end. Obrisi_kontrole resets the entry controls whenever the view changes or Escape is pressed.
Partial Public Class frmCjenikUgo
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Forms functions"

    ''' <summary>
    ''' Runs each time the form regains focus, so btnPrikaži stays disabled until one of the two
    ''' list radio buttons is checked; any error is ignored.
    ''' </summary>
    Private Sub frmCjenikUgo_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            If rbCjenikAktivni.Checked = False And rbCjenikPriprema.Checked = False Then
                btnPrikaži.Enabled = False
            Else
                btnPrikaži.Enabled = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmCjenikUgo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Escape is handled in two steps: with an article loaded, the first press only clears
            ' the entry controls and refocuses txtEAN, and a second press (label now empty) closes
            ' the form.
            If e.KeyCode = Keys.Escape And lblNazivArtikla.Text <> "" Then
                Obrisi_kontrole()
                txtEAN.Focus()
            ElseIf e.KeyCode = Keys.Escape And lblNazivArtikla.Text = "" Then
                Me.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub frmCjenikUgo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When PostojiMT is false, cboMT stays unbound and neither PostaviCjenikLokalno nor
        ' PostaviKasu runs, so the form opens with nothing selected.
        If PostojiMT() Then
            cboMT.DataSource = modSmartOffice.SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
            cboMT.DisplayMember = "NazivMT"
            cboMT.ValueMember = "MT"
            ' The default comes from the registry key DefMT under Bratenex/OM; Val turns a missing
            ' or non-numeric value into 0 before CLng.
            cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
            ' PostaviCjenikLokalno runs before PostaviKasu, so the button setup it triggers reads
            ' whatever cboKasa holds at that moment.
            PostaviCjenikLokalno()
            PostaviKasu()
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3508, "Mjesta troška nisu definirana."), MLString.ml_string(231, "Cjenik"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        '- pobojaj svaki drugi red u gridu
        dgvCjenik.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(255, 224, 192)

        ' The form starts with entry disabled, the date hidden and an empty grid, until a radio
        ' button is chosen and the list is loaded.
        gbArtikli.Enabled = False
        lblVrijediOd.Visible = False
        dtpVrijediOd.Visible = False

        dgvCjenik.DataSource = Nothing
    End Sub

    Private Sub PostaviCjenikLokalno()
        Try
            ' If the MT has no row, Rows(0) throws and the catch leaves the checkbox and buttons
            ' unchanged, because ProvjeraVrsteAplikacije is then skipped.
            Dim dt As DataTable = modSmartOffice.SelectResult("Select CjenikLokalno from MT where MT=" & CLng(cboMT.SelectedValue), Nothing, True)
            chkCjenikLokalno.Checked = dt.Rows(0)("CjenikLokalno")
            ProvjeraVrsteAplikacije()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub cboMT_GotFocus(sender As Object, e As System.EventArgs) Handles cboMT.GotFocus
    End Sub

#End Region

#Region "Button forma"

    ''' <summary>
    ''' Fires both when this button becomes checked and when it becomes unchecked; the Else branch
    ''' sets up the CjenikPriprema view with entry and the DatumOd picker enabled.
    ''' </summary>
    Private Sub rbCjenikAktivni_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCjenikAktivni.CheckedChanged
        If rbCjenikAktivni.Checked Then
            btnPrikaži.Enabled = True
            gbArtikli.Enabled = False
            dgvCjenik.DataSource = Nothing
            Obrisi_kontrole()
            lblVrijediOd.Visible = False
            dtpVrijediOd.Visible = False
        Else
            gbArtikli.Enabled = True
            dgvCjenik.DataSource = Nothing
            Obrisi_kontrole()
            lblVrijediOd.Visible = True
            dtpVrijediOd.Visible = True
        End If

        btnIspis.Enabled = True
        ProvjeraVrsteAplikacije()

        ' -1 tells Postavi not to search for an article but to clear the selection and scroll to
        ' the last row.
        nudGridIndex.Value = -1
    End Sub

    ''' <summary>
    ''' The branches are tried in order: remote connections on the database, then registry
    ''' Aplikacija = "2", then "0"; a missing value defaults to "1", which, like any other value,
    ''' disables every action and gbArtikli.
    ''' </summary>
    Private Sub ProvjeraVrsteAplikacije()
        If modSmartOffice.OvaBaza.ImaUdaljeneKonekcije Then
            '**********************************************
            '*       KONFIGURACIJA ZA CENTRALU            *
            '**********************************************
            btnDeaktiviraj.Enabled = False
            btnBrisi.Enabled = False
            btnAktiviraj.Enabled = False
            btnSpremi.Enabled = True
            Dim dt As DataTable = Nothing

            'Provjera ovlasti na određenoj bazi
            If Not modVI_Postavke.SmijeDOK_NaBazi(cboMT.SelectedValue, "KALK_TRG") Then
                Poruka(MLString.ml_string(3644, "CJENIK SE NE RADI NA OVOJ BAZI PODATAKA!"))
                btnBrisi.Enabled = False
                btnAktiviraj.Enabled = False
                btnDeaktiviraj.Enabled = False
                gbArtikli.Enabled = False
                Exit Sub
            End If

            If rbCjenikPriprema.Checked Then
                ProvjeriPoslano()

                ' Activation is allowed only when no UdaljeneKonekcije row matches this MT and
                ' BrBrivovik; for example, MT 3 with register 5 and one matching row gives
                ' btnAktiviraj disabled.
                dt = SelectResult("Select ID from UdaljeneKonekcije where MT=" & CLng(cboMT.SelectedValue) & " and BrBrivovik=" & CLng(cboKasa.SelectedValue), Nothing, True)
                If dt.Rows.Count = 0 Then
                    btnAktiviraj.Enabled = True
                Else
                    btnAktiviraj.Enabled = False
                End If
                btnBrisi.Enabled = True
                btnDeaktiviraj.Enabled = False

                gbArtikli.Enabled = True
            Else
                ' For the active list the check is reversed: no matching row enables btnBrisi, and
                ' a matching row enables btnDeaktiviraj instead.
                dt = SelectResult("Select ID from UdaljeneKonekcije where MT=" & CLng(cboMT.SelectedValue) & " and BrBrivovik=" & CLng(cboKasa.SelectedValue), Nothing, True)
                '..... ako nema zapisa u bazi
                If dt.Rows.Count = 0 Then
                    btnBrisi.Enabled = True
                    btnDeaktiviraj.Enabled = False
                Else
                    btnBrisi.Enabled = False
                    btnDeaktiviraj.Enabled = True
                End If
                btnAktiviraj.Enabled = False
                gbArtikli.Enabled = False
            End If
        ElseIf GetSetting("Bratenex", "OM", "Aplikacija", "1") = "2" Then
            '**********************************************
            '*          KONFIGURACIJA ZA BLAGAJNE         *
            '**********************************************
            If rbCjenikPriprema.Checked Then
                ' Button states change here only when the grid has rows; with an empty grid they
                ' keep whatever they were before, and ProvjeriPoslano runs afterwards in either
                ' case.
                If Me.dgvCjenik.RowCount > 0 Then
                    btnBrisi.Enabled = True
                    btnAktiviraj.Enabled = True
                    btnDeaktiviraj.Enabled = False
                End If
                ProvjeriPoslano()
            Else
                If Me.dgvCjenik.RowCount > 0 Then
                    btnBrisi.Enabled = False
                    btnAktiviraj.Enabled = False
                    btnDeaktiviraj.Enabled = True
                End If
            End If
        ElseIf GetSetting("Bratenex", "OM", "Aplikacija", "1") = "0" Then
            '**********************************************
            '*           KONFIGURACIJA ZA BRIVOVIK            *
            '**********************************************
            If chkCjenikLokalno.Checked Then
                If rbCjenikPriprema.Checked Then
                    If Me.dgvCjenik.RowCount > 0 Then
                        btnBrisi.Enabled = True
                        btnAktiviraj.Enabled = True
                        btnDeaktiviraj.Enabled = False
                    End If
                    ProvjeriPoslano()
                Else
                    If Me.dgvCjenik.RowCount > 0 Then
                        btnBrisi.Enabled = False
                        btnAktiviraj.Enabled = False
                        btnDeaktiviraj.Enabled = True
                    End If
                End If
            Else
                ' Without CjenikLokalno, deletion and activation are off and only deactivation of
                ' the active list remains possible.
                btnBrisi.Enabled = False
                btnAktiviraj.Enabled = False
                If rbCjenikAktivni.Checked Then
                    btnDeaktiviraj.Enabled = True
                Else
                    btnDeaktiviraj.Enabled = False
                End If
            End If

        Else
            btnBrisi.Enabled = False
            btnAktiviraj.Enabled = False
            btnDeaktiviraj.Enabled = False
            gbArtikli.Enabled = False
            Exit Sub
        End If
    End Sub
    Private Sub Obrisi_kontrole()
        txtEAN.Clear()
        lblNazivArtikla.Text = Nothing
        nudCijena1.Value = 0
        nudCijena2.Value = 0
        nudCijena3.Value = 0
        nudCijena4.Value = 0
        nudCijena5.Value = 0

        chkOtvorenaCijena.Checked = False


        ' The valid-from date defaults to the MT's ZBO_Datum.
        Dim Datum As Date = ZBO_Datum(cboMT.SelectedValue)
        ' A result equal to the Date default value is replaced by 2010-01-01; IIf evaluates both
        ' alternatives before choosing.
        dtpVrijediOd.Value = IIf(Date.Compare(Datum, #12:00:00 AM#) = 0, System.Convert.ToDateTime("2010-01-01 00:00:00"), Datum)
    End Sub


    Private Sub Postavi()
        '##############################################################################
        '## Funkcija popunjava Grid bazom podataka, podacima o artiklima iz cjenika  ##
        '## Pomoću opcije "RadioButtona", na ekranu se ispisuje ili Aktivni cjenik   ##
        '## ili cjenik u pripremi iz tablice "CjenikPriprema"                        ##
        '##############################################################################
        Dim par As String
        Dim ParSort As String

        ' With an empty MT or register combo there is nothing to filter by, so the grid is left as
        ' it was.
        If cboMT.Items.Count = 0 Or cboKasa.Items.Count = 0 Then
            Exit Sub
        End If
        ' In Visual Basic, = Nothing compares with the type's default value, so a zero or empty
        ' ZBO_Z result also counts as not open.
        If ZBO_Z(cboMT.SelectedValue) = Nothing Then
            Poruka(MLString.ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If

        par = ""
        ParSort = ""

        ' Rows are always grouped by Odjel first; the radio button only chooses Naziv or ID as the
        ' second key.
        If rbSortNaziv.Checked = True Then
            ParSort = " ORDER BY Artikli.Odjel, Artikli.Naziv"
        Else
            ParSort = " ORDER BY Artikli.Odjel, Artikli.ID"
        End If

        If rbCjenikAktivni.Checked = True Then
            chkZamjenaCjenika.Enabled = False
            '** U tabeli Cjenik se nalazi Aktivni cjenik
            Try
                ' The selected MT and register pass through CLng, so only whole numbers are
                ' concatenated into the query text.
                par = "SELECT Artikli.Naziv, Cjenik.MT, Cjenik.Kasa, Cjenik.MPC1, Cjenik.MPC2, Cjenik.MPC3, Cjenik.MPC4, Cjenik.MPC5, " & _
                      "Cjenik.NC, Cjenik.Rabat, Artikli.ID as IDArtikla, Artikli.Vrsta, Cjenik.UserKreiranja, Cjenik.DatumKreiranja, Cjenik.UserAktiviranja, Cjenik.DatumAktiviranja, " & _
                      "Cjenik.OtvorenaCijena " & _
                      "FROM Cjenik INNER JOIN Artikli ON Cjenik.IDArtikla = Artikli.ID " & _
                      "WHERE Cjenik.MT = " & CLng(cboMT.SelectedValue) & " AND Cjenik.Kasa = " & CLng(cboKasa.SelectedValue) & ParSort

                Me.dgvCjenik.DataSource = modSmartOffice.SelectResult(par, Nothing, True)
                Me.dgvCjenik.Columns("DatumOd").Visible = False
                dgvCjenik.Columns("Naziv").Width = 339
            Catch ex As Exception
                DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3645, "Greška kod učitavanja aktivnog cjenika."), MLString.ml_string(231, "Cjenik"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            chkZamjenaCjenika.Enabled = True

            Try
                ' Artikli.ID is selected twice, once aliased IDArtikla, so the reselect loop below
                ' finds an IDArtikla column in both views.
                par = "SELECT Artikli.Naziv, Artikli.ID as IDArtikla, CjenikPriprema.MT, CjenikPriprema.Kasa, CjenikPriprema.MPC1, CjenikPriprema.MPC2, " & _
                      "CjenikPriprema.MPC3, CjenikPriprema.MPC4, CjenikPriprema.MPC5, CjenikPriprema.NC, CjenikPriprema.Rabat, Artikli.ID, Artikli.Vrsta, " & _
                      "CjenikPriprema.UserKreiranja, CjenikPriprema.DatumKreiranja, CjenikPriprema.OtvorenaCijena, CjenikPriprema.DatumOd " & _
                      "FROM CjenikPriprema INNER JOIN Artikli ON CjenikPriprema.IDArtikla = Artikli.ID " & _
                      "WHERE CjenikPriprema.MT = " & CLng(cboMT.SelectedValue) & " AND CjenikPriprema.Kasa = " & CLng(cboKasa.SelectedValue) & ParSort

                Me.dgvCjenik.DataSource = modSmartOffice.SelectResult(par, Nothing, True)
                Me.dgvCjenik.Columns("DatumOd").Visible = True
                dgvCjenik.Columns("Naziv").Width = 259
            Catch ex As Exception
                DevExpress.XtraEditors.XtraMessageBox.Show("Greška kod učitavanja cjenika u pripremi.", "Cjenik", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        ' Every reload clears chkOznaciSve, because the bound rows are new.
        chkOznaciSve.Checked = False

        If nudGridIndex.Value = -1 Then
            'brisi selekciju
            dgvCjenik.CurrentCell = Nothing
            'prikazi zadnji red
            If dgvCjenik.RowCount > 1 Then
                ' Scrolling to the last row keeps the end of the list in view; a single row needs
                ' no scroll.
                dgvCjenik.FirstDisplayedScrollingRowIndex = dgvCjenik.RowCount() - 1
            End If
        Else
            Try
                Dim i As Integer
                ' Every row whose IDArtikla equals nudGridIndex gets its Naziv cell selected; if a
                ' comparison throws, the catch falls back to the same no-selection path as -1.
                For i = 0 To dgvCjenik.RowCount - 1
                    If dgvCjenik.Rows(i).Cells("IDArtikla").Value = nudGridIndex.Value Then
                        dgvCjenik.Rows(i).Cells("Naziv").Selected = True
                    End If
                Next
            Catch ex As Exception
                nudGridIndex.Value = -1
                'brisi selekciju
                dgvCjenik.CurrentCell = Nothing
                'prikazi zadnji red
                If dgvCjenik.RowCount > 1 Then
                    dgvCjenik.FirstDisplayedScrollingRowIndex = dgvCjenik.RowCount() - 1
                End If
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Closes the form directly; nothing else runs first in this handler.
    ''' </summary>
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

#End Region


End Class
