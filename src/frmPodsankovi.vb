' Maintains the rows of the Podsankovi table that belong to the MT value chosen in cboMT. The grid
' lists those rows, and a grid click copies one row into the edit fields. The save button inserts
' or updates a row keyed by the MT and ID pair. The form switches between a browse state (inputs
' disabled, save button off) and an edit state, entered through btnNoviUnos or a grid click. When
' the ID field is enabled, leaving cboMT proposes the next free ID for that MT.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Public Class frmPodsankovi

    Private Sub frmPodsankovi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' btnSpremi.Enabled serves as the edit-state flag: while browsing, Escape closes the
            ' form; while editing, it discards the input and returns to the browse state.
            If Not btnSpremi.Enabled Then
                Me.Close()
            Else
                Isprazni()
                Disable_kontrole()
                btnNoviUnos.Enabled = True
                btnSpremi.Enabled = False
                btnNoviUnos.Focus()
            End If
        End If
    End Sub

    Private Sub Isprazni()
        ' Only the ID and name are reset; cboMT keeps its selection, so the grid and the next save
        ' stay on the same MT.
        nudID.Value = 1D
        txtNaziv.Clear()
    End Sub

    Private Sub Enable_kontrole()
        nudID.Enabled = True
        txtNaziv.Enabled = True
    End Sub

    Private Sub Disable_kontrole()
        nudID.Enabled = False
        txtNaziv.Enabled = False
    End Sub

    Private Sub frmPodsankovi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The MT list must be bound before Ucitaj, because Ucitaj filters the grid by
        ' cboMT.SelectedValue.
        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        Ucitaj()
        ' With no MT rows there is nothing to attach a Podsankovi row to, so the form informs the
        ' user and closes.
        If cboMT.Items.Count = 0 Then
            XtraMessageBox.Show(ml_string(4799, "NEMA UNESENIH MJESTA TROŠKA !"), ml_string(4800, "ŠANKOVI"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        Else
            Isprazni()
            btnNoviUnos.Enabled = True
            btnSpremi.Enabled = False
            btnNoviUnos.Focus()
        End If
    End Sub

    Private Sub Ucitaj()
        Try
            ' The MT value is concatenated into the SQL text. Any failure here is swallowed by the
            ' empty Catch, so the grid simply keeps its previous contents.
            Dim dt As DataTable = SelectResult("Select ID,Naziv,MT from Podsankovi where MT=" & cboMT.SelectedValue & " order by ID", Nothing, True)
            dgv.DataSource = dt
            dgv.ClearSelection()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cboMT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.Click
    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
        ' Selecting all text on focus lets typing replace the whole value; the nudID and txtNaziv
        ' handlers do the same.
        cboMT.Select(0, Len(cboMT.Text))
    End Sub

    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        ' Enter is turned into Tab so the user can move through the fields with Enter alone.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
        ' The ID is proposed only in new-entry mode; a grid click disables nudID, so an existing
        ' row's ID is never overwritten here.
        If Not nudID.Enabled Then Exit Sub
        Dim dt As DataTable = Nothing
        Try
            Dim IDPodsank As Long = 0
            dt = SelectResult("Select MAX(ID) as br from Podsankovi where MT=" & cboMT.SelectedValue, Nothing, True)
            ' MAX over an MT with no rows returns NULL, so numbering starts at 1. With existing
            ' IDs 1, 2 and 5, the proposal is 6.
            If IsDBNull(dt.Rows(0)("br")) Then
                IDPodsank = 1
            Else
                IDPodsank = dt.Rows(0)("br") + 1
            End If
            nudID.Value = IDPodsank
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(4823, "GREŠKA PRI UČITAVANJU ŠANKOVA.") & vbNewLine & vbNewLine & ex.Message, ml_string(4800, "ŠANKOVI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
        Ucitaj()
    End Sub

    Private Sub nudID_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudID.GotFocus
        nudID.Select(0, Len(nudID.Text))
    End Sub

    Private Sub nudID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudID.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub nudID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudID.LostFocus

    End Sub

    Private Sub nudID_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudID.ValueChanged

    End Sub

    Private Sub txtNaziv_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNaziv.GotFocus
        txtNaziv.Select(0, Len(txtNaziv.Text))
    End Sub

    Private Sub txtNaziv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNaziv.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub txtNaziv_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNaziv.LostFocus

    End Sub

    Private Sub txtNaziv_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNaziv.TextChanged

    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnNoviUnos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoviUnos.Click
        Isprazni()
        ' Focus goes to cboMT first, so tabbing out of it runs cboMT_LostFocus and fills in the
        ' next ID for the chosen MT.
        Enable_kontrole()
        btnSpremi.Enabled = True
        cboMT.Focus()
    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        Dim UpisniString As String = ""
        Dim dt As DataTable = Nothing
        Dim cmd As New SqlCommand("", myConnection)
        Try
            ' The existence check on MT and ID picks the branch. If MT 3 with ID 4 already exists,
            ' only its Naziv is updated; otherwise a new row is inserted.
            dt = SelectResult("Select * from Podsankovi where MT=" & cboMT.SelectedValue & " and ID=" & nudID.Value, Nothing, True)
            If dt.Rows.Count = 0 Then
                UpisniString = "INSERT INTO Podsankovi (MT,ID,Naziv) Values (@MT,@ID,@Naziv)"
                cmd.CommandText = UpisniString
                ' The parameters are bound by name, so their order differs between the INSERT and
                ' UPDATE branches without effect.
                cmd.Parameters.AddWithValue("@MT", cboMT.SelectedValue)
                cmd.Parameters.AddWithValue("@ID", nudID.Value)
                cmd.Parameters.AddWithValue("@Naziv", txtNaziv.Text)
                cmd.ExecuteNonQuery()
            Else
                UpisniString = "UPDATE Podsankovi SET Naziv=@Naziv where MT=@MT and ID=@ID"
                cmd.CommandText = UpisniString
                cmd.Parameters.AddWithValue("@Naziv", txtNaziv.Text)
                cmd.Parameters.AddWithValue("@MT", cboMT.SelectedValue)
                cmd.Parameters.AddWithValue("@ID", nudID.Value)
                cmd.ExecuteNonQuery()
            End If
            ' After a successful write the form returns to the browse state and reloads the grid
            ' so the saved row appears.
            Isprazni()
            Disable_kontrole()
            btnSpremi.Enabled = False
            btnNoviUnos.Enabled = True
            Ucitaj()
            btnNoviUnos.Focus()
        Catch ExcGeneric As Exception
            XtraMessageBox.Show(ml_string(4822, "GREŠKA PRI UPISU ŠANKOVA.") & vbNewLine & vbNewLine & ExcGeneric.Message, ml_string(4800, "ŠANKOVI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Only the command is disposed; myConnection is shared and is neither opened nor
            ' closed here, so it must already be open for ExecuteNonQuery to succeed.
            cmd.Dispose()
        End Try
    End Sub

    Private Sub cboMT_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedValueChanged

    End Sub

    Private Sub dgv_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick

    End Sub

    Private Sub dgv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.Click
        ' An empty grid has no row to copy, so the click is ignored.
        If dgv.Rows.Count = 0 Then
            Exit Sub
        End If
        Try
            ' The selected grid row is copied into the edit fields, and nudID is disabled to fix
            ' the key. Saving then finds the existing row and takes the UPDATE branch.
            cboMT.SelectedValue = CLng(dgv.SelectedRows(0).Cells("MT").Value)
            nudID.Value = dgv.SelectedRows(0).Cells("ID").Value
            txtNaziv.Text = dgv.SelectedRows(0).Cells("Naziv").Value
            Enable_kontrole()
            nudID.Enabled = False
            txtNaziv.Focus()
            btnNoviUnos.Enabled = True
            btnSpremi.Enabled = True
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(4823, "GREŠKA PRI UČITAVANJU ŠANKOVA.") & vbNewLine & vbNewLine & ex.Message, ml_string(4800, "ŠANKOVI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub dgv_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.RowEnter
    End Sub

    Private Sub btnBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisi.Click

    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The background colour is applied after InitializeComponent, so it overrides the colour
        ' set by the designer.
        Me.BackColor = mod_style.postavi_boje(Me)

        ' Add any initialization after the InitializeComponent() call.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

End Class
