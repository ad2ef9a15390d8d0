''' <summary>
''' E-mail addresses per MT and document kind (MT_Email). MT 0 holds the general list that
''' frmOdabirEmailAdrese offers.
''' </summary>
Public Class frmMTEmailAdrese

    ' The key of the row loaded from the grid; an empty address means the next save inserts.
    Private mStariMT As Long = 0
    Private mStaraAdresa As String = ""

    ''' <summary>
    ''' Escape closes the form at once, so any typed but unsaved address is dropped without a
    ''' prompt.
    ''' </summary>
    Private Sub frmMTEmailAdrese_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmMTEmailAdrese_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' MT 0 is the general list.
        Dim dtMT As DataTable = SelectResult("Select MT, NazivMT from MT order by MT", Nothing, True)
        ' The blank row with MT 0 exists only in the combo's source table, after the query, so it
        ' is listed first with an empty name; the MT table itself gains no row.
        Dim r As DataRow = dtMT.NewRow()
        r("MT") = 0
        r("NazivMT") = ""
        dtMT.Rows.InsertAt(r, 0)
        cboMT.DataSource = dtMT
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The combo is bound before the grid is filled, and Postavi then leaves the form ready to
        ' insert.
        Ucitaj()
        Postavi()
    End Sub

    Private Sub Ucitaj()
        ' The left join keeps addresses whose MT has no row in MT, such as the general list under
        ' MT 0, with a null NazivMT.
        dgv.DataSource = SelectResult("Select MT_Email.MT, MT.NazivMT, MT_Email.EmailAdresa, MT_Email.VrstaDokumenta from MT_Email left join MT on MT_Email.MT = MT.MT order by MT_Email.MT, MT_Email.EmailAdresa", Nothing, True)
    End Sub

    Private Sub Postavi()
        ' Clearing the stored key puts Spremi into insert mode and makes delete do nothing; the
        ' combo keeps its current MT.
        mStariMT = 0
        mStaraAdresa = ""
        txtEmailAdresa.Clear()
        txtVrstaDokumenta.Clear()
        txtEmailAdresa.Focus()
    End Sub

    Private Sub btnNoviUnos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoviUnos.Click
        Postavi()
    End Sub

    Private Sub dgv_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellClick
        If dgv.RowCount = 0 OrElse dgv.SelectedRows.Count = 0 Then Exit Sub
        mStariMT = dgv.SelectedRows(0).Cells("MT").Value
        ' Prefixing "" turns a null cell into an empty string, so a row with no address leaves the
        ' form in insert mode.
        mStaraAdresa = "" & dgv.SelectedRows(0).Cells("EmailAdresa").Value
        cboMT.SelectedValue = mStariMT
        txtEmailAdresa.Text = mStaraAdresa
        txtVrstaDokumenta.Text = "" & dgv.SelectedRows(0).Cells("VrstaDokumenta").Value
    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        ' Saving is allowed only on the main database.
        If Not OvaBaza.IsGlavna Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        ' On failure Spremi has already shown its message, and the fields stay filled so the user
        ' can correct them.
        If Not Spremi() Then Exit Sub
        Ucitaj()
        Postavi()
        Poruka(ml_string(3316, "PODACI USPJEŠNO SPREMLJENI"))
    End Sub

    ''' <summary>
    ''' Inserts the address for the chosen MT, or updates the row loaded from the grid. An empty
    ''' address or no MT is refused.
    ''' </summary>
    Public Function Spremi() As Boolean
        ' The MT 0 row carries a value, so choosing the general list passes this check.
        If cboMT.SelectedValue Is Nothing Then
            Poruka(ml_string(5194, "ODABERITE MJESTO TROŠKA!"))
            Return False
        End If
        ' Trim also refuses an address of only spaces, and the trimmed text is what gets stored.
        If Trim(txtEmailAdresa.Text) = "" Then
            Poruka("UPIŠITE E-MAIL ADRESU !")
            txtEmailAdresa.Focus()
            Return False
        End If
        Dim vcmd As New SqlClient.SqlCommand("", myConnection)
        Try
            vcmd.Parameters.AddWithValue("@MT", CLng(cboMT.SelectedValue))
            vcmd.Parameters.AddWithValue("@EmailAdresa", Trim(txtEmailAdresa.Text))
            vcmd.Parameters.AddWithValue("@VrstaDokumenta", Trim(txtVrstaDokumenta.Text))
            vcmd.Parameters.AddWithValue("@User", "" & gUserName)
            vcmd.Parameters.AddWithValue("@Datum", Format(Date.Now, "yyyy-MM-dd HH:mm:ss"))
            ' The stored key, not the combo, decides the statement. A row picked in the grid is
            ' updated even if the user has since changed the MT or the address.
            If mStaraAdresa = "" Then
                vcmd.CommandText = "INSERT INTO MT_Email (MT, EmailAdresa, VrstaDokumenta, UserOrg, DatumOrg, UserLast, DatumLast) VALUES (@MT, @EmailAdresa, @VrstaDokumenta, @User, @Datum, @User, @Datum)"
            Else
                vcmd.Parameters.AddWithValue("@StariMT", mStariMT)
                vcmd.Parameters.AddWithValue("@StaraAdresa", mStaraAdresa)
                ' The WHERE uses the old key, so both the MT and the address of an existing row
                ' can be changed in one update.
                vcmd.CommandText = "UPDATE MT_Email SET MT=@MT, EmailAdresa=@EmailAdresa, VrstaDokumenta=@VrstaDokumenta, UserLast=@User, DatumLast=@Datum WHERE MT=@StariMT and EmailAdresa=@StaraAdresa"
            End If
            vcmd.ExecuteNonQuery()
            ' The stored key follows the values just written, so a further save from this state
            ' updates the same row.
            mStariMT = CLng(cboMT.SelectedValue)
            mStaraAdresa = Trim(txtEmailAdresa.Text)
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
        ' Delete works only on a row picked from the grid.
        If mStaraAdresa = "" Then Exit Sub
        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3412, "BRISANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Try
            ' The delete matches the key as loaded from the grid, so edits to the fields that are
            ' not saved do not change which row is removed.
            Dim vcmd As New SqlClient.SqlCommand("DELETE FROM MT_Email WHERE MT=@MT and EmailAdresa=@EmailAdresa", myConnection)
            vcmd.Parameters.AddWithValue("@MT", mStariMT)
            vcmd.Parameters.AddWithValue("@EmailAdresa", mStaraAdresa)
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
        ' Localizer.Active is a static DevExpress setting, so this replaces the message-box
        ' localizer for every form, not only this one.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
