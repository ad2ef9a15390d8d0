''' <summary>
''' Delivery staff (Dostavljaci). A receipt names its deliverer in MPRGlava.Dostavljac;
''' frmPregledPoDostavljacima reports on them.
''' </summary>
Public Class frmDostavljaci

    Private Sub frmDostavljaci_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmDostavljaci_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Ucitaj()
        Postavi()
    End Sub

    Private Sub Ucitaj()
        ' The column names here are the ones dgv_CellClick reads cells by.
        dgv.DataSource = SelectResult("Select ID, Ime, Adresa, PTT, Grad, Drzava, Tel1, Tel2, Email, DatumRodjenja, OIB, JMBG, NacinDostave, NacinIsplate, Isplata, Aktivan from Dostavljaci order by Ime", Nothing, True)
    End Sub

    ''' <summary>
    ''' Resets the editor to a new entry: with nudID at 0 the next Spremi inserts instead of
    ''' updating.
    ''' </summary>
    Private Sub Postavi()
        nudID.Value = 0
        txtIme.Clear()
        txtAdresa.Clear()
        nudPTT.Value = 0
        txtGrad.Clear()
        txtDrzava.Clear()
        txtTel1.Clear()
        txtTel2.Clear()
        txtEmail.Clear()
        ' A DateTimePicker cannot be empty, so the birth date starts at today and is saved as such
        ' unless changed.
        dtpDatumRodjenja.Value = Date.Today
        txtOIB.Clear()
        txtJMBG.Clear()
        nudNacinDostave.Value = 0
        nudNacinIsplate.Value = 0
        nudIsplata.Value = 0
        ' New deliverers start active.
        chkAktivan.Checked = True
        txtIme.Focus()
    End Sub

    Private Sub btnNoviUnos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoviUnos.Click
        Postavi()
    End Sub

    Private Sub dgv_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellClick
        ' Clicking a grid with no rows or no selected row does nothing.
        If dgv.RowCount = 0 OrElse dgv.SelectedRows.Count = 0 Then Exit Sub
        Try
            ' Loading the row's ID into nudID makes the next save update this deliverer.
            With dgv.SelectedRows(0)
                nudID.Value = .Cells("ID").Value
                ' Concatenating with "" turns a DBNull cell into an empty string instead of
                ' throwing.
                txtIme.Text = "" & .Cells("Ime").Value
                txtAdresa.Text = "" & .Cells("Adresa").Value
                nudPTT.Value = .Cells("PTT").Value
                txtGrad.Text = "" & .Cells("Grad").Value
                txtDrzava.Text = "" & .Cells("Drzava").Value
                txtTel1.Text = "" & .Cells("Tel1").Value
                txtTel2.Text = "" & .Cells("Tel2").Value
                txtEmail.Text = "" & .Cells("Email").Value
                ' A missing birth date leaves the picker at its previous value.
                If Not IsDBNull(.Cells("DatumRodjenja").Value) Then dtpDatumRodjenja.Value = .Cells("DatumRodjenja").Value
                txtOIB.Text = "" & .Cells("OIB").Value
                txtJMBG.Text = "" & .Cells("JMBG").Value
                ' A DBNull here throws; the empty Catch below stops the fill there, so the later
                ' fields keep what they showed before.
                nudNacinDostave.Value = .Cells("NacinDostave").Value
                nudNacinIsplate.Value = .Cells("NacinIsplate").Value
                nudIsplata.Value = .Cells("Isplata").Value
                chkAktivan.Checked = .Cells("Aktivan").Value
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        ' Deliverers can only be saved on the main database; elsewhere the save is refused with a
        ' message.
        If Not OvaBaza.IsGlavna Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        If Not Spremi() Then Exit Sub
        ' After a save the list is reloaded and the editor cleared for a new entry.
        Ucitaj()
        Postavi()
        Poruka(ml_string(3316, "PODACI USPJEŠNO SPREMLJENI"))
    End Sub

    ''' <summary>
    ''' Inserts the deliverer when the ID is 0 (ID is an identity), otherwise updates the row.
    ''' An empty name is refused.
    ''' </summary>
    Public Function Spremi() As Boolean
        ' A name of only spaces counts as empty.
        If Trim(txtIme.Text) = "" Then
            Poruka(ml_string(3323, "UPIŠITE NAZIV !"))
            txtIme.Focus()
            Return False
        End If
        Dim vcmd As New SqlClient.SqlCommand("", myConnection)
        Try
            vcmd.Parameters.AddWithValue("@Ime", Trim(txtIme.Text))
            vcmd.Parameters.AddWithValue("@Adresa", Trim(txtAdresa.Text))
            vcmd.Parameters.AddWithValue("@PTT", CInt(nudPTT.Value))
            vcmd.Parameters.AddWithValue("@Grad", Trim(txtGrad.Text))
            vcmd.Parameters.AddWithValue("@Drzava", Trim(txtDrzava.Text))
            vcmd.Parameters.AddWithValue("@Tel1", Trim(txtTel1.Text))
            vcmd.Parameters.AddWithValue("@Tel2", Trim(txtTel2.Text))
            vcmd.Parameters.AddWithValue("@Email", Trim(txtEmail.Text))
            ' The birth date is sent as "yyyy-MM-dd" text, without a time.
            vcmd.Parameters.AddWithValue("@DatumRodjenja", Format(dtpDatumRodjenja.Value, "yyyy-MM-dd"))
            vcmd.Parameters.AddWithValue("@OIB", Trim(txtOIB.Text))
            vcmd.Parameters.AddWithValue("@JMBG", Trim(txtJMBG.Text))
            vcmd.Parameters.AddWithValue("@NacinDostave", CInt(nudNacinDostave.Value))
            vcmd.Parameters.AddWithValue("@NacinIsplate", CInt(nudNacinIsplate.Value))
            ' Isplata is passed as the Decimal value of the control, while the two Nacin fields
            ' are converted to Integer.
            vcmd.Parameters.AddWithValue("@Isplata", nudIsplata.Value)
            vcmd.Parameters.AddWithValue("@Aktivan", chkAktivan.Checked)
            ' On insert @User and @Datum fill both the creation and the last-change columns; on
            ' update only the last-change ones.
            vcmd.Parameters.AddWithValue("@User", "" & gUserName)
            vcmd.Parameters.AddWithValue("@Datum", Format(Date.Now, "yyyy-MM-dd HH:mm:ss"))
            If nudID.Value = 0 Then
                vcmd.CommandText = "INSERT INTO Dostavljaci (Ime, Adresa, PTT, Grad, Drzava, Tel1, Tel2, Email, DatumRodjenja, OIB, JMBG, NacinDostave, NacinIsplate, Isplata, UserOrg, DatumOrg, UserLast, DatumLast, Aktivan) " & _
                                   "VALUES (@Ime, @Adresa, @PTT, @Grad, @Drzava, @Tel1, @Tel2, @Email, @DatumRodjenja, @OIB, @JMBG, @NacinDostave, @NacinIsplate, @Isplata, @User, @Datum, @User, @Datum, @Aktivan); SELECT SCOPE_IDENTITY()"
                ' SCOPE_IDENTITY returns the new row's identity; storing it in nudID makes a
                ' further Spremi on the same entry update that row instead of inserting a second
                ' one.
                nudID.Value = CLng(vcmd.ExecuteScalar())
            Else
                ' @ID is needed only for the update, so it is added in this branch.
                vcmd.Parameters.AddWithValue("@ID", CLng(nudID.Value))
                vcmd.CommandText = "UPDATE Dostavljaci SET Ime=@Ime, Adresa=@Adresa, PTT=@PTT, Grad=@Grad, Drzava=@Drzava, Tel1=@Tel1, Tel2=@Tel2, Email=@Email, DatumRodjenja=@DatumRodjenja, " & _
                                   "OIB=@OIB, JMBG=@JMBG, NacinDostave=@NacinDostave, NacinIsplate=@NacinIsplate, Isplata=@Isplata, UserLast=@User, DatumLast=@Datum, Aktivan=@Aktivan WHERE ID=@ID"
                vcmd.ExecuteNonQuery()
            End If
            Return True
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3822, "GREŠKA PRI SPREMANJU PODATAKA") & vbNewLine & vbNewLine & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    Private Sub btnBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisi.Click
        ' Deleting is limited to the main database, as saving is.
        If Not OvaBaza.IsGlavna Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        ' With ID 0 no saved deliverer is selected, so there is nothing to delete.
        If nudID.Value = 0 Then Exit Sub
        ' Answering No leaves the row in place.
        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3412, "BRISANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Try
            Dim vcmd As New SqlClient.SqlCommand("DELETE FROM Dostavljaci WHERE ID=@ID", myConnection)
            vcmd.Parameters.AddWithValue("@ID", CLng(nudID.Value))
            vcmd.ExecuteNonQuery()
            ' After deleting, the list is reloaded and the editor cleared so the removed ID is not
            ' left in nudID.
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
