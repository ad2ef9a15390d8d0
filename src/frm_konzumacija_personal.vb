' Maintains personal consumption groups and, for each group, the articles it includes with a daily
' quantity and price, using two linked grids and an editor panel for each. Showing the form loads
' the groups, and entering a group row loads that group's articles. The Tag of each name text box
' carries the id that the save and delete buttons act on, where "0" marks a group being created or
' no article chosen. After every write the affected grid is reloaded, which also resets its editor
' fields.
Imports System.Data.SqlClient

Public Class frm_konzumacija_personal

    Private Sub frm_konzumacija_personal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' The background colour comes from the shared colour helper, so this form matches the
        ' others.
        Me.BackColor = postavi_boje(Me)

        ' This swaps the active DevExpress localizer for the whole application, not only for this
        ' form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer

    End Sub

    Private Sub frm_konzumacija_personal_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Groups load once the form is visible, so the grid exists and row events can start the
        ' article load.
        Prikazi_grupe()
    End Sub

    ''' <summary>
    ''' Reloads all groups ordered by id and empties the group editor, so after a save or delete
    ''' nothing stale stays selected for editing.
    ''' </summary>
    Sub Prikazi_grupe()

        dg_grupe.DataSource = modSmartOffice.SelectResult("select id_grupe, naziv_grupe, kolicina from konzumacije_personal_grupe order by id_grupe", Nothing, True)
        txt_naziv_grupe.Clear()
        nud_kolicina_grupe.Value = 0
        dg_artikli.ClearSelection()

    End Sub

    Private Sub dg_grupe_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg_grupe.CellContentClick

    End Sub

    Private Sub dg_grupe_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg_grupe.CellEnter

        If dg_grupe.SelectedRows.Count = 0 Then Exit Sub

        ' The group id kept in the Tag is what a later save uses to decide between update and
        ' insert.
        txt_naziv_grupe.Tag = dg_grupe.SelectedRows(0).Cells("id_grupe").Value
        txt_naziv_grupe.Text = dg_grupe.SelectedRows(0).Cells("naziv_grupe").Value
        nud_kolicina_grupe.Value = dg_grupe.SelectedRows(0).Cells("kolicina_grupe").Value

    End Sub

    Private Sub dg_grupe_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg_grupe.RowEnter

        ' The call is queued instead of made directly, because during RowEnter SelectedRows can
        ' still point at the previous row; the queued call runs after the selection has moved.
        Me.BeginInvoke(New MethodInvoker(AddressOf prikazi_artikle))

    End Sub

    Sub prikazi_artikle()

        ' With no group selected the article grid keeps its old content.
        If dg_grupe.SelectedRows.Count = 0 Then Exit Sub

        ' The left join keeps entries whose article has no match in artikli, showing them with an
        ' empty name rather than hiding them.
        dg_artikli.DataSource = modSmartOffice.SelectResult("select id_artikla, artikli.naziv, dnevna_kolicina, cijena from konzumacije_personal left join artikli on konzumacije_personal.id_artikla=artikli.id where id_grupe = " & dg_grupe.SelectedRows(0).Cells("id_grupe").Value, Nothing, True)
        txt_naziv_artikla.Clear()
        nud_kolicina_artikla.Value = 0
        nud_cijena_artikla.Value = 0

    End Sub

    Private Sub btn_add_grupa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_add_grupa.Click

        txt_naziv_grupe.Clear()
        ' Setting the Tag to "0" makes the next save insert a new group instead of updating the
        ' one last selected.
        txt_naziv_grupe.Tag = "0"
        nud_kolicina_grupe.Value = 0

        txt_naziv_grupe.Focus()

    End Sub

    Private Sub btn_delete_grupa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_delete_grupa.Click

        ' A group that has not been saved yet has nothing in the database to delete.
        If txt_naziv_grupe.Tag = "0" Then Exit Sub
        If modSmartOffice.moj_msgbox("Jeste li sigurni ?", "Brisanje grupe", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = MsgBoxResult.No Then Exit Sub

        Try
            Dim tSql As String = ""
            ' Article rows of the group are removed before the group itself, so no entries are
            ' left pointing at a deleted group id.
            tSql = "delete from konzumacije_personal where id_grupe = @id_grupe; " & _
                   "delete from konzumacije_personal_grupe where id_grupe=@id_grupe"
            Dim myCmd As New SqlCommand(tSql, modSmartOffice.myConnection)
            ' The id comes from the selected grid row, not from the Tag, so the row the user sees
            ' is the one deleted.
            myCmd.Parameters.AddWithValue("@id_grupe", dg_grupe.SelectedRows(0).Cells("id_grupe").Value)
            myCmd.ExecuteNonQuery()
            Prikazi_grupe()
        Catch ex As Exception
            modSmartOffice.moj_msgbox(ex.Message, "Uuuups", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    Private Sub btn_delete_artikl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_delete_artikl.Click

        If txt_naziv_artikla.Tag = "0" Then Exit Sub
        If modSmartOffice.moj_msgbox("Jeste li sigurni ?", "Brisanje artikla", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = MsgBoxResult.No Then Exit Sub
        Try
            Dim tSql As String = ""
            ' Both keys are needed because the same article may sit in several groups; only the
            ' pairing with the selected group is removed.
            tSql = "delete from konzumacije_personal where id_grupe = @id_grupe and id_artikla= @id_artikla"
            Dim myCmd As New SqlCommand(tSql, modSmartOffice.myConnection)
            myCmd.Parameters.AddWithValue("@id_grupe", dg_grupe.SelectedRows(0).Cells("id_grupe").Value)
            myCmd.Parameters.AddWithValue("@id_artikla", dg_artikli.SelectedRows(0).Cells("id_artikla").Value)
            myCmd.ExecuteNonQuery()
            prikazi_artikle()
        Catch ex As Exception
            modSmartOffice.moj_msgbox(ex.Message, "Uuuups", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    Private Sub btn_add_artikl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_add_artikl.Click

        txt_naziv_artikla.Clear()
        nud_kolicina_artikla.Value = 0
        nud_cijena_artikla.Value = 0

        ' The picked article id goes into the Tag, where the save button later reads it.
        txt_naziv_artikla.Tag = frmFindPLU.FindPLU(0, 999, 999, 0, 999, 999, 999, 0, False, 999, Nothing)
        ' Adding 0 makes VB turn the Tag into a number before the name lookup.
        txt_naziv_artikla.Text = modSmartOffice.mNazivArtiklaTalvenor(0 + txt_naziv_artikla.Tag)
        nud_kolicina_artikla.Focus()


    End Sub

    Private Sub btn_ok_grupa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok_grupa.Click

        If txt_naziv_grupe.Text = "" Then modSmartOffice.Poruka("Naziv grupe ?") : Exit Sub
        If modSmartOffice.moj_msgbox("Jeste li sigurni ?", "Spremanje grupe", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = MsgBoxResult.No Then Exit Sub

        Try
            Dim tSql As String = ""
            ' "0" means insert, and any other Tag value is taken as the id of the group to update.
            If txt_naziv_grupe.Tag = "0" Then
                tSql = "insert into konzumacije_personal_grupe (naziv_grupe, kolicina) values (@naziv_grupe, @kolicina)"
            Else
                tSql = "update konzumacije_personal_grupe set naziv_grupe=@naziv_grupe, kolicina =@kolicina where id_grupe=" & CInt(txt_naziv_grupe.Tag)
            End If
            Dim myCmd As New SqlCommand(tSql, modSmartOffice.myConnection)
            myCmd.Parameters.AddWithValue("@naziv_grupe", txt_naziv_grupe.Text)
            myCmd.Parameters.AddWithValue("@kolicina", nud_kolicina_grupe.Value)
            myCmd.ExecuteNonQuery()
            Prikazi_grupe()
        Catch ex As Exception
            modSmartOffice.moj_msgbox(ex.Message, "Uuuups", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    Private Sub btn_ok_artikl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok_artikl.Click

        ' With no article chosen there is nothing to save.
        If txt_naziv_artikla.Tag = "0" Then Exit Sub
        If modSmartOffice.moj_msgbox("Jeste li sigurni ?", "Spremanje artikala", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = MsgBoxResult.No Then Exit Sub

        Try
            Dim tSql As String = ""
            ' Deleting the group and article pair first and then inserting makes saving work as an
            ' upsert. Saving the same article twice replaces its quantity and price instead of
            ' adding a second row.
            tSql = "delete from konzumacije_personal where id_grupe=@id_grupe and id_artikla=" & CInt(txt_naziv_artikla.Tag) & "; " & _
                   "insert into konzumacije_personal (id_grupe, id_artikla, dnevna_kolicina, cijena) values (@id_grupe,@id_artikla,@dnevna_kolicina,@cijena)"
            Dim myCmd As New SqlCommand(tSql, modSmartOffice.myConnection)
            ' The group is read from the current group grid selection, so the article is saved
            ' under whichever group is selected at the moment of saving.
            myCmd.Parameters.AddWithValue("@id_grupe", dg_grupe.SelectedRows(0).Cells("id_grupe").Value)
            myCmd.Parameters.AddWithValue("@id_artikla", 0 + txt_naziv_artikla.Tag)
            myCmd.Parameters.AddWithValue("@dnevna_kolicina", nud_kolicina_artikla.Value)
            myCmd.Parameters.AddWithValue("@cijena", nud_cijena_artikla.Value)
            myCmd.ExecuteNonQuery()
            prikazi_artikle()
        Catch ex As Exception
            modSmartOffice.moj_msgbox(ex.Message, "Uuuups", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    Private Sub dg_artikli_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg_artikli.CellContentClick

    End Sub

    Private Sub dg_artikli_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg_artikli.CellEnter

        If dg_artikli.SelectedRows.Count = 0 Then Exit Sub

        ' Selecting an article row puts its id into the Tag, so the save and delete buttons act on
        ' that article.
        txt_naziv_artikla.Tag = dg_artikli.SelectedRows(0).Cells("id_artikla").Value
        txt_naziv_artikla.Text = dg_artikli.SelectedRows(0).Cells("naziv").Value.ToString()
        nud_kolicina_artikla.Value = dg_artikli.SelectedRows(0).Cells("kolicina").Value
        nud_cijena_artikla.Value = dg_artikli.SelectedRows(0).Cells("cijena").Value

    End Sub

    Private Sub nud_kolicina_artikla_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nud_kolicina_artikla.GotFocus
        ' The whole text is selected on focus, so typing a number replaces the old value instead
        ' of adding to it.
        nud_kolicina_artikla.Select(0, 10)
    End Sub

    Private Sub nud_kolicina_artikla_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nud_kolicina_artikla.ValueChanged

    End Sub

    Private Sub nud_cijena_artikla_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nud_cijena_artikla.GotFocus
        nud_cijena_artikla.Select(0, 10)
    End Sub

    Private Sub nud_cijena_artikla_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nud_cijena_artikla.ValueChanged

    End Sub

    Private Sub nud_kolicina_grupe_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nud_kolicina_grupe.ValueChanged
        ' The text is selected again after each change, so the next keystroke replaces the value.
        nud_kolicina_grupe.Select(0, 10)
    End Sub
End Class
