''' <summary>
''' Units of measure (JMJ): a grid of the rows, fields for one row, new / save / delete.
''' Articles point at a unit through Artikli.JMJ = JMJ.IDJMJ.
''' </summary>
Public Class frmJMJ

    Private Sub frmJMJ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmJMJ_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Ucitaj()
        Postavi()
    End Sub

    ''' <summary>
    ''' Reloads every unit, active or not, ordered by IDJMJ; called on load and after each save or
    ''' delete so the grid matches the table.
    ''' </summary>
    Private Sub Ucitaj()
        dgv.DataSource = SelectResult("Select IDJMJ, NazivJMJ, Aktivan from JMJ order by IDJMJ", Nothing, True)
    End Sub

    ''' <summary>
    ''' Empty fields with ID 0: the next save inserts a new unit.
    ''' </summary>
    Private Sub Postavi()
        nudID.Value = 0
        txtNaziv.Clear()
        chkAktivan.Checked = True
        txtNaziv.Focus()
    End Sub

    Private Sub btnNoviUnos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoviUnos.Click
        Postavi()
    End Sub

    Private Sub dgv_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellClick
        ' Nothing is shown when the grid is empty or no row is selected, and the fields then keep
        ' their values; the fields take the first selected row rather than the clicked row's
        ' index.
        If dgv.RowCount = 0 OrElse dgv.SelectedRows.Count = 0 Then Exit Sub
        nudID.Value = dgv.SelectedRows(0).Cells("IDJMJ").Value
        txtNaziv.Text = "" & dgv.SelectedRows(0).Cells("NazivJMJ").Value
        chkAktivan.Checked = dgv.SelectedRows(0).Cells("Aktivan").Value
    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        ' Units are edited only on the main database; elsewhere saving stops with a message, and
        ' delete does the same.
        If Not OvaBaza.IsGlavna Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        ' Spremi shows its own message on failure, so nothing more is done here: no copy, reload
        ' or reset.
        If Not Spremi() Then Exit Sub

        ' Copying to the other databases runs only when the KopirajMaticnePodatke setting is "1",
        ' and only after the local save, so nudID already holds the ID of a unit that was just
        ' inserted.
        If GetSetting("Bratenex", "OM", "KopirajMaticnePodatke", "0") = "1" Then
            poruka_radim(True, "", "")
            poruka_radim(False, ml_string(3297, "AŽURIRAM UDALJENU LOKACIJU !"), "")
            Application.DoEvents()
            If KopirajMaticnePodatkeUDrugeBaze(8, CLng(nudID.Value)) = False Then
                Poruka(ml_string(3298, "GREŠKA PRI SPREMANJU PODATAKA !"))
            Else
                Poruka(ml_string(3299, "PODACI USPJEŠNO KOPIRANI NA UDALJENE LOKACIJE !"))
            End If
            Application.DoEvents()
            poruka_radim(True, "", "")
        End If

        ' The grid is reloaded and the fields reset whether or not copying succeeded, since the
        ' local save has already happened.
        Ucitaj()
        Postavi()
        Poruka(ml_string(3316, "PODACI USPJEŠNO SPREMLJENI"))
    End Sub

    ''' <summary>
    ''' Inserts the unit when the ID is 0 (the new IDJMJ is put back in nudID), otherwise updates
    ''' it. An empty name is refused.
    ''' </summary>
    Public Function Spremi() As Boolean
        If Trim(txtNaziv.Text) = "" Then
            Poruka(ml_string(3323, "UPIŠITE NAZIV !"))
            txtNaziv.Focus()
            Return False
        End If
        ' Name and flag are bound as parameters for both the insert and the update; the name is
        ' trimmed, matching the empty-name check above.
        Dim vcmd As New SqlClient.SqlCommand("", myConnection)
        Try
            vcmd.Parameters.AddWithValue("@NazivJMJ", Trim(txtNaziv.Text))
            vcmd.Parameters.AddWithValue("@Aktivan", chkAktivan.Checked)
            If nudID.Value = 0 Then
                ' New rows get LorrarenStatus 0, which the update leaves untouched; SCOPE_IDENTITY
                ' returns the identity made by this insert and is written back to nudID, which is
                ' how the caller's copy step finds the new unit.
                vcmd.CommandText = "INSERT INTO JMJ (NazivJMJ, Aktivan, LorrarenStatus) VALUES (@NazivJMJ, @Aktivan, 0); SELECT SCOPE_IDENTITY()"
                nudID.Value = CLng(vcmd.ExecuteScalar())
            Else
                vcmd.Parameters.AddWithValue("@IDJMJ", CLng(nudID.Value))
                vcmd.CommandText = "UPDATE JMJ SET NazivJMJ=@NazivJMJ, Aktivan=@Aktivan WHERE IDJMJ=@IDJMJ"
                vcmd.ExecuteNonQuery()
            End If
            ' True is returned after either branch, including an update that matched no row.
            Return True
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3822, "GREŠKA PRI SPREMANJU PODATAKA") & vbNewLine & vbNewLine & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' A database error is reported here, and False stops the caller before any copy or
            ' reload.
            Return False
        End Try
    End Function

    Private Sub btnBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisi.Click
        If Not OvaBaza.IsGlavna Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        ' With ID 0 nothing has been picked from the grid, so there is nothing to delete.
        If nudID.Value = 0 Then Exit Sub
        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3412, "BRISANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Try
            ' A unit that an article still uses is not deleted; the first such article is named.
            Dim dt As DataTable = SelectResult("Select ID, Naziv from Artikli where JMJ=" & CLng(nudID.Value), Nothing, True)
            If dt.Rows.Count > 0 Then
                XtraMessageBox.Show(ml_string(3825, "PODATAK KOJI ŽELITE OBRISATI SE KORISTI U ARTIKLU ") & dt.Rows(0)("Naziv") & ".", ml_string(3412, "BRISANJE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' Reached only when no article uses the unit; afterwards the grid is reloaded and the
            ' fields go back to a new entry.
            Dim vcmd As New SqlClient.SqlCommand("DELETE FROM JMJ WHERE IDJMJ=@IDJMJ", myConnection)
            vcmd.Parameters.AddWithValue("@IDJMJ", CLng(nudID.Value))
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
