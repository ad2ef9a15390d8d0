' Edits one kalo document, stored as a KaloG header row with item rows in KaloS and identified by
' location (cboMT), year and number. Changing the year computes the next free number, and changing
' the number looks up the matching header and calls PrikaziKalo, which fills the fields, sets the
' buttons from the closed, cancelled and locked flags, and loads the grid. btnIzracunaj fills the
' grid from the obracun_kala procedure; btnSpremi then writes the header and every grid row in one
' transaction. nudIDKala holds the current header id that saving, closing, header update and
' printing all work on.
Imports DevExpress.XtraEditors

Public Class frm_kalo
    ''' <summary>
    ''' Set by PrikaziKalo from PostojiLock for the loaded document's date; when True it overrides
    ''' the status buttons so the document cannot be saved, edited or deleted.
    ''' </summary>
    Dim LockPeriod As Boolean = False
    Dim mFormLoaded As Boolean = False
    ''' <summary>
    ''' Set during closing; a True result stops the close before any database change.
    ''' </summary>
    Dim mPostojiInventura As Boolean = False


    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = mod_style.postavi_boje(Me)
        ' Localizer.Active is a static setting, so this replaces the texts of all DevExpress
        ' editors in the process, not just those on this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        ' The document date may not fall before the end of the period; a date equal to the period
        ' end passes.
        If dtpDatum.Value < dtpPeriodDo.Value Then
            XtraMessageBox.Show("Ne možete raditi kalo za period nakon datuma dokumenta !", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If


        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), "Kalo - spremanje", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        poruka_radim(False, "", "")

        Dim iRow As Integer
        Dim dt As DataTable
        Dim MyCommand As SqlClient.SqlCommand
        Dim MySql As String
        Dim idDok As Long

        Try


            MyCommand = New SqlClient.SqlCommand("", myConnection)
            ' The header, the delete and the inserts below run in one transaction, so a failure
            ' puts the document back as it was.
            Call New SqlClient.SqlCommand("BEGIN TRAN", myConnection).ExecuteNonQuery()

            MySql = ""
            idDok = 0
            ' Whether a header already exists for this MT, year and number decides between an
            ' insert and an update.
            dt = SelectResult("select ID from KaloG where mt=" & cboMT.SelectedValue & " and godina=" & nudGodina.Value & " and brojKala=" & nudBroj.Value, Nothing, True)
            ' A new id is built as text and converted to Long: MT padded to 5 digits, the last two
            ' digits of the year, a literal 0, and the number padded to 10 digits. For MT 12, year
            ' 2024 and number 7 this gives 00012 24 0 0000000007, i.e. 12240000000007.
            If dt.Rows.Count = 0 Then
                'Insert

                idDok = cboMT.SelectedValue.ToString.PadLeft(5, "0") & Mid(nudGodina.Value, 3, 2).PadLeft(2, "0") & "0" & nudBroj.Value.ToString.PadLeft(10, "0")
                ' New headers start as not closed and not cancelled, with VrstaSkladista 'U',
                ' which is the only kind PrikaziKalo finds. The period is written here only; the
                ' update branch changes just the date and note, so the period from the first save
                ' stays.
                MySql = (" insert into KaloG(id,godina,mt,Brojkala,datum,periodOd, periodDo, napomena,zakljuceno,storno,vrstaskladista,userorg,datumorg,exportzaklj,exportstorno) " _
                & "values (" & idDok & "," & nudGodina.Value & "," & cboMT.SelectedValue & "," & nudBroj.Value & ",'" & Format(dtpDatum.Value, "yyyy-MM-dd") & "','" & Format(dtpPeriodOd.Value, "yyyy-MM-dd") & "','" & Format(dtpPeriodDo.Value, "yyyy-MM-dd") & "',@napomena,0,0,'U',@user,getdate(),0,0)")
            Else
                idDok = dt.Rows(0).Item("id")
                MySql = ("Update KaloG set datum='" & Format(dtpDatum.Value, "yyyy-MM-dd") & "', napomena=@napomena,userlast=@user,datumlast=getdate() where id=" & idDok)
            End If
            MyCommand.CommandText = MySql
            MyCommand.Parameters.AddWithValue("@napomena", txtNapomena.Text)
            MyCommand.Parameters.AddWithValue("@user", If(gUserName, ""))
            MyCommand.ExecuteNonQuery()
            ' The same command object is reused for the delete and item inserts, which use no
            ' parameters, so the two added here are removed first.
            MyCommand.Parameters.Clear()

            ' All stored items are removed and the grid is written again, so KaloS ends up
            ' matching the grid exactly; an empty grid leaves a header with no items.
            MySql = "delete from KaloS where idglave=" & idDok
            MyCommand.CommandText = MySql
            MyCommand.ExecuteNonQuery()

            ' Items are numbered 1, 2, 3… from grid order. Numeric cells are turned into text with
            ' the current culture, so a decimal comma is swapped for the dot SQL expects (1,5
            ' becomes 1.5). The grid must have the columns idartikla, idkala, utrosak, postotak,
            ' kalo and porez, whether it was filled by the procedure or by PrikaziKalo.
            For iRow = 0 To dg_kalo.Rows.Count - 1

                MySql = ("insert into kaloS (idglave,brstavke,idartikla,vrstakala,utrosak,postotakkala,kolicina,nc,pdvid,pdvstopa) VALUES (" & idDok & "," & iRow + 1 & "," _
                          & dg_kalo.Rows(iRow).Cells.Item("idartikla").Value & "," _
                          & dg_kalo.Rows(iRow).Cells.Item("idkala").Value & "," _
                          & Replace(dg_kalo.Rows(iRow).Cells.Item("utrosak").Value, ",", ".") & "," _
                          & Replace(dg_kalo.Rows(iRow).Cells.Item("postotak").Value, ",", ".") & "," _
                          & Replace(dg_kalo.Rows(iRow).Cells.Item("kalo").Value, ",", ".") & "," _
                          & "0," _
                          & dg_kalo.Rows(iRow).Cells.Item("porez").Value & "," _
                          & Replace(PDVStopa(dg_kalo.Rows(iRow).Cells.Item("porez").Value), ",", ".") & ")")

                MyCommand.CommandText = MySql
                MyCommand.ExecuteNonQuery()
            Next
            Call New SqlClient.SqlCommand("COMMIT", myConnection).ExecuteNonQuery()

            ' Stores the id so that closing, header update and printing work on the row just
            ' saved.
            nudIDKala.Value = idDok


            poruka_radim(True, "", "")
            Poruka("Podaci spremljeni !")

        Catch ex As Exception
            ' Rolls back only when the connection is still open and a transaction is pending,
            ' which undoes the header, delete and inserts together.
            If myConnection.State = ConnectionState.Open Then Call New SqlClient.SqlCommand("IF @@TRANCOUNT > 0 ROLLBACK", myConnection).ExecuteNonQuery()
            poruka_radim(True, "", "")
            XtraMessageBox.Show("Error" & vbLf & ex.Message, "Uuups", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub btnIzracunaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIzracunaj.Click
        Try


            ' The array has three slots, indexes 0 to 2. The period start is sent as a date alone
            ' (midnight), while the end keeps the time part of dtpPeriodDo.
            Dim mparams(2) As SqlClient.SqlParameter
            mparams(0) = New SqlClient.SqlParameter("@MT", SqlDbType.Int)
            mparams(0).Value = cboMT.SelectedValue
            mparams(1) = New SqlClient.SqlParameter("@datum_od", SqlDbType.DateTime)
            mparams(1).Value = Format(dtpPeriodOd.Value, "yyyy-MM-dd")
            mparams(2) = New SqlClient.SqlParameter("@datum_do", SqlDbType.DateTime)
            mparams(2).Value = Format(dtpPeriodDo.Value, "yyyy-MM-dd HH:mm:ss")


            ' SelectFromSP returns Nothing when the procedure fails: the grid is then empty and
            ' the failure is shown.
            dg_kalo.DataSource = SelectFromSP("obracun_kala", mparams, Nothing)
            ' Any exception falls into the empty Catch below and is ignored, leaving the grid as
            ' it was.
            If dg_kalo.DataSource Is Nothing Then XtraMessageBox.Show(ml_string(3303, "GREŠKA PRI PRIKAZU !"), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception

        End Try
    End Sub


    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub frm_kalo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Lists only MTs linked to the current user in MTOper, or, when gUserID equals the literal
        ' in the query, every MT that has at least one MTOper row; grouping removes duplicates
        ' from several operator links.
        cboMT.DataSource = SelectResult("Select mt.MT,NazivMT from MT inner join MTOper on mt.mt = mtoper.MT where MTOper.IDOper = " & gUserID & " or " & gUserID & " = 99999999 group by mt.mt, nazivmt order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"


        ' A change of year raises nudGodina_ValueChanged, which picks the next free number and so
        ' loads an empty new document.
        nudGodina.Value = Year(Date.Now)
        dtpDatum.Value = Date.Now

    End Sub


    ''' <summary>
    ''' Checks run in this order and any failure stops before changes: database permission for the
    ''' MT, user permission, a non-empty grid, an open fiscal day, an existing header, the inventory
    ''' date check and the negative-stock check; only then is confirmation asked and ZakljuciKalo
    ''' run.
    ''' </summary>
    Private Sub btnZakljucaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZakljuci.Click
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Exit Sub
        End If

        If DozvolaOK(111, gUserID, True) = False Then Exit Sub

        ' This counts grid rows, which may be computed rows that are not yet saved.
        If dg_kalo.RowCount = 0 Then
            XtraMessageBox.Show(ml_string(3356, "DOKUMENT KOJI NE SADRŽI STAVKE NIJE MOGUĆE ZAKLJUČITI."), "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If ZBO_Z(cboMT.SelectedValue) = Nothing Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If


        Dim dt As DataTable
        Dim OtvDokDatum As Date
        Dim DatumZakljucenjaDokumenta As Date
        Dim DaLiJeFakt As Boolean

        dt = SelectResult("select Datum from KaloG where ID=" & nudIDKala.Value, Nothing, True)
        ' With nudIDKala at 0 (document never saved) no header is found and closing stops here.
        If dt.Rows.Count = 0 Then
            XtraMessageBox.Show(ml_string(3358, " NE POSTOJI U BAZI."), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If


        OtvDokDatum = ZBO_Datum(cboMT.SelectedValue)


        ' GetSetting reads the application's VB registry area; when the value is missing the
        ' default "1" selects the fiscal-day date.
        If GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1" Then
            DaLiJeFakt = True
        Else
            DaLiJeFakt = False
        End If
        ' The closing timestamp is the fiscal-day date or the document date, each followed by the
        ' current clock time, e.g. the chosen day at 14:05:09. This timestamp drives both the
        ' inventory and the negative-stock check.
        DatumZakljucenjaDokumenta = IIf(DaLiJeFakt = True, OtvDokDatum & " " & Format(Date.Now, "HH:mm:ss"), Format(dt.Rows(0).Item("Datum"), "yyyy-MM-dd") & " " & Format(Date.Now, "HH:mm:ss"))

        mPostojiInventura = PostojiInventura(DatumZakljucenjaDokumenta, cboMT.SelectedValue, "U")

        If mPostojiInventura = True Then
            XtraMessageBox.Show(ml_string(4167, "Datum zaključenja dokumenta ne može biti prije već zaključene inventure!"), ml_string(4168, "Provjera da li postoji zaključena inventura"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If


        ' A False result stops closing without any message from this method.
        If ProvjeraMinusaDokumenta(cboMT.SelectedValue, Format(DatumZakljucenjaDokumenta, "yyyy-MM-dd HH:mm:ss"), "KALO", nudIDKala.Value, nudBroj.Value, "U") = False Then Exit Sub

        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3359, "ZAKLJUČENJE DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        poruka_radim(False, "", "")

        ' After a successful close the document is reloaded, so buttons and status show it as
        ' closed.
        If ZakljuciKalo(nudIDKala.Value, False) = True Then
            poruka_radim(True, "", "")
            PrikaziKalo(nudIDKala.Value)
        Else
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ml_string(3360, "GREŠKA PRI ZAKLJUČENJU DOKUMENTA !"), ml_string(3359, "ZAKLJUČENJE DOKUMENTA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
    ''' <summary>
    ''' Finds the header by the form's MT, year and number, fills the header fields and sets the
    ''' buttons; a missing header resets the form to a new document. The grid is loaded afterwards
    ''' by nudIDKala in both cases.
    ''' </summary>
    Public Sub PrikaziKalo(ByVal idkala As Long)
        Try


            Dim dtTemp As New DataTable
            dtTemp = SelectResult("Select * from KaloG where VrstaSkladista='U' and MT=" & cboMT.SelectedValue & " and Godina=" & nudGodina.Value & " and BrojKala=" & nudBroj.Value, Nothing, True)
            If dtTemp.Rows.Count > 0 Then
                dtpDatum.Value = CDate(dtTemp.Rows(0).Item("Datum"))
                nudGodina.Value = CDec(dtTemp.Rows(0).Item("Godina"))
                nudIDKala.Value = CDec(dtTemp.Rows(0).Item("ID"))
                txtNapomena.Text = dtTemp.Rows(0).Item("Napomena")

                dtpPeriodOd.Value = CDate(dtTemp.Rows(0).Item("PeriodOd"))
                dtpPeriodDo.Value = CDate(dtTemp.Rows(0).Item("PeriodDo"))


                LockPeriod = PostojiLock(dtTemp.Rows(0).Item("Datum"), cboMT.SelectedValue)

                ' A closed document cannot be saved or have its header edited; delete stays
                ' enabled unless it is also cancelled.
                If dtTemp.Rows(0).Item("Zakljuceno") = True Then
                    btnZaglavlje.Enabled = False
                    btnSpremi.Enabled = False
                    btnZakljuci.BackgroundImage = My.Resources.lock_open_icon
                    If dtTemp.Rows(0).Item("Storno") = True Then
                        btnBrisi.Enabled = False
                        lblStatusDok.Text = ml_string(3336, "DOKUMENT STORNIRAN !")
                    Else
                        lblStatusDok.Text = ml_string(3337, "DOKUMENT ZAKLJUČEN !")
                        btnBrisi.Enabled = True
                    End If

                Else
                    btnZaglavlje.Enabled = True
                    btnSpremi.Enabled = True
                    lblStatusDok.Text = ml_string(92, "DOKUMENT NIJE ZAKLJUČEN !")
                    btnBrisi.Enabled = True
                    btnZakljuci.BackgroundImage = My.Resources.lock_break_icon
                End If

                ' A locked period is checked after the closed/cancelled status and wins over it,
                ' disabling delete as well and appending to the status text.
                If LockPeriod = True Then
                    btnZaglavlje.Enabled = False
                    btnSpremi.Enabled = False
                    lblStatusDok.Text &= ml_string(3338, " PERIOD JE ZAKLJUČAN !")

                    btnBrisi.Text = ml_string(296, "Briši")
                    btnBrisi.Enabled = False

                End If
                lblStatusDok.Visible = True
            Else
                ' Reset for a new document; the period pickers are left as they were, so the last
                ' chosen period carries over.
                lblStatusDok.Visible = False
                txtNapomena.Text = ""
                nudIDKala.Value = 0
                btnSpremi.Enabled = True
                lblStatusDok.Text = ""
                btnBrisi.Enabled = True
                dtpDatum.Value = Date.Now
                btnZaglavlje.Enabled = True
                btnZakljuci.BackgroundImage = My.Resources.lock_break_icon

            End If

            dtTemp = Nothing


            ' The aliases give the grid the same column names btnSpremi reads, so a loaded
            ' document can be saved back unchanged.
            dg_kalo.DataSource = SelectResult("select idartikla,vrstakala idkala, artikli.naziv, utrosak, Kalo_Vrste.NazivKala , postotakkala postotak, kolicina kalo, pdvid porez" & _
                                              " from kalos inner join artikli on kalos.IDArtikla = artikli.ID" & _
                                              " inner join Kalo_Vrste on Kalo_Vrste.IDKala = kalos.VrstaKala" & _
                                              " where kalos.IDGlave = " & nudIDKala.Value, Nothing, True)

        Catch ex As Exception

        End Try
    End Sub



    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        ' Enter moves focus to the next control by simulating Tab.
        If e.KeyCode = Windows.Forms.Keys.Enter Or e.KeyCode = Windows.Forms.Keys.Return Then
            SendKeys.Send("{TAB}")
        End If
        Exit Sub
    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    Private Sub nudGodina_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.GotFocus
        ' Selecting the four digits lets typing replace the whole year.
        Me.nudGodina.Select(0, 4)
    End Sub

    Private Sub nudGodina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudGodina.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Or e.KeyCode = Windows.Forms.Keys.Return Then
            SendKeys.Send("{TAB}")
        End If
        Exit Sub
    End Sub

    Private Sub nudGodina_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.LostFocus
        ' Both losing focus and a value change recompute the number, so leaving the year box
        ' always lands on the next free number.
        prikaziBrojDok()
    End Sub

    Private Sub nudGodina_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudGodina.ValueChanged
        prikaziBrojDok()
    End Sub
    ''' <summary>
    ''' Sets nudBroj to the highest number for this MT and year plus one, or 1 when there is none
    ''' (isnull gives 0); with a maximum of 7 it becomes 8. That change raises nudBroj_ValueChanged,
    ''' which loads the new, empty document. Errors, such as no MT selected, are ignored.
    ''' </summary>
    Sub prikaziBrojDok()

        Try

            Dim dtTemp As DataTable
            dtTemp = SelectResult("Select isnull(max(BrojKala),0) + 1 Br from KaloG where mt=" & cboMT.SelectedValue & " and Godina=" & nudGodina.Value, Nothing, True)
            nudBroj.Value = CDec(dtTemp.Rows(0).Item("Br"))

        Catch ex As Exception

        End Try
    End Sub

    Private Sub nudBroj_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBroj.GotFocus
        Me.nudBroj.Select(0, 4)
    End Sub

    Private Sub nudBroj_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudBroj.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Or e.KeyCode = Windows.Forms.Keys.Return Then
            SendKeys.Send("{TAB}")
        End If
        Exit Sub
    End Sub

    Private Sub nudBroj_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudBroj.ValueChanged
        Dim dtTemp As DataTable
        ' An existing header gives its id; otherwise the id becomes 0, which PrikaziKalo treats as
        ' a new document.
        dtTemp = SelectResult("select id from KaloG where mt=" & cboMT.SelectedValue & " and Godina=" & nudGodina.Value & " and BrojKala=" & nudBroj.Value, Nothing, True)
        If dtTemp.Rows.Count = 0 Then nudIDKala.Value = 0 Else nudIDKala.Value = CDec(dtTemp.Rows(0).Item("id"))

        PrikaziKalo(nudIDKala.Value)
    End Sub

    Private Sub dtpDatum_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatum.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Or e.KeyCode = Windows.Forms.Keys.Return Then
            SendKeys.Send("{TAB}")
        End If
        Exit Sub
    End Sub

    Private Sub dtpDatum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatum.ValueChanged

    End Sub

    Private Sub dtpPeriodOd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpPeriodOd.KeyDown

    End Sub

    Private Sub dtpPeriodOd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpPeriodOd.ValueChanged

    End Sub

    Private Sub dtpPeriodDo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpPeriodDo.KeyDown

    End Sub

    Private Sub dtpPeriodDo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpPeriodDo.ValueChanged

    End Sub

    ''' <summary>
    ''' Updates only Datum and Napomena of the header in nudIDKala, outside any transaction; items
    ''' and period stay as saved.
    ''' </summary>
    Private Sub btnZaglavlje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZaglavlje.Click
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Exit Sub
        End If

        Try
            If XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(4564, "Ažuriranje zaglavlja"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Exit Sub

            Dim MyCommand As SqlClient.SqlCommand
            Dim MySql As String


            MySql = ""
            MyCommand = New SqlClient.SqlCommand(MySql, myConnection)
            MySql = "Update KaloG SET Datum='" & Format(dtpDatum.Value, "yyyy-MM-dd") & "' , Napomena=@Napomena where ID=" & nudIDKala.Value
            MyCommand.CommandText = MySql
            MyCommand.Parameters.AddWithValue("@Napomena", txtNapomena.Text)
            MyCommand.ExecuteNonQuery()
            ' Focus returns to the number box after a successful update.
            nudBroj.Focus()
            Poruka(ml_string(3364, "ZAGLAVLJE DOKUMENTA USPJEŠNO AŽURIRANO"))

        Catch ex As Exception
            XtraMessageBox.Show(ml_string(4565, "Greška pri ažuriranju zaglavlja dokumenta."), "Uuups", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        ' Prints the document whose id is in nudIDKala, so it should be saved first.
        IspisDokumenta(nudIDKala.Value, 13, False, False)
    End Sub

End Class
