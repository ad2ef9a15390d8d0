' Maintains the rows of the Proizvodjac table through a grid and two editors: nudID holds the ID
' of the row being edited, with 0 meaning a new row, and txtNaziv holds its Naziv. Clicking a grid
' row copies both values into the editors. Saving inserts when the ID is 0 and updates otherwise.
' Deleting removes the row only when no Artikli_Dodatno row refers to it. After a successful save
' or delete, Ucitaj reloads the grid and the editors return to ID 0, so the next save creates a
' new row.
Imports DevExpress.XtraEditors

Public Class frmProizvodjac

    Private Sub frmProizvodjac_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape works in two steps: with a name typed, it drops back to insert mode and clears
        ' the name; with an empty name, it closes the form.
        If e.KeyCode = Keys.Escape Then
            If Len(txtNaziv.Text) > 0 Then
                nudID.Value = 0
                txtNaziv.Clear()
                txtNaziv.Focus()
            Else
                Me.Close()
            End If
        End If
    End Sub

    Private Sub frmProizvodjac_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' ID 0 is the insert-mode marker that btnSpremi_Click and btnBrisi_Click both test.
        nudID.Value = 0
        Call Ucitaj()
        ' GetSetting falls back to "1" when nothing is stored, so saving and deleting start
        ' disabled unless the setting holds another value.
        If GetSetting("Bratenex", "OM", "Aplikacija", "1") = "1" Then
            btnBrisi.Enabled = False
            btnSpremi.Enabled = False
        Else
            btnBrisi.Enabled = True
            btnSpremi.Enabled = True
        End If
    End Sub

    Private Sub Ucitaj()
        Dim dtPodaci As DataTable = Nothing
        ' The "ID" and "Naziv" grid columns that dgv_Click reads come from this query.
        dtPodaci = SelectResult("Select * from Proizvodjac order by Naziv", Nothing, True)
        dgv.DataSource = dtPodaci
    End Sub


    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click

        If Not OvaBaza.IsGlavna Then
            Call Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        ' A blank name is ignored only in insert mode; an existing row can still be updated to a
        ' blank Naziv.
        If nudID.Value = 0 And Len(Trim(txtNaziv.Text)) = 0 Then Exit Sub

        Dim Query As String = ""
        Dim vcmd As New SqlClient.SqlCommand("", myConnection)
        ' For an update this stays the edited ID; for an insert it is replaced by the new identity
        ' value.
        Dim spremljeniID As Decimal = nudID.Value

        Try

            If nudID.Value = 0 Then
                ' Doubling single quotes turns a name like D'Ar into D''Ar. SCOPE_IDENTITY in the
                ' same batch returns the identity created by this insert, and ExecuteScalar reads
                ' it as the first column of the first row.
                Query = " INSERT INTO Proizvodjac (Naziv) " & _
                        "Values ('" & Replace(txtNaziv.Text, "'", "''") & "'); SELECT SCOPE_IDENTITY()"
                vcmd.CommandText = Query
                spremljeniID = CDec(vcmd.ExecuteScalar())
            Else
                Query = "UPDATE Proizvodjac SET Naziv='" & Replace(txtNaziv.Text, "'", "''") & "' where ID=" & nudID.Value
                vcmd.CommandText = Query
                vcmd.ExecuteNonQuery()
            End If

            ' The grid is reloaded before the message, so it already shows the saved name.
            Call Ucitaj()
            Call Poruka(ml_string(3316, "PODACI USPJEŠNO SPREMLJENI"))
            Application.DoEvents()

            ' Copying to other databases happens only when this setting is "1"; without a stored
            ' value it defaults to "0".
            If GetSetting("Bratenex", "OM", "KopirajMaticnePodatke", "0") = "1" Then
                Call poruka_radim(True, "", "")
                Call poruka_radim(False, ml_string(3297, "AŽURIRAM UDALJENU LOKACIJU !"), "")
                Application.DoEvents()
                ' This runs before the ID is reset below, so it passes the saved row's ID.
                If Not KopirajMaticnePodatkeUDrugeBaze(10, Convert.ToInt64(spremljeniID)) Then
                    Call Poruka(ml_string(3298, "GREŠKA PRI SPREMANJU PODATAKA !"))
                    Application.DoEvents()
                Else
                    Call Poruka(ml_string(3299, "PODACI USPJEŠNO KOPIRANI NA UDALJENE LOKACIJE !"))
                    Application.DoEvents()
                End If
                Call poruka_radim(True, "", "")
            End If

            ' The editors are reset only after every step succeeds. If an exception occurs, the
            ' typed name and ID stay in place for another try.
            nudID.Value = 0
            txtNaziv.Clear()
            txtNaziv.Focus()

        Catch ex As Exception

            ' This handler covers the insert or update, the reload and the copy step.
            XtraMessageBox.Show(ml_string(3822, "GREŠKA PRI SPREMANJU PODATAKA") & vbNewLine & vbNewLine & ex.Message, ml_string(5505, "PROIZVODJAC"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

    End Sub

    Private Sub btnBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisi.Click
        If Not OvaBaza.IsGlavna Then
            Call Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        ' ID 0 means no existing row is loaded, so there is nothing to delete.
        If nudID.Value = 0 Then Exit Sub
        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3412, "BRISANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Dim dttable As DataTable = Nothing
        Dim vQuery As String = ""
        Dim vcmd As New SqlClient.SqlCommand("", myConnection)
        Try
            ' Any article whose Artikli_Dodatno row points at this ID blocks the delete.
            dttable = SelectResult(" Select Artikli_Dodatno.IDArtikla, Artikli.Naziv from Artikli_Dodatno inner join Artikli on Artikli.ID=Artikli_Dodatno.IDArtikla where Artikli_Dodatno.ProizvodjacID=" & nudID.Value, Nothing, True)

            If dttable.Rows.Count = 0 Then
                vQuery = "DELETE from Proizvodjac where ID=" & nudID.Value
                vcmd.CommandText = vQuery
                vcmd.ExecuteNonQuery()
                Call Ucitaj()
                Call Poruka(ml_string(3824, "PODATAK USPJEŠNO OBRISAN"))
                Application.DoEvents()
                nudID.Value = 0
                txtNaziv.Clear()
                txtNaziv.Focus()
            Else
                ' Only the first referencing article is named, even when several exist.
                XtraMessageBox.Show(ml_string(3825, "PODATAK KOJI ŽELITE OBRISATI SE KORISTI U ARTIKLU ") & dttable.Rows(0)("Naziv") & ".", ml_string(3412, "BRISANJE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3414, "GREŠKA PRI BRISANJU") & vbNewLine & vbNewLine & ex.Message, ml_string(3412, "BRISANJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub dgv_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick

    End Sub

    Private Sub dgv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.Click
        ' With an empty grid there is no selected row to read.
        If dgv.RowCount = 0 Then Exit Sub

        ' Any failure here, such as a null Naziv cell, leaves both editors unchanged.
        Try
            ' Both values are read before either field is set.
            Dim naziv As String = dgv.SelectedRows(0).Cells("Naziv").Value
            nudID.Value = dgv.SelectedRows(0).Cells("ID").Value
            txtNaziv.Text = naziv
        Catch ex As Exception

        End Try

    End Sub

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is shared by every DevExpress editor in the application, not just this
        ' form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub


End Class
