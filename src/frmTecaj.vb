''' <summary>
''' Exchange rates (Tecaj): one row per currency name. The POS application reads them.
''' </summary>
Public Class frmTecaj

    ' The currency name of the row loaded from the grid; "" means the next save inserts.
    Private mStaraValuta As String = ""

    Private Sub frmTecaj_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmTecaj_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Ucitaj fills the grid before Postavi resets the fields, so the form opens ready to
        ' insert a new currency.
        Ucitaj()
        Postavi()
    End Sub

    Private Sub Ucitaj()
        ' dgv_CellClick reads the NazivValute and Tecaj cells by these column names, so renaming
        ' them in the query would break row loading.
        dgv.DataSource = SelectResult("Select NazivValute, Tecaj, DatumOrg, UserOrg from Tecaj order by NazivValute", Nothing, True)
    End Sub

    Private Sub Postavi()
        ' Clearing the remembered name makes the next Spremi insert a row and makes btnBrisi_Click
        ' do nothing.
        mStaraValuta = ""
        txtNazivValute.Clear()
        nudTecaj.Value = 0
        txtNazivValute.Focus()
    End Sub

    Private Sub btnNoviUnos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoviUnos.Click
        Postavi()
    End Sub

    Private Sub dgv_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellClick
        ' Without a selected row, SelectedRows(0) would fail.
        If dgv.RowCount = 0 OrElse dgv.SelectedRows.Count = 0 Then Exit Sub
        ' Concatenating with "" gives a String even when the cell value is Nothing.
        mStaraValuta = "" & dgv.SelectedRows(0).Cells("NazivValute").Value
        txtNazivValute.Text = mStaraValuta
        ' The stored rate must lie within nudTecaj's Minimum and Maximum, or this assignment
        ' raises an exception.
        nudTecaj.Value = dgv.SelectedRows(0).Cells("Tecaj").Value
    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        ' Master data is edited only on the main database; other databases get a message and
        ' nothing is written.
        If Not OvaBaza.IsGlavna Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        ' On failure the grid and fields stay as they are, so the user can correct the input and
        ' save again.
        If Not Spremi() Then Exit Sub
        Ucitaj()
        Postavi()
        Poruka(ml_string(3316, "PODACI USPJEŠNO SPREMLJENI"))
    End Sub

    ''' <summary>
    ''' Inserts a new currency, or updates the one loaded from the grid (its name may change).
    ''' An empty currency name is refused.
    ''' </summary>
    Public Function Spremi() As Boolean
        If Trim(txtNazivValute.Text) = "" Then
            Poruka(ml_string(3323, "UPIŠITE NAZIV !"))
            txtNazivValute.Focus()
            Return False
        End If
        Dim vcmd As New SqlClient.SqlCommand("", myConnection)
        Try
            vcmd.Parameters.AddWithValue("@NazivValute", Trim(txtNazivValute.Text))
            vcmd.Parameters.AddWithValue("@Tecaj", nudTecaj.Value)
            vcmd.Parameters.AddWithValue("@DatumOrg", Format(Date.Now, "yyyy-MM-dd HH:mm:ss"))
            vcmd.Parameters.AddWithValue("@UserOrg", "" & gUserName)
            ' For example, after clicking the row "EUR" and typing "USD", the update changes the
            ' row WHERE NazivValute='EUR' to "USD"; with no row loaded, a new row is inserted.
            If mStaraValuta = "" Then
                vcmd.CommandText = "INSERT INTO Tecaj (NazivValute, Tecaj, DatumOrg, UserOrg) VALUES (@NazivValute, @Tecaj, @DatumOrg, @UserOrg)"
            Else
                ' @StaraValuta is added only in this branch, because the INSERT text does not use
                ' it.
                vcmd.Parameters.AddWithValue("@StaraValuta", mStaraValuta)
                vcmd.CommandText = "UPDATE Tecaj SET NazivValute=@NazivValute, Tecaj=@Tecaj, DatumOrg=@DatumOrg, UserOrg=@UserOrg WHERE NazivValute=@StaraValuta"
            End If
            vcmd.ExecuteNonQuery()
            ' Remembering the saved name means a further Spremi call updates this row instead of
            ' inserting it again.
            mStaraValuta = Trim(txtNazivValute.Text)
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
        ' Delete works only on a row loaded from the grid, because it is identified by its
        ' currency name.
        If mStaraValuta = "" Then Exit Sub
        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3412, "BRISANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Try
            Dim vcmd As New SqlClient.SqlCommand("DELETE FROM Tecaj WHERE NazivValute=@NazivValute", myConnection)
            vcmd.Parameters.AddWithValue("@NazivValute", mStaraValuta)
            vcmd.ExecuteNonQuery()
            ' Ucitaj and Postavi run only after a successful delete, so a failed delete leaves the
            ' selection and fields unchanged.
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
        ' Localizer.Active is a shared setting, so this applies to every DevExpress control in the
        ' application, not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
