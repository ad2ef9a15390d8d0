''' <summary>
''' Article promotions per MT (Artikli_Akcija): a named promotion gives an article a promotional
''' price for a period. frmIzbornikIspisaAkcije prints the promotions of the MT chosen here.
''' </summary>
Public Class frmArtikliAkcije

    ''' <summary>
    ''' mUcitano stays False until the combo is bound in Load, so the SelectedIndexChanged events
    ''' raised while DataSource, DisplayMember and ValueMember are set do not reload the grid or
    ''' reset the fields early.
    ''' </summary>
    Private mUcitano As Boolean = False
    ' The key of the row loaded from the grid; article 0 means the next save inserts.
    Private mStariArtikl As Long = 0
    ''' <summary>
    ''' Start time of the loaded row. It is only read while mStariArtikl is non-zero, and it is
    ''' matched to the minute, not exactly.
    ''' </summary>
    Private mStariOd As Date

    Private Sub frmArtikliAkcije_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmArtikliAkcije_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboMT.DataSource = my_mt()
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The flag is set only after binding, and the grid is then loaded once explicitly for the
        ' first MT.
        mUcitano = True
        Ucitaj()
        Postavi()
    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
        If Not mUcitano Then Exit Sub
        Ucitaj()
        Postavi()
    End Sub

    Private Sub Ucitaj()
        ' With no MT selected, the grid is emptied instead of being queried.
        If cboMT.SelectedValue Is Nothing Then
            dgv.DataSource = Nothing
            Exit Sub
        End If
        ' CLng turns the MT into a number before it is joined into the SQL text. The left join
        ' keeps promotions whose article is missing from Artikli, with an empty NazivArtikla. The
        ' newest start dates come first.
        dgv.DataSource = SelectResult("Select Artikli_Akcija.Naziv, Artikli_Akcija.IDArtikla, Artikli.Naziv as NazivArtikla, Artikli_Akcija.DatumOd, Artikli_Akcija.DatumDo, Artikli_Akcija.MPC1, Artikli_Akcija.PopustP " & _
                                      "from Artikli_Akcija left join Artikli on Artikli_Akcija.IDArtikla = Artikli.ID where Artikli_Akcija.MT = " & CLng(cboMT.SelectedValue) & " order by Artikli_Akcija.DatumOd desc, NazivArtikla", Nothing, True)
    End Sub

    Private Sub Postavi()
        ' Setting the key to 0 makes the next save insert a new row instead of replacing one.
        mStariArtikl = 0
        txtNaziv.Clear()
        nudIDArtikla.Value = 0
        lblNazivArtikla.Text = ""
        dtpDatumOd.Value = Date.Today
        ' Date.Today is midnight, so the default period is seven whole days. For a start of today
        ' at 00:00, the end is 23:59 on the sixth day after today.
        dtpDatumDo.Value = Date.Today.AddDays(7).AddMinutes(-1)
        nudMPC1.Value = 0
        nudPopustP.Value = 0
        txtNaziv.Focus()
    End Sub

    Private Sub btnNoviUnos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoviUnos.Click
        Postavi()
    End Sub

    Private Sub nudIDArtikla_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudIDArtikla.ValueChanged
        ' Every change of the id runs a lookup. An unknown id leaves the label empty, and Spremi
        ' uses the same lookup to refuse the save.
        lblNazivArtikla.Text = NazivArtikla(CLng(nudIDArtikla.Value))
    End Sub

    Private Function NazivArtikla(ByVal ID As Long) As String
        ' An id of 0 returns an empty name without a query, so 0 counts as no article chosen.
        If ID = 0 Then Return ""
        Dim dt As DataTable = SelectResult("Select Naziv from Artikli where ID=" & ID, Nothing, True)
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return ""
        ' Joining with an empty string turns a DBNull name into an empty string.
        Return "" & dt.Rows(0)("Naziv")
    End Function

    Private Sub dgv_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellClick
        If dgv.RowCount = 0 OrElse dgv.SelectedRows.Count = 0 Then Exit Sub
        Try
            With dgv.SelectedRows(0)
                txtNaziv.Text = "" & .Cells("Naziv").Value
                ' Setting the id raises ValueChanged, which fills lblNazivArtikla with the article
                ' name.
                nudIDArtikla.Value = .Cells("IDArtikla").Value
                dtpDatumOd.Value = .Cells("DatumOd").Value
                dtpDatumDo.Value = .Cells("DatumDo").Value
                nudMPC1.Value = .Cells("MPC1").Value
                nudPopustP.Value = .Cells("PopustP").Value
                ' The key is set only after every field assignment has succeeded. If an assignment
                ' throws, the catch leaves the key of the previously loaded row in place.
                mStariArtikl = .Cells("IDArtikla").Value
                mStariOd = .Cells("DatumOd").Value
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        ' Promotions are master data, so they are saved only on the main database.
        If Not OvaBaza.IsGlavna Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        ' Spremi shows its own message on failure, so the handler simply stops here.
        If Not Spremi() Then Exit Sub

        ' The registry setting defaults to "0". Only "1" copies the change to other databases.
        If GetSetting("Bratenex", "OM", "KopirajMaticnePodatke", "0") = "1" Then
            poruka_radim(True, "", "")
            poruka_radim(False, ml_string(3297, "AŽURIRAM UDALJENU LOKACIJU !"), "")
            Application.DoEvents()
            ' The copy is keyed by the article id. A failed copy is reported, but the local save
            ' has already happened and the grid is still reloaded.
            If KopirajMaticnePodatkeUDrugeBaze(7, CLng(nudIDArtikla.Value)) = False Then
                Poruka(ml_string(3298, "GREŠKA PRI SPREMANJU PODATAKA !"))
            Else
                Poruka(ml_string(3299, "PODACI USPJEŠNO KOPIRANI NA UDALJENE LOKACIJE !"))
            End If
            Application.DoEvents()
            poruka_radim(True, "", "")
        End If

        ' Reloading and then resetting the fields clears the key, so the next save starts a new
        ' promotion.
        Ucitaj()
        Postavi()
        Poruka(ml_string(3316, "PODACI USPJEŠNO SPREMLJENI"))
    End Sub

    ''' <summary>
    ''' Inserts the promotion row for the chosen MT, or replaces the row loaded from the grid. No MT,
    ''' an empty name or an unknown article is refused. LorrarenStatus 0 marks it for sending.
    ''' </summary>
    Public Function Spremi() As Boolean
        ' The checks run in the order MT, then name, then article, and each one stops at the first
        ' missing value.
        If cboMT.SelectedValue Is Nothing Then
            Poruka(ml_string(5194, "ODABERITE MJESTO TROŠKA!"))
            Return False
        End If
        If Trim(txtNaziv.Text) = "" Then
            Poruka(ml_string(3323, "UPIŠITE NAZIV !"))
            txtNaziv.Focus()
            Return False
        End If
        If NazivArtikla(CLng(nudIDArtikla.Value)) = "" Then
            Poruka(ml_string(3342, "ODABERITE ARTIKL"))
            nudIDArtikla.Focus()
            Return False
        End If
        ' One command runs both the delete and the insert. Its parameters accumulate, so @MT is
        ' shared by both statements.
        Dim vcmd As New SqlClient.SqlCommand("", myConnection)
        Try
            vcmd.Parameters.AddWithValue("@MT", CLng(cboMT.SelectedValue))
            ' Editing a row loaded from the grid is a delete followed by an insert, not an UPDATE.
            If mStariArtikl <> 0 Then
                ' The loaded row is found by its article and start minute.
                vcmd.Parameters.AddWithValue("@StariArtikl", mStariArtikl)
                ' For example, a start of 08:30:45 gives a window from 08:30 up to 08:31. A stored
                ' start anywhere in that minute matches.
                vcmd.Parameters.AddWithValue("@StariOd", Format(mStariOd, "yyyy-MM-dd HH:mm"))
                vcmd.Parameters.AddWithValue("@StariOdDo", Format(mStariOd.AddMinutes(1), "yyyy-MM-dd HH:mm"))
                vcmd.CommandText = "DELETE FROM Artikli_Akcija WHERE MT=@MT and IDArtikla=@StariArtikl and DatumOd>=@StariOd and DatumOd<@StariOdDo"
                vcmd.ExecuteNonQuery()
            End If
            vcmd.Parameters.AddWithValue("@IDArtikla", CLng(nudIDArtikla.Value))
            vcmd.Parameters.AddWithValue("@Naziv", Trim(txtNaziv.Text))
            ' Seconds are written as :00, so the stored start always falls inside the minute
            ' window that later edits search.
            vcmd.Parameters.AddWithValue("@DatumOd", Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:00"))
            vcmd.Parameters.AddWithValue("@DatumDo", Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:00"))
            vcmd.Parameters.AddWithValue("@MPC1", nudMPC1.Value)
            vcmd.Parameters.AddWithValue("@PopustP", nudPopustP.Value)
            ' Only MPC1 comes from the form. MPC2 to MPC5 are always stored as 0.
            vcmd.CommandText = "INSERT INTO Artikli_Akcija (MT, IDArtikla, Naziv, DatumOd, DatumDo, MPC1, MPC2, MPC3, MPC4, MPC5, PopustP, LorrarenStatus) " & _
                               "VALUES (@MT, @IDArtikla, @Naziv, @DatumOd, @DatumDo, @MPC1, 0, 0, 0, 0, @PopustP, 0)"
            vcmd.ExecuteNonQuery()
            ' The key now points at the row just written, so a second call replaces that row
            ' instead of adding another.
            mStariArtikl = CLng(nudIDArtikla.Value)
            mStariOd = dtpDatumOd.Value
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
        ' Nothing happens unless a row has been loaded from the grid and an MT is selected.
        If mStariArtikl = 0 OrElse cboMT.SelectedValue Is Nothing Then Exit Sub
        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3412, "BRISANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Try
            ' The row is found with the same one-minute window on DatumOd that Spremi uses to
            ' replace a row.
            Dim vcmd As New SqlClient.SqlCommand("DELETE FROM Artikli_Akcija WHERE MT=@MT and IDArtikla=@IDArtikla and DatumOd>=@Od and DatumOd<@OdDo", myConnection)
            vcmd.Parameters.AddWithValue("@MT", CLng(cboMT.SelectedValue))
            vcmd.Parameters.AddWithValue("@IDArtikla", mStariArtikl)
            vcmd.Parameters.AddWithValue("@Od", Format(mStariOd, "yyyy-MM-dd HH:mm"))
            vcmd.Parameters.AddWithValue("@OdDo", Format(mStariOd.AddMinutes(1), "yyyy-MM-dd HH:mm"))
            vcmd.ExecuteNonQuery()
            ' After the delete, the grid is reloaded and the fields are reset, so the deleted key
            ' is cleared.
            Ucitaj()
            Postavi()
            Poruka(ml_string(3824, "PODATAK USPJEŠNO OBRISAN"))
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3414, "GREŠKA PRI BRISANJU") & vbNewLine & vbNewLine & ex.Message, ml_string(3412, "BRISANJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        ' Printing needs a chosen MT.
        If cboMT.SelectedValue Is Nothing Then Exit Sub
        frmIzbornikIspisaAkcije.ShowDialog()
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a static property, so this replaces the editor localizer for the
        ' whole application, not only for this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
