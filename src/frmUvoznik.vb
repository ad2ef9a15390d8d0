' Maintains the Uvoznik table through a grid and a two-field editor. nudID holds the selected
' row's ID and txtNaziv its name, and an ID of 0 means a new row. Clicking a grid row fills both
' fields. Save inserts or updates depending on the ID, and delete refuses rows still referenced
' from Artikli_Dodatno. Each successful write calls Ucitaj to reload the grid and then resets the
' fields to ID 0. Saving and deleting are refused outside the main database, and a registry
' setting can disable both buttons.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Public Class frmUvoznik

    Private Sub frmUvoznik_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape works in two steps. With text present it abandons the current edit and returns to
        ' new-entry mode (ID 0); a second Escape on the empty field closes the form.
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

    Private Sub frmUvoznik_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        nudID.Value = 0

        Ucitaj()

        ' The default "1" applies when the setting is absent, so save and delete stay disabled
        ' unless the setting holds another value, such as "0".
        If GetSetting("Bratenex", "OM", "Aplikacija", "1") = "1" Then
            btnBrisi.Enabled = False
            btnSpremi.Enabled = False
        Else
            btnBrisi.Enabled = True
            btnSpremi.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Reloads the whole table, sorted by name, into the grid. Callers run it after each write so
    ''' the grid matches the database.
    ''' </summary>
    Private Sub Ucitaj()
        Dim dt As DataTable = Nothing

        dt = SelectResult("Select * from Uvoznik order by Naziv", Nothing, True)

        dgv.DataSource = dt

    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        ' This is checked before anything else, so nothing is written from a database that is not
        ' the main one.
        If OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!")) : Application.DoEvents() : Exit Sub
        End If

        ' A new row with a blank or whitespace-only name is skipped without a message.
        If nudID.Value = 0 And Len(Trim(txtNaziv.Text)) = 0 Then Exit Sub

        Dim sSql As String = ""
        Dim myCommand As New SqlClient.SqlCommand("", myConnection)
        ' Starts as the edited row's ID. For an insert it is replaced by the SCOPE_IDENTITY
        ' result, such as 15 for the newly created row, so the copy step below gets the right ID
        ' in both cases.
        Dim spremljeniID As Decimal = nudID.Value
        Try
            If nudID.Value = 0 Then
                sSql = " INSERT INTO Uvoznik (Naziv) Values (@Naziv); SELECT SCOPE_IDENTITY()"
                myCommand.CommandText = sSql
                myCommand.Parameters.AddWithValue("@Naziv", txtNaziv.Text)
                spremljeniID = CDec(myCommand.ExecuteScalar())
            Else
                sSql = "UPDATE Uvoznik SET Naziv=@Naziv where ID=@ID"
                myCommand.CommandText = sSql
                myCommand.Parameters.AddWithValue("@Naziv", txtNaziv.Text)
                myCommand.Parameters.AddWithValue("@ID", nudID.Value)
                myCommand.ExecuteNonQuery()
            End If

            Ucitaj()

            Poruka(ml_string(3316, "PODACI USPJEŠNO SPREMLJENI")) : Application.DoEvents()


            ' Copying to the other databases runs only when this setting is "1"; its default of
            ' "0" skips the copy.
            If GetSetting("Bratenex", "OM", "KopirajMaticnePodatke", "0") = "1" Then
                ' poruka ispod oznacava zapravo da se krece u slanje naziv uvoznika

                poruka_radim(True, "", "")
                poruka_radim(False, ml_string(3297, "AŽURIRAM UDALJENU LOKACIJU !"), "")
                Application.DoEvents()

                ' This uses the saved row's ID, so the form fields must not be reset until after this copy. A
                ' failed copy only shows a message; the local save stays.
                If KopirajMaticnePodatkeUDrugeBaze(12, spremljeniID) = False Then
                    Poruka(ml_string(3298, "GREŠKA PRI SPREMANJU PODATAKA !")) : Application.DoEvents()
                Else
                    Poruka(ml_string(3299, "PODACI USPJEŠNO KOPIRANI NA UDALJENE LOKACIJE !")) : Application.DoEvents()
                End If
                poruka_radim(True, "", "")

            End If


            ' Returning to ID 0 makes the next save insert a new row instead of overwriting the
            ' one just saved.
            nudID.Value = 0
            txtNaziv.Clear()
            txtNaziv.Focus()

        Catch ex As Exception
            ' Any failure in the writes, the reload or the copy ends up here. The fields are not
            ' reset, so the same values can be saved again.
            XtraMessageBox.Show(ml_string(3822, "GREŠKA PRI SPREMANJU PODATAKA") & vbNewLine & vbNewLine & ex.Message, ml_string(3823, "UVOZNIK"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub btnBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisi.Click
        If OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!")) : Application.DoEvents() : Exit Sub
        End If

        ' Only an existing row, loaded by clicking the grid, can be deleted.
        If nudID.Value = 0 Then Exit Sub

        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3412, "BRISANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim DT As DataTable = Nothing

        Dim sSql As String = ""
        Dim myCommand As New SqlClient.SqlCommand("", myConnection)

        Try
            ' Any Artikli_Dodatno row that points at this ID blocks the delete. The lookup runs
            ' before the DELETE, so a row still in use is never removed.
            DT = SelectResult(" Select Artikli_Dodatno.IDArtikla, Artikli.Naziv from Artikli_Dodatno " _
                               & "inner join Artikli on Artikli.ID=Artikli_Dodatno.IDArtikla " _
                               & "where Artikli_Dodatno.UvoznikID=" & nudID.Value, Nothing, True)
            If DT.Rows.Count = 0 Then
                sSql = "DELETE from Uvoznik where ID=@ID"
                myCommand.CommandText = sSql
                myCommand.Parameters.AddWithValue("@ID", nudID.Value)
                myCommand.ExecuteNonQuery()

                Ucitaj()

                Poruka(ml_string(3824, "PODATAK USPJEŠNO OBRISAN")) : Application.DoEvents()

                nudID.Value = 0
                txtNaziv.Clear()
                txtNaziv.Focus()
            Else
                ' Names only the first referencing article, even when several use this row.
                XtraMessageBox.Show(ml_string(3825, "PODATAK KOJI ŽELITE OBRISATI SE KORISTI U ARTIKLU ") & DT.Rows(0)("Naziv") & ".", ml_string(3412, "BRISANJE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3414, "GREŠKA PRI BRISANJU") & vbNewLine & vbNewLine & ex.Message, ml_string(3412, "BRISANJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub dgv_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick

    End Sub

    Private Sub dgv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.Click
        ' Fills the editor from the selected row, so the next save updates that ID.
        If dgv.RowCount = 0 Then Exit Sub

        Try
            ' The grid allows only one selected full row. A failed read is ignored, and the fields
            ' keep their earlier values: the name is read before either field is set.
            Dim naziv As String = CStr(dgv.SelectedRows(0).Cells("Naziv").Value)
            nudID.Value = CDec(dgv.SelectedRows(0).Cells("ID").Value)
            txtNaziv.Text = naziv
        Catch ex As Exception

        End Try

    End Sub
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a shared DevExpress setting, so this replaces the editor strings for
        ' every XtraEditors control in the application, not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer

    End Sub
End Class
