' Lets the user pick an MT and then a Kasa within it, lists the Stol and Naziv rows of
' StoloviNaziv_Def for that pair in a grid, and saves or deletes single rows. Control flows from
' Load to cboMT_SelectedValueChanged, which binds cboKasa, whose value change fills the grid.
' RowEnter copies a grid row into nudStol and txtNazivStola, and Button1 writes them back. All
' reads and writes go through the shared myConnection, and every write reloads the grid from the
' current combo values.
Imports System.Data.SqlClient
Public Class frmNaziviStolova

    Public Sub New()
        InitializeComponent()
        ' Localizer.Active is a static DevExpress setting, so assigning MsgBoxLocalizer here
        ' affects every DevExpress editor in the process, not just this form.
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub frmNaziviStolova_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dM As DataTable
        ' Ordering by MT makes the first combo entry the lowest MT, which is the one selected
        ' after binding.
        dM = SelectResult("SELECT MT,NazivMT from MT order by MT", Nothing, True)

        cboMT.DataSource = dM
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' Called explicitly because the binding-time firings may land in the Catch. By now
        ' ValueMember is set, so this pass loads cboKasa for the selected MT.
        cboMT_SelectedValueChanged(cboMT, EventArgs.Empty)

    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
    End Sub

    Private Sub cboMT_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedValueChanged
        Try
            ' This also fires while cboMT is being bound in Load, before ValueMember is set. The
            ' Catch absorbs that pass.
            cboKasa.DataSource = SelectResult("select BrBrivovik, NazivBrivovik from Brivovik where MT=" & cboMT.SelectedValue & " order by BrBrivovik", Nothing, True)
            cboKasa.DisplayMember = "NazivBrivovik"
            cboKasa.ValueMember = "BrBrivovik"
            cboKasa.Enabled = True
        Catch ex As Exception
            ' Unbinding and disabling cboKasa leaves no Kasa selected, so Button1 exits at its
            ' Nothing check instead of saving.
            cboKasa.DataSource = Nothing
            cboKasa.Enabled = False
        End Try
    End Sub
    Private Sub cboKasa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboKasa.SelectedIndexChanged
    End Sub

    Private Sub cboKasa_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboKasa.SelectedValueChanged
        Try
            ' The grid depends on both combos. If either value cannot form a valid query, the
            ' Catch empties the grid instead of showing stale rows.
            DataGridView1.DataSource = SelectResult("Select Stol,Naziv from StoloviNaziv_Def where MT=" & cboMT.SelectedValue & " and Kasa=" & cboKasa.SelectedValue & " order by Naziv", Nothing, True)
        Catch ex As Exception
            DataGridView1.DataSource = Nothing
        End Try

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If cboKasa.SelectedValue Is Nothing Then Exit Sub
        ' One command carries all four parameters for both statements inside the transaction.
        Dim myCommand As SqlCommand = New SqlCommand("", myConnection)
        myCommand.Parameters.AddWithValue("@MT", cboMT.SelectedValue)
        myCommand.Parameters.AddWithValue("@Kasa", cboKasa.SelectedValue)
        myCommand.Parameters.AddWithValue("@Stol", nudStol.Value)
        myCommand.Parameters.AddWithValue("@Naziv", txtNazivStola.Text)

        Dim tr As SqlTransaction = myConnection.BeginTransaction()
        myCommand.Transaction = tr
        Try
            ' Delete-then-insert on MT, Kasa and Stol acts as an upsert. Saving Stol 5 replaces
            ' any existing Stol 5 row for that MT and Kasa, while a Stol not yet present is simply
            ' inserted.
            myCommand.CommandText = "Delete from StoloviNaziv_Def where MT=@MT and Kasa =@Kasa and Stol = @Stol"
            myCommand.ExecuteNonQuery()

            myCommand.CommandText = "Insert into StoloviNaziv_Def (MT,Kasa,Stol,Naziv)  VALUES (@MT, @Kasa,@Stol,@Naziv)"
            myCommand.ExecuteNonQuery()
            tr.Commit()
        Catch ex As Exception
            ' Rolling back restores the deleted row when the insert fails, and the early exit
            ' keeps the editor values for another try.
            tr.Rollback()
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message)
            Exit Sub
        End Try

        ' The reload enters the first row, whose RowEnter fills the editor, so the editor is
        ' cleared after it.
        DataGridView1.DataSource = SelectResult("Select Stol,Naziv from StoloviNaziv_Def where MT=" & cboMT.SelectedValue & " and Kasa=" & cboKasa.SelectedValue & " order by Naziv", Nothing, True)

        nudStol.Value = 0
        txtNazivStola.Text = ""
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub DataGridView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.Click

        ' Only a click in the Brisi (delete button) column asks to delete the row.
        If DataGridView1.CurrentCellAddress.X = Brisi.Index Then
            ' Answering No leaves the row untouched. Both texts come from ml_string with the given
            ' fallback.
            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(4676, "Brisanje stola"), MessageBoxButtons.YesNo, MessageBoxIcon.Error) = DialogResult.No Then Exit Sub

            Dim myCommand As SqlCommand = New SqlCommand("", myConnection)
            myCommand.Parameters.AddWithValue("@MT", cboMT.SelectedValue)
            myCommand.Parameters.AddWithValue("@Kasa", cboKasa.SelectedValue)
            ' Only the Stol key comes from the grid; MT and Kasa come from the combos, matching
            ' the query that filled the grid.
            myCommand.Parameters.AddWithValue("@Stol", DataGridView1.SelectedRows(0).Cells("Stol").Value)

            myCommand.CommandText = "Delete from StoloviNaziv_Def where MT=@MT and Kasa =@Kasa and Stol = @Stol"
            ' This single delete runs outside any transaction.
            myCommand.ExecuteNonQuery()

            DataGridView1.DataSource = SelectResult("Select Stol,Naziv from StoloviNaziv_Def where MT=" & cboMT.SelectedValue & " and Kasa=" & cboKasa.SelectedValue & " order by Naziv", Nothing, True)

        End If

    End Sub

    Private Sub DataGridView1_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.RowEnter
        Try
            ' Copies the entered row into the editor so Button1 replaces that table's name. The
            ' Try covers a row whose values cannot be read.
            nudStol.Value = DataGridView1.Rows(e.RowIndex).Cells("Stol").Value
            ' Concatenating with "" turns a missing cell value into an empty string rather than
            ' assigning Nothing to Text.
            txtNazivStola.Text = "" & DataGridView1.Rows(e.RowIndex).Cells("NazivStola").Value
        Catch ex As Exception
        End Try
    End Sub
End Class
