' Maintains the FinTroskovi table of cost descriptions and account codes through a grid and two
' text editors. Clicking a grid row copies its id, name and account into the editors, and nudID
' then decides the action: 0 means save inserts a new row, any other value means save updates that
' row and delete can remove it. Save, delete and Escape all set nudID back to 0 and clear the
' editors, so the next save creates a new row. Save and delete run only when OvaBaza.IsGlavna is
' true, and a save can be followed by copying the record to other databases.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Public Class frmFinTroskovi

    Private Sub frmFinTroskovi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Escape works in two steps: if the name editor has text, the form is reset to new-record
        ' state, and only an empty name closes the form. A filled account with an empty name still
        ' closes it.
        If e.KeyCode = Keys.Escape Then

            If Len(txtNaziv.Text) > 0 Then
                nudID.Value = 0
                txtKonto.Clear()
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
        txtNaziv.Focus()

        ' The "Aplikacija" setting defaults to "1", and that value disables save and delete,
        ' leaving the form read-only; any other stored value enables both buttons.
        If GetSetting("Bratenex", "OM", "Aplikacija", "1") = "1" Then
            btnBrisi.Enabled = False
            btnSpremi.Enabled = False
        Else
            btnBrisi.Enabled = True
            btnSpremi.Enabled = True
        End If
    End Sub

    Private Sub Ucitaj()
        Dim Dt As DataTable = Nothing
        ' Reloads the whole table sorted by description; save and delete call this after changing
        ' data so the grid shows the result.
        Dt = SelectResult("Select * from FinTroskovi order by opis_fintrosak", Nothing, True)
        dgv.DataSource = Dt
    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        ' Master data may only be changed on the main database, so on any other database the save
        ' stops here with a message.
        If OvaBaza.IsGlavna = False Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        Dim Sql As String = ""
        Dim cmd As New SqlCommand("", myConnection)

        Try
            ' An id of 0 means no grid row was chosen, so the record is inserted; otherwise the
            ' row with that id is updated.
            If nudID.Value = 0 Then
                Sql = " INSERT INTO FinTroskovi (opis_fintrosak,konto_fintrosak) Values (@opis,@konto)"
                cmd.CommandText = Sql
                cmd.Parameters.AddWithValue("@opis", txtNaziv.Text)
                cmd.Parameters.AddWithValue("@konto", txtKonto.Text)
                cmd.ExecuteNonQuery()
            Else
                Sql = "UPDATE FinTroskovi SET opis_fintrosak=@opis , konto_fintrosak=@konto where id_fintrosak=@id"
                cmd.CommandText = Sql
                cmd.Parameters.AddWithValue("@opis", txtNaziv.Text)
                cmd.Parameters.AddWithValue("@konto", txtKonto.Text)
                cmd.Parameters.AddWithValue("@id", nudID.Value)
                cmd.ExecuteNonQuery()
            End If

            Ucitaj()
            Poruka(MLString.ml_string(3316, "PODACI USPJEŠNO SPREMLJENI")) 'PODACI USPJEŠNO SPREMLJENI
            Application.DoEvents()

            ' Copying to other locations happens only when "KopirajMaticnePodatke" is "1" (default
            ' "0"). It receives nudID's value at this point, because the editors are reset only
            ' afterwards.
            If GetSetting("Bratenex", "OM", "KopirajMaticnePodatke", "0") = "1" Then
                poruka_radim(True, "", "")
                poruka_radim(False, MLString.ml_string(3297, "AŽURIRAM UDALJENU LOKACIJU !"), "") 'AŽURIRAM UDALJENU LOKACIJU !
                Application.DoEvents()

                If KopirajMaticnePodatkeUDrugeBaze(WEBSTRANTYPE.FinTroskovi, CLng(nudID.Value)) = False Then
                    Poruka(MLString.ml_string(3298, "GREŠKA PRI SPREMANJU PODATAKA !"))
                    Application.DoEvents()
                Else
                    Poruka(MLString.ml_string(3299, "PODACI USPJEŠNO KOPIRANI NA UDALJENE LOKACIJE !")) 'PODACI USPJEŠNO KOPIRANI NA UDALJENE LOKACIJE !
                    Application.DoEvents()
                End If

                poruka_radim(True, "", "")
            End If


            ' Resetting to 0 after a successful save makes the next save an insert rather than
            ' overwriting the same row.
            nudID.Value = 0
            txtNaziv.Clear()
            txtKonto.Clear()
            txtNaziv.Focus()

        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(3822, "GREŠKA PRI SPREMANJU PODATAKA") & vbNewLine & vbNewLine & ex.Message, MLString.ml_string(3823, "UVOZNIK"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisi.Click
        If OvaBaza.IsGlavna = False Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        ' Without a loaded row there is nothing to delete.
        If nudID.Value = 0 Then
            Exit Sub
        End If

        If DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3412, "BRISANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim Dt As DataTable = Nothing
        Dim Sql As String = ""
        Dim cmd As New SqlCommand("", myConnection)
        Try
            ' Any Artikli_Dodatno row that points at this cost blocks the delete. If rows are
            ' found, only the first article's name is shown to the user and the table is left
            ' unchanged.
            Dt = SelectResult(" Select Artikli_Dodatno.IDArtikla, Artikli.Naziv from Artikli_Dodatno inner join Artikli on Artikli.ID=Artikli_Dodatno.IDArtikla where Artikli_Dodatno.id_fintrosak=" & nudID.Value, Nothing, True)

            If Dt.Rows.Count = 0 Then
                Sql = "DELETE from FinTroskovi where id_fintrosak=@id"
                cmd.CommandText = Sql
                cmd.Parameters.AddWithValue("@id", nudID.Value)
                cmd.ExecuteNonQuery()

                Ucitaj()
                Poruka(MLString.ml_string(3824, "PODATAK USPJEŠNO OBRISAN")) 'PODATAK USPJEŠNO OBRISAN
                Application.DoEvents()
                nudID.Value = 0
                txtNaziv.Clear()
                txtKonto.Clear()
                txtNaziv.Focus()
            Else
                'PODATAK KOJI ŽELITE OBRISATI SE KORISTI U ARTIKLU
                'BRISANJE
                DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3825, "PODATAK KOJI ŽELITE OBRISATI SE KORISTI U ARTIKLU ") & Dt.Rows(0)("Naziv") & ".", MLString.ml_string(3412, "BRISANJE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            'GREŠKA PRI BRISANJU
            'BRISANJE
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3414, "GREŠKA PRI BRISANJU") & vbNewLine & vbNewLine & ex.Message, MLString.ml_string(3412, "BRISANJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub dgv_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick

    End Sub


    Private Sub dgv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.Click
        If dgv.RowCount = 0 Then
            Exit Sub
        End If

        Try
            ' The cells are read by grid column name from the first selected row. Errors are
            ' swallowed, so a failed read can leave the editors partly filled from the previous
            ' row.
            nudID.Value = dgv.SelectedRows(0).Cells("id").Value
            txtNaziv.Text = Convert.ToString(dgv.SelectedRows(0).Cells("naziv").Value)
            txtKonto.Text = Convert.ToString(dgv.SelectedRows(0).Cells("konto").Value)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnNovi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovi.Click

    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' The background colour comes from postavi_boje and is applied after InitializeComponent
        ' so it is not overwritten by designer settings.
        Me.BackColor = postavi_boje(Me)

        ' Installs a localizer for the DevExpress message boxes used by this form's prompts.
        Localizer.Active = New MsgBoxLocalizer()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

End Class
