' Edits the per-MT permission flags stored in Dozvole_dok_MT, where each row holds seven flags
' written as 0 or 1 against one MT. Load fills the MT combo, binds the grid to
' DajMTDozvole(KojeMT), and either shows the grid or, when KojeMT is above 0, hides it and loads
' the first returned row straight into the checkboxes. Clicking a grid row copies its values into
' the editors, Novi unos clears them and unlocks the combo, Spremi updates or inserts, and Brisi
' deletes. After every write the grid is rebound and RefreshKolekcijupostavkeMT runs for that MT.
' The CheckedChanged handlers lock dependent flags, and each handler resets the button states.
Imports DevExpress.XtraEditors

Public Class frmDozvoleradaMT

#Region "VARIJABLE"
    ''' <summary>
    ''' An MT above 0 is the one fixed MT; -1 (the main window's, as DajMTDozvole reads it) lists
    ''' all of them.
    ''' </summary>
    Public KojeMT As Long = Nothing
#End Region
#Region "CONSTRUCTORS"
    ''' <summary>
    ''' KojeMT is set here, before the form is shown, because Load reads it to choose between grid
    ''' mode and single-MT mode.
    ''' </summary>
    Sub New(ByVal _MT As Long)
        MyBase.New()

        ' Kod naknadno instaliranih komponenti
        InitializeComponent()
        BackColor = mod_style.postavi_boje(Me)
        ' Localizer.Active is a shared DevExpress setting, so this localizer applies to editors
        ' across the application, not only to this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
        ' Navedite bilo koje inicijalizacije nakon poziva InitializeComponent()
        KojeMT = _MT
    End Sub
#End Region
    Private Sub frmDozvoleradaMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmDozvoleradaMT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starting state: only new entry is possible until a grid row is picked or Novi unos is
        ' pressed.
        cboMT.Enabled = False
        btnNoviUnos.Enabled = True
        btnSpremi.Enabled = False
        btnBrisi.Enabled = False
        ' Only MTs with at least one UdaljeneKonekcije row are offered, and distinct keeps each MT
        ' once even when it has several connections.
        cboMT.DataSource = SelectResult(" Select distinct UdaljeneKonekcije.MT, MT.NazivMT from UdaljeneKonekcije inner join MT on mt.MT = UdaljeneKonekcije.MT order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        Dim dt As DataTable
        dt = DajMTDozvole(KojeMT)
        dgvDozvoleRada.DataSource = dt
        ' Prazno runs after binding, so the single-MT branch below fills the editors over a
        ' cleared form.
        Prazno()


        ' A fixed MT opens single-MT mode with the grid and new-entry button hidden.
        If KojeMT > 0 Then
            dgvDozvoleRada.Visible = False
            btnNoviUnos.Visible = False
            ' The combo stays locked, so in this mode Spremi and Brisi always act on KojeMT.
            cboMT.SelectedValue = KojeMT
            cboMT.Enabled = False

            ' Save is enabled even when no row came back, so a missing definition can be created
            ' from this mode.
            btnSpremi.Enabled = True
            ' Only the first row is used; with no rows the checkboxes keep the cleared state from
            ' Prazno.
            If dt.Rows.Count > 0 Then

                cb_izldok.Checked = dt.Rows(0)("IzlDok")
                cb_kalkpro.Checked = dt.Rows(0)("KalkPro")
                cb_kalktrg.Checked = dt.Rows(0)("KalkTrg")
                cb_primkakalkulacija.Checked = dt.Rows(0)("PrimkaKalkulacija")
                cb_syncizvor_izldok.Checked = dt.Rows(0)("Syncizvor_IzlDok")
                cb_synculdok.Checked = dt.Rows(0)("SyncUlDok")
                cb_uldok.Checked = dt.Rows(0)("UlDok")

                txtIDDB.Text = dt.Rows(0)("IDDB")
                ' The IDDB value is compared with OvaBaza.IDDB_GLAVNADB only to choose the
                ' description label.
                If dt.Rows(0)("IDDB") = OvaBaza.IDDB_GLAVNADB Then
                    lblOpisIDDB.Text = MLString.ml_string(3788, "Baza odabranog MT je GLAVNA BAZA SUSTAVA")
                Else
                    lblOpisIDDB.Text = MLString.ml_string(3789, "Baza odabranog MT je BAZA MT")
                End If
            End If

        Else
            dgvDozvoleRada.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Clears the MT selection, every flag and both IDDB fields; it is used before a fresh load and
    ''' before a new entry.
    ''' </summary>
    Private Sub Prazno()
        cboMT.SelectedValue = 0

        cb_izldok.Checked = False
        cb_kalkpro.Checked = False
        cb_kalktrg.Checked = False
        cb_primkakalkulacija.Checked = False
        cb_syncizvor_izldok.Checked = False
        cb_synculdok.Checked = False
        cb_uldok.Checked = False
        txtIDDB.Text = ""
        lblOpisIDDB.Text = ""
    End Sub
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub dgvDozvoleRada_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDozvoleRada.Click
        ' The guard matters because DataBindingComplete clears the selection, so a click can
        ' arrive with no selected row.
        If dgvDozvoleRada.RowCount > 0 And dgvDozvoleRada.SelectedRows.Count > 0 Then

            ' As in Load, these assignments fire the CheckedChanged handlers in order, so
            ' dependent boxes may be adjusted after they are copied.
            cb_izldok.Checked = dgvDozvoleRada.SelectedRows(0).Cells("IzlDok").Value
            cb_kalkpro.Checked = dgvDozvoleRada.SelectedRows(0).Cells("KalkPro").Value
            cb_kalktrg.Checked = dgvDozvoleRada.SelectedRows(0).Cells("KalkTrg").Value
            cb_primkakalkulacija.Checked = dgvDozvoleRada.SelectedRows(0).Cells("PrimkaKalkulacija").Value
            cb_syncizvor_izldok.Checked = dgvDozvoleRada.SelectedRows(0).Cells("Syncizvor_IzlDok").Value
            cb_synculdok.Checked = dgvDozvoleRada.SelectedRows(0).Cells("SyncUlDok").Value
            cb_uldok.Checked = dgvDozvoleRada.SelectedRows(0).Cells("UlDok").Value

            txtIDDB.Text = dgvDozvoleRada.SelectedRows(0).Cells("IDDB").Value
            cboMT.SelectedValue = dgvDozvoleRada.SelectedRows(0).Cells("MT").Value
            If dgvDozvoleRada.SelectedRows(0).Cells("IDDB").Value = OvaBaza.IDDB_GLAVNADB Then
                lblOpisIDDB.Text = MLString.ml_string(3790, "Baza odabranog MT je GLAVNA BAZA")
            Else
                lblOpisIDDB.Text = MLString.ml_string(3789, "Baza odabranog MT je BAZA MT")
            End If

            ' Locking the combo ties Spremi and Brisi to the MT of the clicked row.
            cboMT.Enabled = False

            btnNoviUnos.Enabled = True
            btnSpremi.Enabled = True
            btnBrisi.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Starts a new definition: the combo unlocks so an MT can be chosen, and delete is disabled
    ''' because nothing is selected yet.
    ''' </summary>
    Private Sub btnNoviUnos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoviUnos.Click
        Prazno()

        cboMT.Enabled = True
        btnNoviUnos.Enabled = False
        btnSpremi.Enabled = True
        btnBrisi.Enabled = False
        dgvDozvoleRada.ClearSelection()
    End Sub

    Private Sub btnBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisi.Click
        Dim sql As String = ""
        Dim cmdSave As New SqlClient.SqlCommand("", myConnection)
        ' The deletion runs only when a positive MT is selected.
        If cboMT.SelectedValue > 0 Then
            If XtraMessageBox.Show(MLString.ml_string(3791, "Jeste li sigurni da želite obrisati definiciju dozvola za MT ?"), MLString.ml_string(1513, "Mjesta troška"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            Try
                sql = " Delete from Dozvole_dok_MT where MT=@MT"
                cmdSave.CommandText = sql
                ' Only MT is passed as a parameter; the delete removes every Dozvole_dok_MT row
                ' for that MT.
                cmdSave.Parameters.AddWithValue("@MT", cboMT.SelectedValue)
                cmdSave.ExecuteNonQuery()

                Poruka(MLString.ml_string(3792, "Brisanje definicije dozvola uspješno završeno "))
                ' Rebinding raises DataBindingComplete, which clears the grid selection, so the
                ' buttons below go back to the starting state.
                dgvDozvoleRada.DataSource = DajMTDozvole(KojeMT)
                RefreshKolekcijupostavkeMT(cboMT.SelectedValue)

                cboMT.Enabled = False
                btnNoviUnos.Enabled = True
                btnSpremi.Enabled = False
                btnBrisi.Enabled = False

            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        ' With no MT chosen, the form shows a message and returns to the idle button state.
        ' DoEvents lets pending UI messages run before the buttons are reset.
        If IsNothing(cboMT.SelectedValue) Then
            Poruka(MLString.ml_string(3793, "ODABERITE MJESTO TROŠKA"))
            Application.DoEvents()

            cboMT.Enabled = False
            btnNoviUnos.Enabled = True
            btnSpremi.Enabled = False
            btnBrisi.Enabled = False
            dgvDozvoleRada.ClearSelection()
            Exit Sub
        End If
        Dim sql As String = ""
        Dim cmdSave As New SqlClient.SqlCommand("", myConnection)
        If cboMT.SelectedValue > 0 Then

            If XtraMessageBox.Show(MLString.ml_string(3794, "Jeste li sigurni da želite spremiti definiciju dozvola za MT ?"), MLString.ml_string(1513, "Mjesta troška"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            Try


                'Update
                If DictPostavkeRadaMT.ContainsKey(cboMT.SelectedValue) Then
                    ' The flags are built into the SQL text as literal 1 or 0 through IIf, and
                    ' only MT is a parameter. For example, with only UlDok ticked the text reads
                    ' "UlDok= 1, IzlDok=0, ..., PrimkaKalkulacija=0 where MT=@MT".
                    sql = " Update Dozvole_dok_MT set  UlDok= " & IIf(cb_uldok.Checked = True, 1, 0) & _
                    ", IzlDok=" & IIf(cb_izldok.Checked = True, 1, 0) & _
                    ", Kalktrg=" & IIf(cb_kalktrg.Checked = True, 1, 0) & _
                    ", KalkPro=" & IIf(cb_kalkpro.Checked = True, 1, 0) & _
                    ", SyncIzvor_IzlDok=" & IIf(cb_syncizvor_izldok.Checked = True, 1, 0) & _
                    ", SyncUlDok= " & IIf(cb_synculdok.Checked = True, 1, 0) & _
                    ", PrimkaKalkulacija=" & IIf(cb_primkakalkulacija.Checked = True, 1, 0) & _
                    " where MT=@MT"


                Else
                    'insert
                    sql = " INSERT INTo Dozvole_dok_MT ( MT ,UlDok ,IzlDok ,KalkTrg ,KalkPro ,SyncIzvor_IzlDok ,SyncUlDok ,PrimkaKalkulacija) " & _
                    " VALUES ( @MT," &
                                IIf(cb_uldok.Checked = True, 1, 0) & "," &
                                IIf(cb_izldok.Checked = True, 1, 0) & "," &
                                IIf(cb_kalktrg.Checked = True, 1, 0) & "," &
                                IIf(cb_kalkpro.Checked = True, 1, 0) & "," &
                                IIf(cb_syncizvor_izldok.Checked = True, 1, 0) & "," &
                                IIf(cb_synculdok.Checked = True, 1, 0) & "," &
                                IIf(cb_primkakalkulacija.Checked = True, 1, 0) & " ) "

                End If

                cmdSave.CommandText = sql
                cmdSave.Parameters.AddWithValue("@MT", cboMT.SelectedValue)
                cmdSave.ExecuteNonQuery()

                Poruka(MLString.ml_string(3795, "Snimanje uspješno završeno "))
                dgvDozvoleRada.DataSource = DajMTDozvole(KojeMT)
                RefreshKolekcijupostavkeMT(cboMT.SelectedValue)

                cboMT.Enabled = False
                btnNoviUnos.Enabled = True
                ' In single-MT mode there is no grid to reselect from, so Save stays enabled for
                ' further edits; in grid mode the user must click a row again.
                If KojeMT > 0 Then
                    btnSpremi.Enabled = True
                Else
                    btnSpremi.Enabled = False
                End If

                btnBrisi.Enabled = False

            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' While PrimkaKalkulacija is on, KalkTrg is locked and mirrors UlDok. For example, UlDok
    ''' ticked makes KalkTrg ticked, and unticking the rule unlocks KalkTrg but keeps its value.
    ''' </summary>
    Private Sub cb_primkakalkulacija_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_primkakalkulacija.CheckedChanged
        If cb_primkakalkulacija.Checked = True Then
            cb_kalktrg.Checked = cb_uldok.Checked
            cb_kalktrg.Enabled = False
        Else
            cb_kalktrg.Enabled = True
        End If
    End Sub

    Private Sub cb_uldok_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_uldok.CheckedChanged
        ' UlDok and SyncUlDok exclude each other: ticking UlDok clears and locks SyncUlDok, and
        ' unticking it only unlocks it.
        If cb_uldok.Checked = True Then
            cb_synculdok.Checked = False
            cb_synculdok.Enabled = False
            If cb_primkakalkulacija.Checked = True Then
                'ako je uključeno pravilo za primke, a ne ni uključeno pravilo za ulaze u skladište, onda mora biti uključeno ,jer IMAIMZAHbudeći da smo u kalkulacijama za MT i primkama za MT , a postavljeno pravilo za primke , znači primke u kalkulaciji primaju IMA, te istu rabe kao ulaz u skladište za svaki MT.
                'slučaj: primka u kalk MT1 -> IMA, izlaz iz skl -->IMA, prodaja -> IMA
                cb_kalktrg.Checked = True
            End If
        Else
            cb_synculdok.Enabled = True
            ' This completes the mirror rule from cb_primkakalkulacija: under PrimkaKalkulacija,
            ' KalkTrg follows UlDok in both directions.
            If cb_primkakalkulacija.Checked = True Then
                cb_kalktrg.Checked = False
            End If
        End If
    End Sub

    Private Sub cb_izldok_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_izldok.CheckedChanged
        ' IzlDok and Syncizvor_IzlDok exclude each other in the same way as UlDok and SyncUlDok.
        If cb_izldok.Checked = True Then
            cb_syncizvor_izldok.Enabled = False
            cb_syncizvor_izldok.Checked = False
        Else
            cb_syncizvor_izldok.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Has no body; row selection is handled in dgvDozvoleRada_Click.
    ''' </summary>
    Private Sub dgvDozvoleRada_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDozvoleRada.CellContentClick

    End Sub


    Private Sub dgvDozvoleRada_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvDozvoleRada.DataBindingComplete
        ' No row is preselected after any bind, so the editors change only after an explicit
        ' click.
        dgvDozvoleRada.ClearSelection()
    End Sub

    
End Class
