''' <summary>
''' Copies the quick keys (Favoriti) of one register to the registers ticked in dgvBrivovik at the
''' target cost centre. The targets' keys are replaced, not merged. frmKopiranjeHappyHour was made
''' from this screen.
''' </summary>
Public Class frmBrzeTipkeKopiraj

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub frmBrzeTipkeKopiraj_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The source and target MT combos are filled separately, and both start on the saved
        ' default MT.
        cboMTSa.DataSource = modSmartOffice.SelectResult("Select MT,NazivMT from MT order by NazivMT", , True)
        cboMTSa.DisplayMember = "NazivMT"
        cboMTSa.ValueMember = "MT"
        cboMTSa.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        cboMTNa.DataSource = modSmartOffice.SelectResult("Select MT,NazivMT from MT order by NazivMT", , True)
        cboMTNa.DisplayMember = "NazivMT"
        cboMTNa.ValueMember = "MT"
        cboMTNa.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        ' The wait label and progress bar stay hidden until a copy starts.
        lblPricekajte.Visible = False
        prog.Visible = False

        ' PostaviKaseSa ends by calling PostaviKaseNa, so this one call fills both the source
        ' registers and the target grid.
        PostaviKaseSa()
    End Sub

    Private Sub cboMTSa_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMTSa.SelectionChangeCommitted
        PostaviKaseSa()
    End Sub

    ''' <summary>
    ''' The target list depends on the source register, because the source is left out when both MTs
    ''' match.
    ''' </summary>
    Private Sub cboKasaSa_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKasaSa.SelectionChangeCommitted
        PostaviKaseNa()
    End Sub

    Private Sub cboMTNa_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMTNa.SelectionChangeCommitted
        PostaviKaseNa()
    End Sub

    Private Sub PostaviKaseSa()
        Try
            ' Any failure while loading, such as a non-numeric MT, is dropped and the combo keeps
            ' its previous list.
            cboKasaSa.DataSource = Upit("Select BrBrivovik,NazivBrivovik from Brivovik where MT=@MT order by BrBrivovik", New SqlClient.SqlParameter("@MT", CInt(cboMTSa.SelectedValue)))
            cboKasaSa.DisplayMember = "NazivBrivovik"
            cboKasaSa.ValueMember = "BrBrivovik"
        Catch ex As Exception
        End Try
        ' Copy stays disabled while the source MT has no registers.
        btnKopiraj.Enabled = cboKasaSa.Items.Count > 0
        PostaviKaseNa()
    End Sub

    ''' <summary>
    ''' The target registers, without the source register when both cost centres match.
    ''' </summary>
    Private Sub PostaviKaseNa()
        Try
            Dim kasaSa As Integer = -1
            ' For example, source MT 5 register 2 with target MT 5 lists every register of MT 5
            ' except 2. When the MTs differ, -1 is passed, so the filter drops only a register
            ' numbered -1. Keeping the source out matters, because KopirajBrzeTipke deletes a
            ' target's keys before reading the source's.
            If CInt(cboMTNa.SelectedValue) = CInt(cboMTSa.SelectedValue) And cboKasaSa.SelectedValue IsNot Nothing Then kasaSa = CInt(cboKasaSa.SelectedValue)
            dgvBrivovik.DataSource = Upit("Select BrBrivovik, NazivBrivovik from Brivovik where MT=@MT and BrBrivovik <> @Kasa order by BrBrivovik", New SqlClient.SqlParameter("@MT", CInt(cboMTNa.SelectedValue)), New SqlClient.SqlParameter("@Kasa", kasaSa))
            dgvBrivovik.ClearSelection()
        Catch ex As Exception
        End Try
        ' If the select-all box was ticked, unticking it clears every tick through its
        ' CheckedChanged handler. If it was already unticked, no handler runs and the new rows
        ' start unticked.
        chkOznaciSveBrivovik.Checked = False
    End Sub

    ''' <summary>
    ''' Runs the query on the shared connection with the given parameters and loads all rows into a
    ''' new DataTable.
    ''' </summary>
    Private Function Upit(ByVal sql As String, ByVal ParamArray par() As SqlClient.SqlParameter) As DataTable
        Dim cmd As New SqlClient.SqlCommand(sql, myConnection)
        cmd.Parameters.AddRange(par)
        Dim dt As New DataTable
        dt.Load(cmd.ExecuteReader())
        Return dt
    End Function

    Private Sub cbo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMTSa.KeyDown, cboKasaSa.KeyDown, cboMTNa.KeyDown
        ' Enter moves focus to the next control, as Tab would.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub dgvBrivovik_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvBrivovik.Click
        ' The grid is read-only, so a click toggles the tick of the selected row.
        If dgvBrivovik.RowCount > 0 AndAlso dgvBrivovik.SelectedRows.Count > 0 Then
            ' An unset cell compares as not True, so the first click ticks it and the next one
            ' unticks it.
            dgvBrivovik.SelectedRows(0).Cells("OdabirKasa").Value = Not (dgvBrivovik.SelectedRows(0).Cells("OdabirKasa").Value = True)
        End If
    End Sub

    Private Sub chkOznaciSveBrivovik_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOznaciSveBrivovik.CheckedChanged
        ' The box caption switches between select all and deselect all, and every row's tick
        ' follows the box.
        chkOznaciSveBrivovik.Text = IIf(chkOznaciSveBrivovik.Checked, MLString.ml_string(3634, "Odznači sve brivovik"), MLString.ml_string(485, "Označi sve brivovik"))
        For i As Integer = 0 To dgvBrivovik.RowCount - 1
            dgvBrivovik.Rows(i).Cells("OdabirKasa").Value = chkOznaciSveBrivovik.Checked
        Next
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnKopiraj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKopiraj.Click
        If OvaBaza.IsGlavna = False Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        If cboKasaSa.SelectedValue Is Nothing Then Exit Sub

        Dim kase As New List(Of Integer)
        For i As Integer = 0 To dgvBrivovik.RowCount - 1
            ' Only rows ticked with True are collected, as register numbers of the target MT.
            If dgvBrivovik.Rows(i).Cells("OdabirKasa").Value = True Then kase.Add(CInt(dgvBrivovik.Rows(i).Cells("BrBrivovik").Value))
        Next
        If kase.Count = 0 Then
            XtraMessageBox.Show(MLString.ml_string(3626, "Odaberite brivovik na koje želite kopirati"), MLString.ml_string(3636, "BRZE TIPKE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The second button, No, is the default, so pressing Enter cancels.
        If XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3636, "BRZE TIPKE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        lblPricekajte.Visible = True
        prog.Visible = True
        ' DoEvents lets the label and bar paint before the copy, which runs on the UI thread.
        Application.DoEvents()
        Try
            ' A result of 0 means the source register has no keys, and nothing was changed.
            If KopirajBrzeTipke(CInt(cboMTSa.SelectedValue), CInt(cboKasaSa.SelectedValue), CInt(cboMTNa.SelectedValue), kase) = 0 Then
                XtraMessageBox.Show("BRZE TIPKE NISU POSTAVLJENE" & vbNewLine & vbNewLine &
                                    MLString.ml_string(3630, "Mjesto troška: ") & cboMTSa.Text & vbNewLine &
                                    MLString.ml_string(3631, "Kasa: ") & cboKasaSa.Text,
                                    MLString.ml_string(3636, "BRZE TIPKE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                Poruka(MLString.ml_string(3632, "KOPIRANJE USPJEŠNO !"))
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, MLString.ml_string(3636, "BRZE TIPKE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Reached after success, after the empty case and after a caught error alike, so the
        ' indicators are hidden again in every case.
        lblPricekajte.Visible = False
        prog.Visible = False
    End Sub

    ''' <summary>
    ''' Replaces the quick keys of each target register with those of the source register, in one
    ''' transaction. Returns the number of source keys; with none, nothing is changed.
    ''' </summary>
    Friend Function KopirajBrzeTipke(ByVal MTSa As Integer, ByVal KasaSa As Integer, ByVal MTNa As Integer, ByVal KaseNa As IList(Of Integer)) As Integer
        ' Counts every key of the source register, whatever its Mali or layer.
        Dim cmdBroj As New SqlClient.SqlCommand("SELECT COUNT(*) FROM Favoriti WHERE MT=@MTSa AND Kasa=@KasaSa", myConnection)
        cmdBroj.Parameters.AddWithValue("@MTSa", MTSa)
        cmdBroj.Parameters.AddWithValue("@KasaSa", KasaSa)
        Dim broj As Integer = CInt(cmdBroj.ExecuteScalar())
        If broj = 0 Then Return 0

        prog.Value = 0
        ' The transaction makes the copy all-or-nothing. An error on any target rolls back every
        ' target, and the error is rethrown to btnKopiraj_Click, which shows it.
        Dim tr As SqlClient.SqlTransaction = myConnection.BeginTransaction()
        Try
            ' SqlClient requires a command on a connection with an open local transaction to be
            ' enlisted in that transaction, hence tr here.
            Dim cmd As New SqlClient.SqlCommand("", myConnection, tr)
            cmd.Parameters.AddWithValue("@MTSa", MTSa)
            cmd.Parameters.AddWithValue("@KasaSa", KasaSa)
            cmd.Parameters.AddWithValue("@MTNa", MTNa)
            ' Declared once as Int. Only its value changes for each target.
            cmd.Parameters.Add("@KasaNa", SqlDbType.Int)
            For i As Integer = 0 To KaseNa.Count - 1
                cmd.Parameters("@KasaNa").Value = KaseNa(i)
                ' Clears all of the target's keys, across every Mali and layer.
                cmd.CommandText = "DELETE FROM Favoriti WHERE MT=@MTNa AND Kasa=@KasaNa"
                cmd.ExecuteNonQuery()
                ' Copies each source row with the target's MT and number, including the text
                ' colour and image columns.
                cmd.CommandText = "INSERT INTO Favoriti (MT, Kasa, Mali, Layer, Pozicija, IDArtikla, Boja, Tekst, boja_teksta, SlikaDA, Slika) " &
                                  "SELECT @MTNa, @KasaNa, Mali, Layer, Pozicija, IDArtikla, Boja, Tekst, boja_teksta, SlikaDA, Slika FROM Favoriti WHERE MT=@MTSa AND Kasa=@KasaSa"
                cmd.ExecuteNonQuery()
                ' Integer percentage of targets done. With 3 targets the bar reads 33, 66, then
                ' 100.
                prog.Value = (i + 1) * 100 \ KaseNa.Count
                Application.DoEvents()
            Next
            tr.Commit()
        Catch
            tr.Rollback()
            Throw
        End Try
        ' The count was taken before the transaction, so it is the number of source keys copied to
        ' each target.
        Return broj
    End Function

End Class
