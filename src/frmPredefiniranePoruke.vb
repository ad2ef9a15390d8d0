' Maintains the PredefPoruke table of predefined messages through a grid and an editor panel.
' Loading fills the grid. Clicking a row copies its values into the text box, the checkboxes and
' nudID. Save inserts a row when nudID is 0 and otherwise updates that ID, and delete removes that
' ID after a confirmation. The three buttons switch between a browse state (only new entry
' enabled) and an edit state, and each successful write reloads the grid through
' UcitajPredefPoruke.
Imports System.Data.SqlClient
Public Class frmPredefiniranePoruke

    Private Sub txtPoruka_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPoruka.GotFocus
        ' Selects all existing text when the box gains focus, so typing replaces the whole message
        ' instead of appending to it.
        txtPoruka.Select(0, Len(txtPoruka.Text))
    End Sub

    Private Sub txtPoruka_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPoruka.KeyDown
        'Return
        If (e.KeyCode = Keys.Enter) Then
            ' Enter is turned into a Tab keystroke so focus moves to the next control in tab
            ' order; the checkbox handlers below repeat this so Enter walks through the whole
            ' panel.
            SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub

    Private Sub txtPoruka_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPoruka.LostFocus

    End Sub

    Private Sub chkHrana_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkHrana.KeyDown
        'Return
        If (e.KeyCode = Keys.Enter) Then
            SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub

    Private Sub chkPice_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkPice.KeyDown
        'Return
        If (e.KeyCode = Keys.Enter) Then
            SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub

    Private Sub chkOstalo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkOstalo.KeyDown
        'Return
        If (e.KeyCode = Keys.Enter) Then
            SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub

    Private Sub frmPredefiniranePoruke_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form opens in browse state with the grid filled.
        UcitajPredefPoruke()
    End Sub

    Private Sub UcitajPredefPoruke()
        Try
            Dim dt As DataTable
            ' The column names selected here must match the cell names that dgv1_Click reads back.
            dt = SelectResult("Select ID,Poruka,Hrana,Pice,Ostalo,OtvaranjeStola from PredefPoruke order by ID", Nothing, True)
            dgv1.DataSource = dt
            ' With no row selected, the editor stays unfilled until the user clicks a row.
            dgv1.ClearSelection()

            ' Browse state: save and delete stay disabled until a new entry is started or a row is
            ' chosen.
            btnNoviUnos.Enabled = True
            btnSpremi.Enabled = False
            btnBrisi.Enabled = False

            btnNoviUnos.Focus()

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4801, "GREŠKA PRI PRIKAZU PREDEFINIRANIH PORUKA") & vbNewLine & ex.Message, ml_string(4954, "PREDEFINIRANE PORUKE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnNoviUnos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoviUnos.Click
        ' New entry, save and delete all return early with a message unless OvaBaza.IsGlavna is
        ' True.
        If OvaBaza.IsGlavna = False Then
            modSmartOffice.Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        txtPoruka.Clear()
        btnNoviUnos.Enabled = False
        btnSpremi.Enabled = True
        btnBrisi.Enabled = False

        txtPoruka.Focus()
        ' An nudID of 0 marks a new record, so btnSpremi_Click builds an INSERT; the checkboxes
        ' are not reset and carry their current states into it.
        nudID.Value = 0
    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        If OvaBaza.IsGlavna = False Then
            modSmartOffice.Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        ' An empty message is rejected before any command is built.
        If Len(txtPoruka.Text) = 0 Then
            modSmartOffice.Poruka(ml_string(4955, "UNESITE PORUKU"))
            Application.DoEvents()
            txtPoruka.Focus()
            Exit Sub
        End If

        Dim cmd As SqlCommand
        Dim sql As String = ""
        cmd = New SqlCommand("", myConnection)

        Try
            ' An INSERT omits ID so the database supplies it, while an UPDATE targets the row
            ' whose ID nudID holds.
            If nudID.Value = 0 Then
                ' Each checkbox becomes a literal 1 or 0; for example, with only Hrana and
                ' OtvaranjeStola checked the values read (@Poruka,1,0,0,1).
                sql = " INSERT INTO PredefPoruke ( Poruka, Hrana, Pice, Ostalo, OtvaranjeStola ) " & _
                "Values ( @Poruka," & IIf(chkHrana.Checked = True, 1, 0) & "," & IIf(chkPice.Checked = True, 1, 0) & "," & IIf(chkOstalo.Checked = True, 1, 0) & "," & IIf(chkOtvStola.Checked = True, 1, 0) & ")"
            Else
                sql = " UPDATE PredefPoruke SET Poruka = @Poruka," & _
                     " Hrana = " & IIf(chkHrana.Checked = True, 1, 0) & "," & _
                     " Pice = " & IIf(chkPice.Checked = True, 1, 0) & "," & _
                     " Ostalo = " & IIf(chkOstalo.Checked = True, 1, 0) & "," & _
                     " OtvaranjeStola = " & IIf(chkOtvStola.Checked = True, 1, 0) & _
                     " where ID = " & nudID.Value
            End If
            cmd.CommandText = sql
            ' Only the message text goes in as a parameter, and it is added after CommandText is
            ' set on either branch.
            cmd.Parameters.AddWithValue("@Poruka", txtPoruka.Text)
            cmd.ExecuteNonQuery()

            txtPoruka.Clear()
            btnNoviUnos.Enabled = True
            btnSpremi.Enabled = False
            btnBrisi.Enabled = False

            btnNoviUnos.Focus()

            ' Reloading refreshes the grid with the written row and resets the buttons to browse
            ' state again.
            UcitajPredefPoruke()
            modSmartOffice.Poruka(ml_string(3901, "PODACI SNIMLJENI"))
            Application.DoEvents()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4956, "GREŠKA PRI UNOSU PREDEFINIRANIH PORUKA") & vbNewLine & ex.Message, ml_string(4954, "PREDEFINIRANE PORUKE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub dgv1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellContentClick

    End Sub

    Private Sub dgv1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv1.Click
        ' An empty grid has no row to copy into the editor.
        If dgv1.RowCount = 0 Then Exit Sub

        Try
            ' Values come from the first selected row; if no row is selected, this line throws,
            ' the empty catch swallows it and the form keeps its previous state.
            nudID.Value = dgv1.SelectedRows(0).Cells("ID").Value
            txtPoruka.Text = dgv1.SelectedRows(0).Cells("Poruka").Value
            ' The bit columns are assigned straight to Checked, relying on Visual Basic's implicit
            ' conversion of the cell value.
            chkHrana.Checked = dgv1.SelectedRows(0).Cells("Hrana").Value
            chkPice.Checked = dgv1.SelectedRows(0).Cells("Pice").Value
            chkOstalo.Checked = dgv1.SelectedRows(0).Cells("Ostalo").Value
            chkOtvStola.Checked = dgv1.SelectedRows(0).Cells("OtvaranjeStola").Value

            ' Edit state: save now updates the loaded ID, and delete becomes available for it.
            btnNoviUnos.Enabled = False
            btnSpremi.Enabled = True
            btnBrisi.Enabled = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisi.Click
        If OvaBaza.IsGlavna = False Then
            modSmartOffice.Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        ' With no existing record loaded there is no ID to delete.
        If nudID.Value = 0 Then Exit Sub

        ' The second button (No) is the default, so pressing Enter on the prompt cancels the
        ' delete.
        If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3412, "BRISANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Try
            Dim cmd As SqlCommand
            Dim sql As String = ""
            cmd = New SqlCommand("", myConnection)

            ' Deletes only the row whose ID nudID holds; nudID itself is not reset afterward.
            sql = " DELETE from PredefPoruke where ID=" & nudID.Value

            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            txtPoruka.Clear()
            btnNoviUnos.Enabled = True
            btnSpremi.Enabled = False
            btnBrisi.Enabled = False

            btnNoviUnos.Focus()

            UcitajPredefPoruke()
            modSmartOffice.Poruka(ml_string(4957, "PODACI OBRISANI"))
            Application.DoEvents()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4958, "GREŠKA PRI BRISANJU PREDEFINIRANE PORUKE") & ex.Message, ml_string(4959, "BRISANJE PREDEF. PORUKE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub chkHrana_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHrana.CheckedChanged

    End Sub

    Private Sub chkOstalo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOstalo.CheckedChanged

    End Sub

    Private Sub chkOtvStola_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOtvStola.CheckedChanged

    End Sub

    Private Sub chkOtvStola_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkOtvStola.KeyDown
        'Return
        If (e.KeyCode = Keys.Enter) Then
            SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub

    Public Sub New()
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        ' This assignment replaces the active localizer for DevExpress editor controls with a new
        ' MsgBoxLocalizer each time this form is constructed.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer

    End Sub

End Class
