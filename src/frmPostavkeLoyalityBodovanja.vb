''' <summary>
''' Loyalty point rules per card (LoyalityPostavkeBodovi): points in and out, the minimum spend
''' and the period they apply to. frmLoyalityKopiranje copies these rows between cards.
''' </summary>
Public Class frmPostavkeLoyalityBodovanja

    ' ID of the row loaded from the grid; 0 means the next save inserts.
    Private mID As Long = 0

    Private Sub frmPostavkeLoyalityBodovanja_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' The list shows the card number followed by the user name, while SelectedValue is the bare
    ''' card number that Spremi stores.
    ''' </summary>
    Private Sub frmPostavkeLoyalityBodovanja_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboKartica.DataSource = SelectResult("Select Kartica, Kartica + ' ' + NazivKorisnika as Naziv from LoyalityCard order by Kartica", Nothing, True)
        cboKartica.DisplayMember = "Naziv"
        cboKartica.ValueMember = "Kartica"
        ' The grid is loaded before the editor is reset, so the form starts with no rule loaded
        ' and no card chosen.
        Ucitaj()
        Postavi()
    End Sub

    Private Sub Ucitaj()
        ' Rows are ordered by card and then by start date, so each card's rules are listed in time
        ' order.
        dgv.DataSource = SelectResult("Select ID, Kartica, BodUlaz, BodIzlaz, MinPotrosnja, VrijediOd, VrijediDo from LoyalityPostavkeBodovi order by Kartica, VrijediOd", Nothing, True)
    End Sub

    Private Sub Postavi()
        ' Resetting mID to 0 makes the next save an insert.
        mID = 0
        ' Index -1 leaves no card chosen, which Spremi refuses until one is picked.
        cboKartica.SelectedIndex = -1
        nudBodUlaz.Value = 0
        nudBodIzlaz.Value = 0
        nudMinPotrosnja.Value = 0
        dtpVrijediOd.Value = Date.Today
        ' The default period runs from today to the same day one year ahead.
        dtpVrijediDo.Value = Date.Today.AddYears(1)
    End Sub

    Private Sub btnNoviUnos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoviUnos.Click
        Postavi()
    End Sub

    Private Sub dgv_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellClick
        ' Without a selected row there is nothing to load.
        If dgv.RowCount = 0 OrElse dgv.SelectedRows.Count = 0 Then Exit Sub
        ' Any exception while reading the cells stops loading at that field without a message.
        ' Fields set before it, including mID, keep their new values.
        Try
            With dgv.SelectedRows(0)
                ' mID is set first, so the next save updates this row.
                mID = .Cells("ID").Value
                cboKartica.SelectedValue = "" & .Cells("Kartica").Value
                nudBodUlaz.Value = .Cells("BodUlaz").Value
                nudBodIzlaz.Value = .Cells("BodIzlaz").Value
                nudMinPotrosnja.Value = .Cells("MinPotrosnja").Value
                dtpVrijediOd.Value = .Cells("VrijediOd").Value
                dtpVrijediDo.Value = .Cells("VrijediDo").Value
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        ' Rules are edited only on the main database. Leaving here means Spremi never runs.
        If Not OvaBaza.IsGlavna Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        ' On failure Spremi has already reported the error, so the grid and the entered values
        ' stay as they are.
        If Not Spremi() Then Exit Sub
        Ucitaj()
        Postavi()
        Poruka(ml_string(3316, "PODACI USPJEŠNO SPREMLJENI"))
    End Sub

    ''' <summary>
    ''' Inserts the rule when none is loaded (ID is an identity), otherwise updates it. No card
    ''' chosen is refused.
    ''' </summary>
    Public Function Spremi() As Boolean
        ' A missing value and one that is empty after trimming are both refused.
        If cboKartica.SelectedValue Is Nothing OrElse Trim("" & cboKartica.SelectedValue) = "" Then
            Poruka(ml_string(4491, "UPIŠITE BROJ LOYALITY KARTICE"))
            cboKartica.Focus()
            Return False
        End If
        Dim vcmd As New SqlClient.SqlCommand("", myConnection)
        Try
            ' Parameters shared by insert and update are added before the statement is chosen. @ID
            ' is added only for the update.
            vcmd.Parameters.AddWithValue("@Kartica", "" & cboKartica.SelectedValue)
            vcmd.Parameters.AddWithValue("@BodUlaz", CInt(nudBodUlaz.Value))
            vcmd.Parameters.AddWithValue("@BodIzlaz", CInt(nudBodIzlaz.Value))
            vcmd.Parameters.AddWithValue("@MinPotrosnja", CInt(nudMinPotrosnja.Value))
            ' Dates are sent as yyyy-MM-dd text, so any time part in the pickers is dropped.
            vcmd.Parameters.AddWithValue("@VrijediOd", Format(dtpVrijediOd.Value, "yyyy-MM-dd"))
            vcmd.Parameters.AddWithValue("@VrijediDo", Format(dtpVrijediDo.Value, "yyyy-MM-dd"))
            If mID = 0 Then
                ' SCOPE_IDENTITY in the same batch returns the ID generated by this insert.
                ' ExecuteScalar returns it as a numeric value, hence the conversion to Long.
                vcmd.CommandText = "INSERT INTO LoyalityPostavkeBodovi (Kartica, BodUlaz, BodIzlaz, MinPotrosnja, VrijediOd, VrijediDo) VALUES (@Kartica, @BodUlaz, @BodIzlaz, @MinPotrosnja, @VrijediOd, @VrijediDo); SELECT SCOPE_IDENTITY()"
                mID = CLng(vcmd.ExecuteScalar())
            Else
                vcmd.Parameters.AddWithValue("@ID", mID)
                vcmd.CommandText = "UPDATE LoyalityPostavkeBodovi SET Kartica=@Kartica, BodUlaz=@BodUlaz, BodIzlaz=@BodIzlaz, MinPotrosnja=@MinPotrosnja, VrijediOd=@VrijediOd, VrijediDo=@VrijediDo WHERE ID=@ID"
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
        ' mID 0 means no rule is loaded, so there is nothing to delete.
        If mID = 0 Then Exit Sub
        ' Only an explicit No cancels the delete.
        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3412, "BRISANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Try
            Dim vcmd As New SqlClient.SqlCommand("DELETE FROM LoyalityPostavkeBodovi WHERE ID=@ID", myConnection)
            vcmd.Parameters.AddWithValue("@ID", mID)
            vcmd.ExecuteNonQuery()
            ' The grid is reloaded and the editor reset, which also returns mID to 0.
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
        ' Localizer.Active is a shared DevExpress setting, so this assignment affects the
        ' localized texts of every DevExpress control in the program, not only this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
