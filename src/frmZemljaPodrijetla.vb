''' <summary>
''' Edits the rows of the ZemljaPodrijetla table, each an ID and a Naziv, through a grid and two
''' fields. Clicking a grid row copies its ID into nudID and its name into txtNaziv. Save inserts a
''' new row when nudID is 0 and otherwise updates that ID. Delete removes that ID only when no
''' Artikli_Dodatno row refers to it. After each change the grid is reloaded and the fields are
''' reset, so nudID = 0 marks a new entry throughout the form.
''' </summary>
Public Class frmZemljaPodrijetla

    ''' <summary>
    ''' The first Escape clears the name and sets the ID to 0, which puts the form back into
    ''' new-entry mode. A second Escape, with the name now empty, closes the form.
    ''' </summary>
    Private Sub frmZemljaPodrijetla_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If Len(Me.txtNaziv.Text) > 0 Then
                Me.nudID.Value = 0
                Me.txtNaziv.Clear()
                Me.txtNaziv.Focus()
            Else
                Me.Close()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Both edit buttons are disabled when the "Aplikacija" setting is "1", and also when it was
    ''' never stored, because the default is "1".
    ''' </summary>
    Private Sub frmZemljaPodrijetla_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Me.nudID.Value = 0
        Call Ucitaj()
        If GetSetting("Bratenex", "OM", "Aplikacija", "1") = "1" Then
            Me.btnBrisi.Enabled = False
            Me.btnSpremi.Enabled = False
        Else
            Me.btnBrisi.Enabled = True
            Me.btnSpremi.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Reloads the whole table sorted by name and rebinds the grid, so the grid shows the database
    ''' state after every save or delete.
    ''' </summary>
    Private Sub Ucitaj()
        Dim dt As DataTable = Nothing
        dt = SelectResult("Select * from ZemljaPodrijetla order by Naziv", Nothing, True)
        Me.dgv.DataSource = dt
    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        If OvaBaza.IsGlavna = False Then
            Call Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        ' The blank-name check applies only to new entries; a selected ID with an empty name still
        ' goes to the UPDATE.
        If Me.nudID.Value = 0 And Len(Trim(Me.txtNaziv.Text)) = 0 Then Exit Sub
        Dim s As String
        s = ""
        Dim cm As New SqlClient.SqlCommand("", myConnection)
        ' The update path keeps the current ID here. The insert path replaces it with the new
        ' identity; for example, an insert that creates row 42 passes 42 to the copy step below.
        Dim spremljeniID As Decimal = Me.nudID.Value
        Try
            If Me.nudID.Value = 0 Then
                s = " INSERT INTO ZemljaPodrijetla (Naziv) Values (@Naziv); SELECT SCOPE_IDENTITY()"
                cm.CommandText = s
                cm.Parameters.AddWithValue("@Naziv", Me.txtNaziv.Text)
                spremljeniID = CDec(cm.ExecuteScalar())
            Else
                s = "UPDATE ZemljaPodrijetla SET Naziv=@Naziv where ID=@ID"
                cm.CommandText = s
                cm.Parameters.AddWithValue("@Naziv", Me.txtNaziv.Text)
                cm.Parameters.AddWithValue("@ID", Me.nudID.Value)
                cm.ExecuteNonQuery()
            End If
            Call Ucitaj()
            Call Poruka(ml_string(3316, "PODACI USPJEŠNO SPREMLJENI"))
            Application.DoEvents()

            ' Copying to other databases runs only when "KopirajMaticnePodatke" is "1"; its
            ' default "0" skips it. A failed copy only shows a message and does not undo the local
            ' save.
            If GetSetting("Bratenex", "OM", "KopirajMaticnePodatke", "0") = "1" Then
                Call poruka_radim(True, "", "")
                Call poruka_radim(False, ml_string(3297, "AŽURIRAM UDALJENU LOKACIJU !"), "")
                Application.DoEvents()
                If Not KopirajMaticnePodatkeUDrugeBaze(11, spremljeniID) Then
                    Poruka(ml_string(3298, "GREŠKA PRI SPREMANJU PODATAKA !"))
                    Application.DoEvents()
                Else
                    Poruka(ml_string(3299, "PODACI USPJEŠNO KOPIRANI NA UDALJENE LOKACIJE !"))
                    Application.DoEvents()
                End If
                Call poruka_radim(True, "", "")
            End If
            ' The reset must stay after the copy step, because that step uses the saved row's ID.
            Me.nudID.Value = 0
            Me.txtNaziv.Clear()
            Me.txtNaziv.Focus()
        Catch ex As Exception
            ' An error in the insert or update, the reload or the copy skips the reset below, so
            ' the typed name stays on screen for another attempt.
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3822, "GREŠKA PRI SPREMANJU PODATAKA") & vbNewLine & vbNewLine & ex.Message, ml_string(5885, "ZEMLJA PODRIJETLA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cm.Dispose()
        End Try

    End Sub

    Private Sub btnBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisi.Click
        If OvaBaza.IsGlavna = False Then
            Call Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        ' A row must be selected from the grid first, since ID 0 means nothing is chosen.
        If Me.nudID.Value = 0 Then Exit Sub
        If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3412, "BRISANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Dim dt As DataTable = Nothing
        Dim s As String
        s = ""
        Dim cm As New SqlClient.SqlCommand("", myConnection)
        Try
            ' Any article that uses this ID blocks the delete. Only the first matching article's
            ' name is shown to the user.
            dt = SelectResult(" Select Artikli_Dodatno.IDArtikla, Artikli.Naziv from Artikli_Dodatno inner join Artikli on Artikli.ID=Artikli_Dodatno.IDArtikla where Artikli_Dodatno.ZemljaPodrijetlaID=" & Me.nudID.Value, Nothing, True)
            If dt.Rows.Count = 0 Then
                s = "DELETE from ZemljaPodrijetla where ID=@ID"
                cm.CommandText = s
                cm.Parameters.AddWithValue("@ID", Me.nudID.Value)
                cm.ExecuteNonQuery()
                Call Ucitaj()
                Call Poruka(ml_string(3824, "PODATAK USPJEŠNO OBRISAN"))
                Application.DoEvents()
                Me.nudID.Value = 0
                Me.txtNaziv.Clear()
                Me.txtNaziv.Focus()
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3825, "PODATAK KOJI ŽELITE OBRISATI SE KORISTI U ARTIKLU ") & dt.Rows(0).Item("Naziv") & ".", ml_string(3412, "BRISANJE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If


        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3414, "GREŠKA PRI BRISANJU") & vbNewLine & vbNewLine & ex.Message, ml_string(3412, "BRISANJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cm.Dispose()
        End Try


    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub dgv_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick

    End Sub

    ''' <summary>
    ''' Only the first selected row is read. With no selection the indexer throws, and the empty
    ''' Catch leaves the fields as they were.
    ''' </summary>
    Private Sub dgv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgv.Click
        If Me.dgv.RowCount = 0 Then Exit Sub
        Try
            ' A failure while reading the row is ignored; both values are read before either field is set.
            Dim id As Object = Me.dgv.SelectedRows(0).Cells("ID").Value
            Dim naziv As String = Me.dgv.SelectedRows(0).Cells("Naziv").Value
            Me.nudID.Value = id
            Me.txtNaziv.Text = naziv
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Assigning Localizer.Active replaces the DevExpress editors' localizer for the whole
    ''' application, not only for this form.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
