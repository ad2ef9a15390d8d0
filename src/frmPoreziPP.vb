''' <summary>
''' Consumption-tax groups (PoreziPP). The rate of a group per MT is kept in MTPP (frmMTPP);
''' articles point at a group through Artikli.PP.
''' </summary>
Public Class frmPoreziPP

    Private Sub frmPoreziPP_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' The grid is filled first, then the editor is cleared, so the form opens ready for a new
    ''' group (ID 0).
    ''' </summary>
    Private Sub frmPoreziPP_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Ucitaj()
        Postavi()
    End Sub

    ''' <summary>
    ''' Reloads the grid from PoreziPP in ID order. It is called again after every save and delete
    ''' so the grid shows what the database now holds.
    ''' </summary>
    Private Sub Ucitaj()
        dgv.DataSource = SelectResult("Select ID, Naziv, Kategorija from PoreziPP order by ID", Nothing, True)
    End Sub

    ''' <summary>
    ''' Setting the ID to 0 marks the editor as a new entry: Spremi inserts when the ID is 0 and
    ''' updates otherwise.
    ''' </summary>
    Private Sub Postavi()
        nudID.Value = 0
        txtNaziv.Clear()
        txtKategorija.Clear()
        txtNaziv.Focus()
    End Sub

    Private Sub btnNoviUnos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoviUnos.Click
        Postavi()
    End Sub

    Private Sub dgv_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellClick
        ' A click on a header or on an empty grid leaves no selected row, so nothing is loaded.
        If dgv.RowCount = 0 OrElse dgv.SelectedRows.Count = 0 Then Exit Sub
        ' Loading the row's ID makes the next save update this group instead of inserting one.
        nudID.Value = dgv.SelectedRows(0).Cells("ID").Value
        ' Prefixing "" turns a DBNull cell into empty text instead of throwing on the assignment.
        txtNaziv.Text = "" & dgv.SelectedRows(0).Cells("Naziv").Value
        txtKategorija.Text = "" & dgv.SelectedRows(0).Cells("Kategorija").Value
    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        ' Groups are edited only on the main database. Leaving here means Spremi never runs, so
        ' nothing is written.
        If Not OvaBaza.IsGlavna Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        ' Spremi has already shown its own message on failure, so the grid and the entered values
        ' are left as they are.
        If Not Spremi() Then Exit Sub
        Ucitaj()
        Postavi()
        Poruka(ml_string(3316, "PODACI USPJEŠNO SPREMLJENI"))
    End Sub

    ''' <summary>
    ''' A new group (ID 0) gets the highest ID plus one, as frmOdjeli numbers departments; any
    ''' other ID is updated. An empty name is refused.
    ''' </summary>
    Public Function Spremi() As Boolean
        ' Trim makes a name of only spaces count as empty.
        If Trim(txtNaziv.Text) = "" Then
            Poruka(ml_string(3323, "UPIŠITE NAZIV !"))
            txtNaziv.Focus()
            Return False
        End If
        Dim vcmd As New SqlClient.SqlCommand("", myConnection)
        Try
            ' The new ID is the current maximum plus one. For example, IDs 1, 2 and 5 give 6, and
            ' an empty table returns DBNull from Max, which gives 1.
            If nudID.Value = 0 Then
                Dim dt As DataTable = SelectResult("Select Max(ID) from PoreziPP", Nothing, True)
                If IsDBNull(dt.Rows(0).Item(0)) Then
                    nudID.Value = 1
                Else
                    nudID.Value = dt.Rows(0).Item(0) + 1
                End If
                vcmd.CommandText = "INSERT INTO PoreziPP (ID, Naziv, Kategorija) VALUES (@ID, @Naziv, @Kategorija)"
            Else
                vcmd.CommandText = "UPDATE PoreziPP SET Naziv=@Naziv, Kategorija=@Kategorija WHERE ID=@ID"
            End If
            ' nudID holds a Decimal, so it is converted to match the integer ID column.
            vcmd.Parameters.AddWithValue("@ID", CInt(nudID.Value))
            vcmd.Parameters.AddWithValue("@Naziv", Trim(txtNaziv.Text))
            vcmd.Parameters.AddWithValue("@Kategorija", Trim(txtKategorija.Text))
            vcmd.ExecuteNonQuery()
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
        ' ID 0 means no group is loaded, so there is nothing to delete.
        If nudID.Value = 0 Then Exit Sub
        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3412, "BRISANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Try
            ' A group that an article still uses is not deleted; the first such article is named.
            Dim dt As DataTable = SelectResult("Select ID, Naziv from Artikli where PP=" & CInt(nudID.Value), Nothing, True)
            If dt.Rows.Count > 0 Then
                XtraMessageBox.Show(ml_string(3825, "PODATAK KOJI ŽELITE OBRISATI SE KORISTI U ARTIKLU ") & dt.Rows(0)("Naziv") & ".", ml_string(3412, "BRISANJE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' One batch removes the group and its per-MT rates in MTPP, and both statements share
            ' the single @ID parameter.
            Dim vcmd As New SqlClient.SqlCommand("DELETE FROM PoreziPP WHERE ID=@ID; DELETE FROM MTPP WHERE PPID=@ID", myConnection)
            vcmd.Parameters.AddWithValue("@ID", CInt(nudID.Value))
            vcmd.ExecuteNonQuery()
            Ucitaj()
            Postavi()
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
        ' Localizer.Active is a shared DevExpress setting, so this assignment affects the
        ' localized texts of every DevExpress control in the program, not only this form.
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
