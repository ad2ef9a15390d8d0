''' <summary>
''' Copies the rights (OperateriOpcije) of one operator to the operators ticked in dgvOperateri.
''' The ticked operators' rights are replaced, not merged.
''' </summary>
Public Class frmKopiranjeOpcijaOperatera

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = mod_style.postavi_boje(Me)
        ' Sets the DevExpress localizer for all editors, not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub frmKopiranjeOpcijaOperatera_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboOperaterSa.DataSource = SelectResult("SELECT ID, ImeOper + ' ' + PrezimeOper as ImeOperatera FROM Operateri order by ImeOper", Nothing, True)
        cboOperaterSa.DisplayMember = "ImeOperatera"
        cboOperaterSa.ValueMember = "ID"
        ' Fills the target grid for the source that the combo shows after binding.
        PostaviOperatere()
    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted fires only on a user's choice, so the targets are reloaded without
    ''' reacting to binding changes.
    ''' </summary>
    Private Sub cboOperaterSa_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOperaterSa.SelectionChangeCommitted
        PostaviOperatere()
    End Sub

    ''' <summary>
    ''' Lists every operator but the source as a possible target, all unticked.
    ''' </summary>
    Private Sub PostaviOperatere()
        ' If loading fails, the exception is swallowed and the grid and the tick box stay as they
        ' were.
        Try
            ' The source is left out of the targets. Otherwise its rows would be deleted before
            ' being copied from, and it would end up with no options.
            Dim cmd As New SqlClient.SqlCommand("SELECT ID, ImeOper + ' ' + PrezimeOper as ImeOperatera FROM Operateri where ID<>@ID order by ImeOper", myConnection)
            cmd.Parameters.AddWithValue("@ID", CInt(cboOperaterSa.SelectedValue))
            Dim dt As New DataTable
            dt.Load(cmd.ExecuteReader())
            dgvOperateri.DataSource = dt
            dgvOperateri.ClearSelection()
            ' If the box was ticked, unticking it fires CheckedChanged, which also clears every
            ' row's Odabir.
            chkOznaciSve.Checked = False
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvOperateri_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvOperateri.Click
        ' Only clicks on a cell toggle the tick, so clicks on headers or empty space do nothing.
        If dgvOperateri.HitTest(dgvOperateri.PointToClient(Control.MousePosition).X, dgvOperateri.PointToClient(Control.MousePosition).Y).Type <> DataGridViewHitTestType.Cell Then Exit Sub
        ' The grid is read-only, so a click toggles the tick of the selected row.
        If dgvOperateri.RowCount > 0 AndAlso dgvOperateri.SelectedRows.Count > 0 Then
            ' An empty cell compares as not True, so the first click ticks it.
            dgvOperateri.SelectedRows(0).Cells("Odabir").Value = Not (dgvOperateri.SelectedRows(0).Cells("Odabir").Value = True)
        End If
    End Sub

    Private Sub chkOznaciSve_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOznaciSve.CheckedChanged
        ' The caption always offers the opposite of the current state.
        chkOznaciSve.Text = IIf(chkOznaciSve.Checked, MLString.ml_string(440, "Odznači sve"), MLString.ml_string(441, "Označi sve"))
        For i As Integer = 0 To dgvOperateri.RowCount - 1
            ' Every row is set to the box's state, overriding ticks made one by one.
            dgvOperateri.Rows(i).Cells("Odabir").Value = chkOznaciSve.Checked
        Next
    End Sub

    Private Sub frmKopiranjeOpcijaOperatera_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnKopiraj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKopiraj.Click
        If Not OvaBaza.IsGlavna Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!")) : Application.DoEvents() : Exit Sub
        End If
        If cboOperaterSa.SelectedValue Is Nothing Then Exit Sub

        Dim ciljevi As New List(Of Integer)
        For i As Integer = 0 To dgvOperateri.RowCount - 1
            ' Only the IDs of ticked rows are collected. Since the source is never listed, it is
            ' never a target.
            If dgvOperateri.Rows(i).Cells("Odabir").Value = True Then ciljevi.Add(CInt(dgvOperateri.Rows(i).Cells("ID").Value))
        Next
        If ciljevi.Count = 0 Then
            ' With nothing ticked, the user gets a message and no transaction is opened.
            Poruka(MLString.ml_string(552, "Operateri") & " ???") : Exit Sub
        End If
        ' No is the default button, so pressing Enter does not start the copy.
        If XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(4364, "Opcije operatera"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        Try
            KopirajOpcije(CInt(cboOperaterSa.SelectedValue), ciljevi)
            Poruka(MLString.ml_string(4722, "OPCIJE OPERATORA SNIMLJENE"))
        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(4363, "Greška kod upisivanja opcija operatera u bazu!") & vbNewLine & ex.Message, MLString.ml_string(4364, "Opcije operatera"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Gives each target operator exactly the options of IDOperSa, in one transaction.
    ''' </summary>
    Friend Sub KopirajOpcije(ByVal IDOperSa As Integer, ByVal IDOperNa As IEnumerable(Of Integer))
        Dim tr As SqlClient.SqlTransaction = myConnection.BeginTransaction()
        Try
            ' One command is reused for every target, with only @IDOperNa and the text changing
            ' per step.
            Dim cmd As New SqlClient.SqlCommand("", myConnection, tr)
            cmd.Parameters.AddWithValue("@IDOperSa", IDOperSa)
            cmd.Parameters.Add("@IDOperNa", SqlDbType.Int)
            For Each id As Integer In IDOperNa
                cmd.Parameters("@IDOperNa").Value = id
                ' Deleting first makes the target's options an exact copy of the source. Options
                ' the target had that the source lacks are lost.
                cmd.CommandText = "DELETE FROM OperateriOpcije WHERE IDOper=@IDOperNa"
                cmd.ExecuteNonQuery()
                ' The source's options are read inside the same transaction. The source is not
                ' among the targets, so its rows are intact at each step.
                cmd.CommandText = "INSERT INTO OperateriOpcije (IDOper, IDOpcijeOper) SELECT @IDOperNa, IDOpcijeOper FROM OperateriOpcije WHERE IDOper=@IDOperSa"
                cmd.ExecuteNonQuery()
            Next
            ' Commit happens only after every target is done. On any failure all targets are
            ' rolled back and the error is rethrown to btnKopiraj_Click.
            tr.Commit()
        Catch
            tr.Rollback()
            Throw
        End Try
    End Sub

End Class
