''' <summary>
''' Reasons for cancelling a receipt (RazloziStornoRacuna). The POS offers the active ones and
''' writes the chosen text to the receipt's RazlogStorna.
''' </summary>
Public Class frmRazloziStornoRacuna

    ''' <summary>
    ''' The form's KeyDown sees keys pressed in child controls only when KeyPreview is on. Otherwise
    ''' Escape closes the form only when the form itself has focus.
    ''' </summary>
    Private Sub frmRazloziStornoRacuna_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmRazloziStornoRacuna_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Ucitaj runs first so the grid is filled. Postavi then leaves the editor empty and in
        ' insert mode with ID 0.
        Ucitaj()
        Postavi()
    End Sub

    Private Sub Ucitaj()
        ' Both active and inactive reasons are listed. Assigning a new table as DataSource rebinds
        ' the grid to the current rows.
        dgv.DataSource = SelectResult("Select ID, Opis, Aktivno from RazloziStornoRacuna order by ID", Nothing, True)
    End Sub

    Private Sub Postavi()
        ' ID 0 is the value Spremi and btnBrisi_Click use to tell a new entry from a stored one.
        nudID.Value = 0
        txtOpis.Clear()
        chkAktivno.Checked = True
        txtOpis.Focus()
    End Sub

    Private Sub btnNoviUnos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoviUnos.Click
        Postavi()
    End Sub

    Private Sub dgv_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellClick
        ' SelectedRows is filled only when whole rows are selected. In a cell-selection mode the
        ' count stays 0, so a click loads nothing.
        If dgv.RowCount = 0 OrElse dgv.SelectedRows.Count = 0 Then Exit Sub
        nudID.Value = dgv.SelectedRows(0).Cells("ID").Value
        ' Prefixing an empty string turns a DBNull description into an empty text.
        txtOpis.Text = "" & dgv.SelectedRows(0).Cells("Opis").Value
        ' Aktivno is converted straight to Boolean, so the column must hold a value in every row.
        chkAktivno.Checked = dgv.SelectedRows(0).Cells("Aktivno").Value
    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        If Not OvaBaza.IsGlavna Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        ' Spremi reports its own failures, so the grid is reloaded and the editor cleared only
        ' after a successful save.
        If Not Spremi() Then Exit Sub
        Ucitaj()
        Postavi()
        Poruka(ml_string(3316, "PODACI USPJEŠNO SPREMLJENI"))
    End Sub

    ''' <summary>
    ''' Inserts the reason when the ID is 0 (ID is an identity), otherwise updates it. An empty
    ''' text is refused.
    ''' </summary>
    Public Function Spremi() As Boolean
        ' Trim makes a text of only spaces count as empty, and the stored text is trimmed the same
        ' way.
        If Trim(txtOpis.Text) = "" Then
            Poruka("UPIŠITE OPIS !")
            txtOpis.Focus()
            Return False
        End If
        Dim vcmd As New SqlClient.SqlCommand("", myConnection)
        Try
            vcmd.Parameters.AddWithValue("@Opis", Trim(txtOpis.Text))
            vcmd.Parameters.AddWithValue("@Aktivno", chkAktivno.Checked)
            If nudID.Value = 0 Then
                vcmd.CommandText = "INSERT INTO RazloziStornoRacuna (Opis, Aktivno) VALUES (@Opis, @Aktivno); SELECT SCOPE_IDENTITY()"
                ' SCOPE_IDENTITY returns the new ID as a decimal, which is converted here. Keeping
                ' it in nudID means a second save without Postavi updates that row instead of
                ' inserting it again.
                nudID.Value = CLng(vcmd.ExecuteScalar())
            Else
                ' The ID parameter is added only for the update, because the insert text does not
                ' use it.
                vcmd.Parameters.AddWithValue("@ID", CLng(nudID.Value))
                vcmd.CommandText = "UPDATE RazloziStornoRacuna SET Opis=@Opis, Aktivno=@Aktivno WHERE ID=@ID"
                vcmd.ExecuteNonQuery()
            End If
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
        ' With no row loaded there is nothing to delete, so the handler returns without a message.
        If nudID.Value = 0 Then Exit Sub
        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3412, "BRISANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Try
            Dim vcmd As New SqlClient.SqlCommand("DELETE FROM RazloziStornoRacuna WHERE ID=@ID", myConnection)
            vcmd.Parameters.AddWithValue("@ID", CLng(nudID.Value))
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
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
