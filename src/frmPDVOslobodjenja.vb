''' <summary>
''' Maintains rows of the PDVOslobodjenja table through a grid and an edit panel made of nudID,
''' txtNaziv and txtOpis. Ucitaj fills the grid with ID and Naziv. Clicking a grid row makes Prikazi
''' load that full row into the panel, and btnSpremi writes the panel back to the table. The value
''' of nudID is the shared state that picks the operation: 0 means the panel holds a new record to
''' insert, and any other value is the ID of the row to update. On load, and after each successful
''' save, the panel is cleared and nudID returns to 0, so the next save inserts.
''' </summary>
Public Class frmPDVOslobodjenja

    ''' <summary>
    ''' Selecting the text on focus lets typing replace the whole number; 200 is simply a length
    ''' longer than any text the control shows.
    ''' </summary>
    Private Sub nudID_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudID.GotFocus
        nudID.Select(0, 200)
        nudID.Focus()
    End Sub

    Private Sub txtNaziv_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNaziv.GotFocus
        txtNaziv.Select(0, Len(txtNaziv.Text))
        txtNaziv.Focus()
    End Sub

    Private Sub txtOpis_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOpis.GotFocus
        txtOpis.Select(0, Len(txtOpis.Text))
        txtOpis.Focus()
    End Sub

    ''' <summary>
    ''' Enter is turned into a Tab keystroke so that it moves focus to the next control in tab
    ''' order; txtNaziv and txtOpis do the same.
    ''' </summary>
    Private Sub nudID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudID.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub nudID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudID.LostFocus

    End Sub

    Private Sub nudID_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudID.ValueChanged

    End Sub

    Private Sub txtNaziv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNaziv.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub txtNaziv_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNaziv.LostFocus

    End Sub

    Private Sub txtOpis_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOpis.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub txtOpis_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOpis.LostFocus

    End Sub

    Private Sub txtNaziv_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNaziv.TextChanged

    End Sub

    Private Sub txtOpis_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpis.TextChanged

    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub frmPDVOslobodjenja_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' GetSetting reads the VB program settings in the registry. Saving stays disabled when the
        ' value is missing (the default is "1") or equals "1", and is enabled for any other value.
        If GetSetting("Bratenex", "OM", "Aplikacija", "1") = "1" Then btnSpremi.Enabled = False Else btnSpremi.Enabled = True

        ' The grid is filled before the panel is reset, so the form opens ready for a new record.
        Ucitaj()

        nudID.Value = 0
        txtNaziv.Clear()
        txtOpis.Clear()
    End Sub

    Private Sub Ucitaj()
        Dim T1 As DataTable = Nothing
        Try
            ' Only ID and Naziv are fetched for the grid; Opis is read one row at a time by
            ' Prikazi.
            T1 = SelectResult("Select ID, Naziv from PDVOslobodjenja order by ID", Nothing, True)
            dgv.DataSource = T1
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4811, "GREŠKA PRI UČITAVANJU PDV OSLOBOĐENJA") & vbCrLf _
            & vbCrLf & ex.Message, _
            MLString.ml_string(4812, "PDV OSLOBOĐENJA"), MessageBoxButtons.OK, _
            MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub

    Private Sub dgv_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick

    End Sub

    Private Sub dgv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.Click
        ' An empty grid has no row to show, so the click is ignored.
        If dgv.Rows.Count = 0 Then Exit Sub
        Prikazi(dgv.SelectedRows(0).Cells("ID").Value)

    End Sub

    Private Sub Prikazi(ByVal mID As Long)
        Dim T1 As DataTable = Nothing
        Try
            ' Only the first returned row is used; if no row matches, the panel keeps its current
            ' values.
            T1 = SelectResult("Select * from PDVOslobodjenja where ID=" & mID, Nothing, True)
            If T1.Rows.Count > 0 Then

                nudID.Value = T1.Rows(0).Item("ID")
                txtNaziv.Text = T1.Rows(0).Item("Naziv")
                txtOpis.Text = T1.Rows(0).Item("Opis")
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3615, "GREŠKA PRI PRIKAZU") & vbCrLf _
            & vbCrLf & ex.Message, _
            MLString.ml_string(4812, "PDV OSLOBOĐENJA"), MessageBoxButtons.OK, _
            MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        ' Saving is refused unless OvaBaza.IsGlavna is true, and in that case nothing is written.
        If Not OvaBaza.IsGlavna Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        ' Both txtNaziv and txtOpis must be non-empty. Or evaluates both checks, and on failure
        ' focus returns to txtNaziv for re-entry.
        If Len(Me.txtNaziv.Text) = 0 Or Len(txtOpis.Text) = 0 Then
            Poruka(MLString.ml_string(4813, "UPIŠITE PODATKE"))
            txtNaziv.SelectAll()
            txtNaziv.Focus()
            Exit Sub
        End If

        Dim mCmd As String = ""
        Dim myCommand As New SqlClient.SqlCommand("", myConnection)
        Try
            ' An nudID of 0 marks a new record. For example, a fresh form inserts, while a row
            ' picked from the grid with ID 5 is updated where ID = 5.
            If nudID.Value = 0 Then
                ' SCOPE_IDENTITY returns the identity created by this INSERT in the current scope,
                ' so the following SELECT yields the new row's ID, which ExecuteScalar reads back
                ' into nudID.
                mCmd = "INSERT INTO PDVOslobodjenja (Naziv,Opis) Values (@Naziv, @Opis); SELECT ID FROM PDVOslobodjenja WHERE (ID = SCOPE_IDENTITY())"
                myCommand.CommandText = mCmd
                myCommand.Parameters.AddWithValue("@Naziv", txtNaziv.Text)
                myCommand.Parameters.AddWithValue("@Opis", txtOpis.Text)
                nudID.Value = myCommand.ExecuteScalar
            Else
                mCmd = "UPDATE PDVOslobodjenja SET Naziv=@Naziv, Opis=@Opis where ID=" & nudID.Value
                myCommand.CommandText = mCmd
                myCommand.Parameters.AddWithValue("@Naziv", txtNaziv.Text)
                myCommand.Parameters.AddWithValue("@Opis", Me.txtOpis.Text)
                myCommand.ExecuteNonQuery()
            End If
            ' The grid is reloaded so the saved row appears. The panel is then cleared and nudID
            ' is reset to 0, so the next save is an insert.
            Ucitaj()
            Poruka(MLString.ml_string(3296, "PODACI SPREMLJENI"))
            Application.DoEvents()
            nudID.Value = 0
            txtNaziv.Clear()
            txtOpis.Clear()
            txtNaziv.Focus()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3894, "GREŠKA PRI SPREMANJU") & vbCrLf _
            & vbCrLf & ex.Message, _
            MLString.ml_string(4812, "PDV OSLOBOĐENJA"), MessageBoxButtons.OK, _
            MessageBoxIcon.Error)
            Exit Sub
        End Try

    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a shared static DevExpress setting, so this assignment changes
        ' DevExpress editor strings across the application, not only on this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub
End Class
