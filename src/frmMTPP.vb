''' <summary>
''' Consumption-tax rates of an MT (MTPP): the rate of each PoreziPP group at the MT. Opened from
''' frmMTBrivovikPPOper for its selected MT (DisableKontrole, Postavi, ShowDialog).
''' </summary>
Public Class frmMTPP

    ' True while the fields hold a new rate; False once a row is loaded from the grid.
    Private mNovi As Boolean = True
    ''' <summary>
    ''' While Load binds and preselects the MT combo, SelectedIndexChanged fires but must not reload
    ''' the grid. This flag stays False until that is done.
    ''' </summary>
    Private mUcitano As Boolean = False

    Private Sub frmMTPP_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmMTPP_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mUcitano = False
        cboMT.DataSource = SelectResult("Select MT, NazivMT from MT order by MT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        cboPP.DataSource = SelectResult("Select ID, Naziv from PoreziPP order by ID", Nothing, True)
        cboPP.DisplayMember = "Naziv"
        cboPP.ValueMember = "ID"
        ' The MT selected in the calling screen.
        For Each f As Form In Application.OpenForms
            If TypeOf f Is frmMTBrivovikPPOper Then
                ' With several open instances of the calling screen, the last one with a selected
                ' row wins. With none, the combo stays on its first item.
                If CType(f, frmMTBrivovikPPOper).dgvMT.SelectedRows.Count > 0 Then cboMT.SelectedValue = CType(f, frmMTBrivovikPPOper).dgvMT.SelectedRows(0).Cells("MT").Value
            End If
        Next
        mUcitano = True
        ' The grid is loaded once here, after the preselection, instead of once per combo change
        ' during binding.
        Ucitaj()
    End Sub

    Private Sub frmMTPP_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The calling screen shows the rates of its MT again.
        For Each f As Form In Application.OpenForms
            If TypeOf f Is frmMTBrivovikPPOper Then
                ' Errors from the refresh are swallowed, so closing this form is never blocked by
                ' the calling screen.
                Try
                    CType(f, frmMTBrivovikPPOper).NapuniPP()
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
        If mUcitano Then Ucitaj()
    End Sub

    Private Sub Ucitaj()
        ' SelectedValue is Nothing when MT is empty, and the grid then keeps what it held.
        If cboMT.SelectedValue Is Nothing Then Exit Sub
        ' The left join keeps rates whose group no longer exists in PoreziPP, with a null Naziv.
        dgv.DataSource = SelectResult("Select MTPP.MT, MTPP.PPID, PoreziPP.Naziv, MTPP.Stopa, MTPP.PrerStopa, MTPP.Aktivno from MTPP left join PoreziPP on MTPP.PPID = PoreziPP.ID where MTPP.MT=" & CLng(cboMT.SelectedValue) & " order by MTPP.PPID", Nothing, True)
    End Sub

    ''' <summary>
    ''' Empty fields for a new rate.
    ''' </summary>
    Public Sub Postavi()
        ' Postavi neither changes the group combo nor the enabled state; callers call
        ' OmoguciKontrole or DisableKontrole after it.
        mNovi = True
        nudStopa.Value = 0
        ' New rates default to active.
        chkAktivno.Checked = True
    End Sub

    ''' <summary>
    ''' Locks the fields until New is pressed or a rate is picked in the grid.
    ''' </summary>
    Public Sub DisableKontrole()
        OmoguciKontrole(False)
    End Sub

    Private Sub OmoguciKontrole(ByVal b As Boolean)
        cboPP.Enabled = b
        nudStopa.Enabled = b
        chkAktivno.Enabled = b
        btnSpremi.Enabled = b
        ' After Postavi, mNovi is True, so New enables every field but delete. A rate picked in
        ' the grid sets mNovi False first, so delete is enabled too.
        btnBrisi.Enabled = b And Not mNovi
    End Sub

    Private Sub btnNoviUnos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoviUnos.Click
        Postavi()
        OmoguciKontrole(True)
        cboPP.Focus()
    End Sub

    Private Sub dgv_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellClick
        If dgv.RowCount = 0 OrElse dgv.SelectedRows.Count = 0 Then Exit Sub
        Try
            With dgv.SelectedRows(0)
                ' mNovi is cleared before OmoguciKontrole below, which reads it to enable delete.
                mNovi = False
                cboPP.SelectedValue = .Cells("PPID").Value
                ' If a cell value cannot be converted, the empty Catch ends the handler silently
                ' and the fields keep whatever was set before that point.
                nudStopa.Value = .Cells("Stopa").Value
                chkAktivno.Checked = .Cells("Aktivno").Value
            End With
            OmoguciKontrole(True)
            ' The group is the key of a saved rate.
            cboPP.Enabled = False
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        If Not OvaBaza.IsGlavna Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        If Not Spremi() Then Exit Sub
        Ucitaj()
        Postavi()
        ' The order matters: the grid is reloaded, the fields are reset to a new rate, and then
        ' everything is locked until New or a grid click.
        DisableKontrole()
        Poruka(ml_string(3316, "PODACI USPJEŠNO SPREMLJENI"))
    End Sub

    ''' <summary>
    ''' Writes the rate of the chosen group at the chosen MT (one row per MT and group). PrerStopa is
    ''' the rate taken out of a tax-inclusive amount: Stopa * 100 / (100 + Stopa). No MT or no
    ''' group is refused.
    ''' </summary>
    Public Function Spremi() As Boolean
        If cboMT.SelectedValue Is Nothing Then
            Poruka(ml_string(5194, "ODABERITE MJESTO TROŠKA!"))
            Return False
        End If
        If cboPP.SelectedValue Is Nothing Then
            Poruka(ml_string(3426, "ODABERITE POREZ !"))
            Return False
        End If
        Dim vcmd As New SqlClient.SqlCommand("", myConnection)
        Try
            vcmd.Parameters.AddWithValue("@MT", CLng(cboMT.SelectedValue))
            vcmd.Parameters.AddWithValue("@PPID", CInt(cboPP.SelectedValue))
            vcmd.Parameters.AddWithValue("@Stopa", nudStopa.Value)
            ' For example, Stopa 25 gives 25*100/125 = 20, and Stopa 3 gives 300/103 = 2.912621…,
            ' rounded to 2.9126. Stopa 0 gives 0.
            vcmd.Parameters.AddWithValue("@PrerStopa", Math.Round(nudStopa.Value * 100 / (100 + nudStopa.Value), 4))
            vcmd.Parameters.AddWithValue("@Aktivno", chkAktivno.Checked)
            vcmd.Parameters.AddWithValue("@UserOrg", "" & gUserName)
            vcmd.Parameters.AddWithValue("@DatumOrg", Format(Date.Now, "yyyy-MM-dd HH:mm:ss"))
            ' Insert or update is chosen by whether the row exists, not by mNovi. Choosing an
            ' already saved group after New therefore updates that row instead of adding a second
            ' one.
            Dim dt As DataTable = SelectResult("Select PPID from MTPP where MT=" & CLng(cboMT.SelectedValue) & " and PPID=" & CInt(cboPP.SelectedValue), Nothing, True)
            If dt.Rows.Count = 0 Then
                vcmd.CommandText = "INSERT INTO MTPP (MT, PPID, Stopa, PrerStopa, UserOrg, DatumOrg, Aktivno) VALUES (@MT, @PPID, @Stopa, @PrerStopa, @UserOrg, @DatumOrg, @Aktivno)"
            Else
                ' The update leaves UserOrg and DatumOrg at their first values, so those two
                ' parameters go unused here.
                vcmd.CommandText = "UPDATE MTPP SET Stopa=@Stopa, PrerStopa=@PrerStopa, Aktivno=@Aktivno WHERE MT=@MT and PPID=@PPID"
            End If
            vcmd.ExecuteNonQuery()
            mNovi = False
            Return True
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3822, "GREŠKA PRI SPREMANJU PODATAKA") & vbNewLine & vbNewLine & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    Private Sub btnBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisi.Click
        If Not OvaBaza.IsGlavna Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        ' The delete keys come from the combos. The group combo is locked for a loaded rate, so
        ' they name the row picked in the grid.
        If mNovi OrElse cboMT.SelectedValue Is Nothing OrElse cboPP.SelectedValue Is Nothing Then Exit Sub
        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3412, "BRISANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Try
            Dim vcmd As New SqlClient.SqlCommand("DELETE FROM MTPP WHERE MT=@MT and PPID=@PPID", myConnection)
            vcmd.Parameters.AddWithValue("@MT", CLng(cboMT.SelectedValue))
            vcmd.Parameters.AddWithValue("@PPID", CInt(cboPP.SelectedValue))
            vcmd.ExecuteNonQuery()
            Ucitaj()
            Postavi()
            DisableKontrole()
            Poruka(ml_string(3824, "PODATAK USPJEŠNO OBRISAN"))
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3414, "GREŠKA PRI BRISANJU") & vbNewLine & vbNewLine & ex.Message, ml_string(3412, "BRISANJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        ' This replaces the global DevExpress message-box localizer, as frmMTEmailAdrese also
        ' does.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
