' Edits the price-change records of one cost centre, year and number chosen on the form.
' PrikaziZapisnik loads the header by those three keys and sets the buttons and status from its
' closed, cancelled and locked-period flags. It then calls PrikaziStavke, which fills the grid and
' the next line number and resets the entry fields. An article is entered by barcode or chosen in
' the finder, PostaviArtikl fills its stock and prices, and btnSpremi_Click saves the line through
' SpremiStavku. The shared functions ZadnjiZapisnik, ZadnjaCijena and SpremiStavku use no form
' state and hold the numbering, price and saving rules.
Imports System.Data.SqlClient

''' <summary>
''' Manual price-change record of the retail store (ZapisnikG with RucnoKreiran 1 and
''' VrstaSkladista 'T', ZapisnikS lines). Each line takes the article's stock and its last retail
''' price at the record's date and the new price typed in; the value of the change is
''' Zaliha × (NovaMPC − StaraMPC). Closing goes through ZakljuciZapisnik, which also sends and
''' activates the record on the other databases of the location. The main window lists the open
''' manual records among the pending documents.
''' </summary>
Public Class frmZapisnik

    ''' <summary>
    ''' Set by PrikaziZapisnik when the record's date lies in a locked period of the MT; saving,
    ''' closing and deleting are then disabled.
    ''' </summary>
    Dim LockPeriod As Boolean = False
    ''' <summary>The NC of the article shown, from PostaviArtikl.</summary>
    Dim mNCArtikla As Decimal = 0

    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub frmZapisnik_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Lists only the cost centres assigned to the user in MTOper, or all of them when gUserID
        ' is 99999999; the GROUP BY drops duplicates that come from several assignments.
        cboMT.DataSource = SelectResult("Select mt.MT,NazivMT from MT inner join MTOper on mt.mt = mtoper.MT where MTOper.IDOper = " & gUserID & " or " & gUserID & " = 99999999 group by mt.mt, nazivmt order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' Preselects the MT stored in the registry setting DefMT.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        nudGodina.Value = Year(Date.Now)
        ' The form opens on the next free number, so it starts on a new, empty record.
        If IsNumeric(cboMT.SelectedValue) Then nudBroj.Value = ZadnjiZapisnik(cboMT.SelectedValue, nudGodina.Value) + 1
        PrikaziZapisnik()
    End Sub

    Private Sub frmZapisnik_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape first clears a line being entered; the form is closed only when the barcode field
        ' is already empty.
        If e.KeyCode = Keys.Escape Then
            If txtEAN.Text <> "" Then
                NovaStavka()
            Else
                Me.Close()
            End If
        End If
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub cboMT_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectionChangeCommitted
        ' Changing the MT jumps to the next free number of that MT.
        btnNovi_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Validated fires when focus leaves the number or the year, and reloads whatever record those
    ''' keys now point to.
    ''' </summary>
    Private Sub nudBroj_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBroj.Validated, nudGodina.Validated
        PrikaziZapisnik()
    End Sub

    Private Sub btnNovi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovi.Click
        If Not IsNumeric(cboMT.SelectedValue) Then Exit Sub
        ' Every press moves to a fresh number, so a header is only created when the first line is
        ' saved.
        nudBroj.Value = ZadnjiZapisnik(cboMT.SelectedValue, nudGodina.Value) + 1
        PrikaziZapisnik()
    End Sub

    ''' <summary>
    ''' The last record number of the location and year, counting every record (manual or made by
    ''' the documents), since they share one numbering.
    ''' </summary>
    Friend Shared Function ZadnjiZapisnik(ByVal mMT As Long, ByVal mGodina As Integer) As Long
        Dim dt As DataTable = SelectResult("Select MAX(BrojZapisnika) as Zadnji from ZapisnikG where Godina=" & mGodina & " AND MT=" & mMT, Nothing, True)
        ' With no records yet for that MT and year the result is 0, so the first number handed out
        ' is 1.
        If dt Is Nothing OrElse dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0)("Zadnji")) Then Return 0
        Return dt.Rows(0)("Zadnji")
    End Function

    Public Sub PrikaziZapisnik()
        Try
            If Not IsNumeric(cboMT.SelectedValue) Then Exit Sub
            ' Only 'T' records are looked up here, while ZadnjiZapisnik counts records of every
            ' VrstaSkladista, so a number taken by another kind shows as empty.
            Dim dt As DataTable = SelectResult("Select * from ZapisnikG where MT=" & cboMT.SelectedValue & " and Godina=" & nudGodina.Value & " and BrojZapisnika=" & nudBroj.Value & " and VrstaSkladista='T'", Nothing, True)
            If dt.Rows.Count > 0 Then
                nudIDZapisnika.Value = dt.Rows(0)("ID")
                dtpDatum.Value = dt.Rows(0)("Datum")
                ' The lock is checked for the header's own date, not for today's.
                LockPeriod = PostojiLock(dt.Rows(0)("Datum"), CLng(cboMT.SelectedValue))
                If dt.Rows(0)("Zakljuceno") = True Then
                    btnSpremi.Enabled = False
                    btnZakljuci.Enabled = False
                    btnBrisi.Enabled = False
                    If dt.Rows(0)("Storno") = True Then
                        lblStatusDok.Text = ml_string(3336, "DOKUMENT STORNIRAN !")
                    Else
                        lblStatusDok.Text = ml_string(3337, "DOKUMENT ZAKLJUČEN !")
                    End If
                Else
                    btnSpremi.Enabled = True
                    btnZakljuci.Enabled = True
                    btnBrisi.Enabled = True
                    lblStatusDok.Text = ml_string(92, "DOKUMENT NIJE ZAKLJUČEN !")
                End If
                ' A locked period overrides an open record: the buttons are disabled and the lock
                ' note is appended to the status text.
                If LockPeriod = True Then
                    btnSpremi.Enabled = False
                    btnZakljuci.Enabled = False
                    btnBrisi.Enabled = False
                    lblStatusDok.Text &= ml_string(3338, " PERIOD JE ZAKLJUČAN !")
                End If
            Else
                ' No record with these keys: ID 0 marks a new record, and the first save creates
                ' its header.
                nudIDZapisnika.Value = 0
                dtpDatum.Value = Date.Now
                lblStatusDok.Text = ""
                btnSpremi.Enabled = True
                btnZakljuci.Enabled = True
                btnBrisi.Enabled = True
            End If
            PrikaziStavke()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PrikaziStavke()
        ' Razlika is the value of the change per line; stock 10 with the price going from 12.00 to
        ' 12.50 gives 10 × 0.50 = 5.00.
        dgvZapisnik.DataSource = SelectResult("Select ZapisnikS.BrStavke, ZapisnikS.IDArtikla, ZapisnikS.EAN, Artikli.Naziv as NazivArtikla, ZapisnikS.Zaliha, ZapisnikS.NC, ZapisnikS.StaraMPC, ZapisnikS.NovaMPC, " & _
                                              " ZapisnikS.Zaliha * (ZapisnikS.NovaMPC - ZapisnikS.StaraMPC) as Razlika " & _
                                              " from ZapisnikS inner join Artikli on ZapisnikS.IDArtikla = Artikli.ID where ZapisnikS.IDZapisnika=" & nudIDZapisnika.Value & " order by ZapisnikS.BrStavke", Nothing, True)
        If dgvZapisnik.RowCount > 0 Then
            nudRB.Value = dgvZapisnik.Rows(dgvZapisnik.RowCount - 1).Cells("BrStavke").Value + 1
        Else
            nudRB.Value = 1
        End If
        ' Clearing the current cell leaves no row selected, so a line must be clicked before it
        ' can be edited or deleted on its own.
        dgvZapisnik.CurrentCell = Nothing
        NovaStavka()
    End Sub

    Private Sub NovaStavka()
        txtEAN.Text = ""
        lblNazivArtikla.Text = ""
        nudIDArtikla.Value = 0
        nudZaliha.Value = 0
        nudStaraMPC.Value = 0
        nudNovaMPC.Value = 0
        ' An enabled barcode field means a new line. dgvZapisnik_Click disables the field for an
        ' existing line, and btnBrisi_Click uses that state to choose between deleting one line
        ' and the whole record.
        txtEAN.Enabled = True
    End Sub

    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        If txtEAN.Text <> "" Then
            ' Only the EAN table is searched here; an empty field opens the article finder
            ' instead.
            Dim cmd As New SqlCommand("Select IDArtikla from EAN where EAN=@EAN", myConnection)
            cmd.Parameters.AddWithValue("@EAN", txtEAN.Text)
            Dim o As Object = cmd.ExecuteScalar()
            If o Is Nothing OrElse IsDBNull(o) Then Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!")) : Exit Sub
            nudIDArtikla.Value = o
        Else
            ' A finder result of 0 means nothing was chosen, and the fields stay as they were.
            nudIDArtikla.Value = frmFindPLU.FindPLU(9, 96, 999, 0, 999, 999, 999, 0, False, 999, Nothing)
            If nudIDArtikla.Value = 0 Then Exit Sub
        End If
        PostaviArtikl()
    End Sub

    ''' <summary>
    ''' Shows the article with its stock and last retail price at the record's date.
    ''' </summary>
    Private Sub PostaviArtikl()
        Try
            Dim dt As DataTable = SelectResult("Select Naziv from Artikli where ID=" & nudIDArtikla.Value, Nothing, True)
            ' A missing article makes Rows(0) throw, and the catch below reports it as an error
            ' message.
            lblNazivArtikla.Text = dt.Rows(0)("Naziv")
            ' Prices and stock are read for the end of the record's date (23:59:59), not for
            ' today; a date change afterwards does not refresh them.
            Dim cijene As Decimal() = ZadnjaCijena(CLng(cboMT.SelectedValue), dtpDatum.Value, CLng(nudIDArtikla.Value))
            mNCArtikla = cijene(0)
            nudStaraMPC.Value = cijene(1)
            nudZaliha.Value = ZalihaArtikla(cboMT.SelectedValue, Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59"), nudIDArtikla.Value)
            ' Focus goes to the new price, the only value still to be typed.
            nudNovaMPC.Select()
        Catch ex As Exception
            Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The last NC and retail price of the article at the location (ZadnjaMpcTRG), as {NC, MPC};
    ''' zeros when it has none.
    ''' </summary>
    Friend Shared Function ZadnjaCijena(ByVal mMT As Long, ByVal mDatum As Date, ByVal mIDArtikla As Long) As Decimal()
        Dim dt As DataTable = ZadnjaMpcTRG(mMT, Format(mDatum, "yyyy-MM-dd 23:59:59"), mIDArtikla)
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return New Decimal() {0, 0}
        ' NULL columns become 0 separately, so an article with an MPC but no NC gives {0, MPC}.
        Return New Decimal() {IIf(IsDBNull(dt.Rows(0)("NC")), 0, dt.Rows(0)("NC")), IIf(IsDBNull(dt.Rows(0)("MPC")), 0, dt.Rows(0)("MPC"))}
    End Function

    Private Sub dgvZapisnik_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvZapisnik.Click
        If dgvZapisnik.SelectedRows.Count = 0 Then Exit Sub
        ' Loads the selected line, including its stored NC, so saving again rewrites the same
        ' BrStavke with these values unless they are changed.
        With dgvZapisnik.SelectedRows(0)
            nudRB.Value = .Cells("BrStavke").Value
            nudIDArtikla.Value = .Cells("IDArtikla").Value
            txtEAN.Text = .Cells("EAN").Value
            lblNazivArtikla.Text = .Cells("NazivArtikla").Value
            nudZaliha.Value = .Cells("Zaliha").Value
            nudStaraMPC.Value = .Cells("StaraMPC").Value
            nudNovaMPC.Value = .Cells("NovaMPC").Value
            mNCArtikla = .Cells("NC").Value
        End With
        ' A disabled barcode field marks the editing of an existing line, and the article cannot
        ' be swapped.
        txtEAN.Enabled = False
    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        ' The MT must be allowed this document on this database before any permission is checked.
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Exit Sub
        End If
        If nudIDZapisnika.Value = 0 Then
            ' Permission 129 is needed to start a record, and permission 130 to add lines to an
            ' existing one.
            If Not DozvolaOK(129, gUserID, True) Then Exit Sub
        Else
            If Not DozvolaOK(130, gUserID, True) Then Exit Sub
        End If
        If nudIDArtikla.Value = 0 Then Poruka(ml_string(3342, "ODABERITE ARTIKL")) : txtEAN.Focus() : Exit Sub
        ' The new price must be above zero and must differ from the old price.
        If nudNovaMPC.Value <= 0 Or nudNovaMPC.Value = nudStaraMPC.Value Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Nova MPC mora biti veća od nule i različita od stare MPC.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            nudNovaMPC.Focus()
            Exit Sub
        End If
        ' Saving needs an open fiscal day of the MT; its Z is stored on a new header.
        If ZBO_Z(cboMT.SelectedValue) = Nothing Then Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !")) : Exit Sub
        Try
            ' broj is passed ByRef, so the number given to a new header comes back into nudBroj,
            ' even when it differs from the one shown because the number was taken in the
            ' meantime.
            Dim broj As Long = nudBroj.Value
            nudIDZapisnika.Value = SpremiStavku(CLng(nudIDZapisnika.Value), CLng(cboMT.SelectedValue), nudGodina.Value, broj, dtpDatum.Value, ZBO_Z(cboMT.SelectedValue), _
                                                CInt(nudRB.Value), CLng(nudIDArtikla.Value), txtEAN.Text, nudZaliha.Value, mNCArtikla, nudStaraMPC.Value, nudNovaMPC.Value)
            nudBroj.Value = broj
            ' Reloads by the number returned, so the grid and buttons show the record as saved.
            PrikaziZapisnik()
            txtEAN.Select()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbNewLine & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Saves one line, creating the header first when mIDZap is 0 (then mBroj comes back as the new
    ''' number). The ID is built as in the records made by the documents: MT in 5 digits, the year
    ''' in 2, 1, and the number in 10. The line takes the article's tax; mNC (its NC at the date) is
    ''' kept as NC and StaraNC. An existing line number is rewritten. Returns the record's ID.
    ''' frmIzradaNivelacijaPremaMPC makes its records through here with mRucnoKreiran False.
    ''' </summary>
    Friend Shared Function SpremiStavku(ByVal mIDZap As Long, ByVal mMT As Long, ByVal mGodina As Integer, ByRef mBroj As Long, ByVal mDatum As Date, ByVal mZ As Integer, _
                                 ByVal mRB As Integer, ByVal mIDArtikla As Long, ByVal mEAN As String, ByVal mZaliha As Decimal, ByVal mNC As Decimal, ByVal mStaraMPC As Decimal, ByVal mNovaMPC As Decimal, _
                                 Optional ByVal mRucnoKreiran As Boolean = True) As Long
        ' The lookups run before the transaction: SelectResult's command takes no part in it.
        Dim art As DataTable = SelectResult("Select Artikli.Porez, isnull(PoreziPDV.Stopa,0) as Stopa, Artikli.Ambalaza from Artikli left join PoreziPDV on PoreziPDV.ID = Artikli.Porez where Artikli.ID=" & mIDArtikla, Nothing, True)
        ' For a new header the number is worked out again here, whatever mBroj was passed in.
        If mIDZap = 0 Then mBroj = ZadnjiZapisnik(mMT, mGodina) + 1
        Dim cmd As New SqlCommand("", myConnection)
        ' Header and line are written in one transaction, so a failed line insert also removes a
        ' header just created.
        cmd.Transaction = myConnection.BeginTransaction()
        Try
            If mIDZap = 0 Then
                ' MT 12, a year whose last two digits are 24, and number 7 give "00012" & "24" &
                ' "1" & "0000000007", i.e. 122410000000007. PadLeft never shortens a value, so MT
                ' above 99999 lengthen the string.
                mIDZap = CLng(mMT.ToString.PadLeft(5, "0") & Mid(mGodina.ToString, 3, 2).PadLeft(2, "0") & "1" & mBroj.ToString.PadLeft(10, "0"))
                ' IDENTITY_INSERT lets the computed ID go into the identity column and is switched
                ' off again in the same batch. The header starts open and not cancelled, with no
                ' source document.
                cmd.CommandText = "SET IDENTITY_INSERT ZapisnikG ON; INSERT INTO ZapisnikG (ID,MT,Godina,BrojZapisnika,Datum,DokumentUzrokVrsta,DokumentUzrokID,Zakljuceno,Storno,VrstaSkladista,UserOrg,DatumOrg,ExportZaklj,ExportStorno,Z,SmartCommStatus,RucnoKreiran) " & _
                                  " VALUES (@ID,@MT,@Godina,@Broj,@Datum,'',0,0,0,'T',@User,@DatumOrg,0,0,@Z,0,@Rucno); SET IDENTITY_INSERT ZapisnikG OFF"
                cmd.Parameters.AddWithValue("@ID", mIDZap)
                cmd.Parameters.AddWithValue("@MT", mMT)
                cmd.Parameters.AddWithValue("@Godina", mGodina)
                cmd.Parameters.AddWithValue("@Broj", mBroj)
                cmd.Parameters.AddWithValue("@Datum", mDatum.Date)
                ' My.User.Name can be Nothing; it is stored as an empty string then.
                cmd.Parameters.AddWithValue("@User", If(My.User.Name, ""))
                cmd.Parameters.AddWithValue("@DatumOrg", Date.Now)
                cmd.Parameters.AddWithValue("@Z", mZ)
                cmd.Parameters.AddWithValue("@Rucno", mRucnoKreiran)
                cmd.ExecuteNonQuery()
            End If
            Dim pdvID As Integer = 0, stopa As Decimal = 0, amb As Decimal = 0
            If art IsNot Nothing AndAlso art.Rows.Count > 0 Then
                ' Without an article row the line keeps tax ID 0, rate 0 and packaging 0.
                pdvID = art.Rows(0)("Porez") : stopa = art.Rows(0)("Stopa") : amb = IIf(IsDBNull(art.Rows(0)("Ambalaza")), 0, art.Rows(0)("Ambalaza"))
            End If
            cmd.Parameters.Clear()
            ' Deleting the same IDZapisnika and BrStavke first turns a save of an existing line
            ' number into a replacement.
            cmd.CommandText = "DELETE FROM ZapisnikS WHERE IDZapisnika=@ID AND BrStavke=@RB; " & _
                              "INSERT INTO ZapisnikS (IDZapisnika,BrStavke,IDArtikla,Zaliha,NC,FakturnaCijena,Rabat,RabatIznos,PDVID,PDVStopa,PDVIznos,Ambalaza,StaraMPC,NovaMPC,EAN,StaraNC) " & _
                              " VALUES (@ID,@RB,@IDArtikla,@Zaliha,@NC,0,0,0,@PDVID,@Stopa,@PDVIznos,@Amb,@StaraMPC,@NovaMPC,@EAN,@NC)"
            cmd.Parameters.AddWithValue("@ID", mIDZap)
            cmd.Parameters.AddWithValue("@RB", mRB)
            cmd.Parameters.AddWithValue("@IDArtikla", mIDArtikla)
            cmd.Parameters.AddWithValue("@Zaliha", mZaliha)
            cmd.Parameters.AddWithValue("@NC", mNC)
            cmd.Parameters.AddWithValue("@PDVID", pdvID)
            cmd.Parameters.AddWithValue("@Stopa", stopa)
            ' The tax contained in the new price, e.g. 12.50 at 25 % holds 2.50.
            cmd.Parameters.AddWithValue("@PDVIznos", Math.Round((mNovaMPC - amb) * stopa / (100 + stopa), 4))
            ' The packaging part is left out of the taxed amount: with Ambalaza 0.50, a price of
            ' 12.50 at 25 % holds (12.50 − 0.50) × 25 / 125 = 2.40.
            cmd.Parameters.AddWithValue("@Amb", amb)
            cmd.Parameters.AddWithValue("@StaraMPC", mStaraMPC)
            cmd.Parameters.AddWithValue("@NovaMPC", mNovaMPC)
            ' A Nothing EAN is stored as an empty string.
            cmd.Parameters.AddWithValue("@EAN", If(mEAN, ""))
            cmd.ExecuteNonQuery()
            cmd.Transaction.Commit()
            Return mIDZap
        Catch ex As Exception
            ' Rolls back and rethrows, so the caller shows the error, and nudIDZapisnika keeps its
            ' earlier value because the assignment never runs.
            cmd.Transaction.Rollback()
            Throw
        End Try
    End Function

    Private Sub btnZakljuci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZakljuci.Click
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Exit Sub
        End If
        If Not DozvolaOK(131, gUserID, True) Then Exit Sub
        ' A record is closed only when it has a saved header and at least one line in the grid.
        If nudIDZapisnika.Value = 0 Or dgvZapisnik.RowCount = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4103, "Dokument koji ne sadrži stavke nije moguće zaključiti."), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If ZBO_Z(cboMT.SelectedValue) = Nothing Then Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !")) : Exit Sub
        If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(4110, "Zaključenje dokumenta"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        poruka_radim(False, "", "")
        ' The result decides between the log entry and the error box, and the busy message is
        ' hidden in both cases.
        Dim ok As Boolean = ZakljuciZapisnik(CLng(nudIDZapisnika.Value), CLng(cboMT.SelectedValue), dtpDatum.Value, CLng(nudBroj.Value))
        poruka_radim(True, "", "")
        If ok Then
            LOG(cboMT.SelectedValue, 0, "ZAKLJUČEN ZAPISNIK " & nudBroj.Value & "/" & nudGodina.Value)
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !"), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        ' Reloads so that the status and buttons show the record's new state.
        PrikaziZapisnik()
    End Sub

    ''' <summary>
    ''' Deletes the selected line, or the whole open record when no line is selected.
    ''' </summary>
    Private Sub btnBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisi.Click
        ' A record that has not been saved yet has nothing to delete.
        If nudIDZapisnika.Value = 0 Then Exit Sub
        If Not DozvolaOK(130, gUserID, True) Then Exit Sub
        If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(3350, "Brisanje dokumenta"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Dim cmd As New SqlCommand("", myConnection)
        cmd.Parameters.AddWithValue("@ID", CLng(nudIDZapisnika.Value))
        ' A line loaded from the grid deletes just that line. Otherwise all lines are deleted, and
        ' the header only while Zakljuceno=0.
        If txtEAN.Enabled = False Then
            cmd.CommandText = "Delete from ZapisnikS where IDZapisnika=@ID and BrStavke=@RB"
            cmd.Parameters.AddWithValue("@RB", CInt(nudRB.Value))
            cmd.ExecuteNonQuery()
        Else
            cmd.CommandText = "Delete from ZapisnikS where IDZapisnika=@ID; Delete from ZapisnikG where ID=@ID and Zakljuceno=0"
            cmd.ExecuteNonQuery()
        End If
        PrikaziZapisnik()
    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        If nudIDZapisnika.Value = 0 Then Exit Sub
        Try
            ' One row per line, together with its header and MT name; StaraNC and NC fill the
            ' report's old and new cost columns.
            Dim dtStr As DataTable = SelectResult("select ZapisnikG.MT, MT.NazivMT, ZapisnikG.ID as IDDok, ZapisnikG.Datum, ZapisnikG.BrojZapisnika as Broj, ZapisnikS.StaraNC, ZapisnikS.NC as NovaNC, " & _
                                                  " ZapisnikS.StaraMPC, ZapisnikS.NovaMPC, ZapisnikS.Zaliha from ZapisnikG inner join ZapisnikS on ZapisnikG.ID=ZapisnikS.IDZapisnika " & _
                                                  " inner join MT on MT.MT = ZapisnikG.MT where ZapisnikG.ID=" & nudIDZapisnika.Value, Nothing, True)
            Dim rptZapisnik As CrystalDecisions.CrystalReports.Engine.ReportClass
            ' mDrzava 2 picks rptZapisnik2_SLO, which gets no caption parameters here; the other
            ' layout receives its captions in the user's language.
            If mDrzava = 2 Then
                rptZapisnik = New rptZapisnik2_SLO
                rptZapisnik.SetDataSource(dtStr)
            Else
                rptZapisnik = New rptZapisnik2
                rptZapisnik.SetDataSource(dtStr)
                rptZapisnik.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
                rptZapisnik.SetParameterValue("mPeriod", ml_string(417, "Period:"))
                rptZapisnik.SetParameterValue("mDatum", ml_string(445, "Datum"))
                rptZapisnik.SetParameterValue("mBroj", ml_string(443, "Broj"))
                rptZapisnik.SetParameterValue("mZaliha", ml_string(379, "Zaliha"))
                rptZapisnik.SetParameterValue("mStaraNC", ml_string(6790, "Stara NC"))
                rptZapisnik.SetParameterValue("mNovaNC", ml_string(6791, "Nova NC"))
                rptZapisnik.SetParameterValue("mStaraMPC", ml_string(2948, "Stara MPC"))
                rptZapisnik.SetParameterValue("mNovaMPC", ml_string(2949, "Nova MPC"))
                rptZapisnik.SetParameterValue("mRazlikaNC", ml_string(6792, "Razlika NC"))
                rptZapisnik.SetParameterValue("mRazlikaMPC", ml_string(6793, "Razlika MPC"))
                rptZapisnik.SetParameterValue("mUkupno", ml_string(1048, "UKUPNO:"))
                rptZapisnik.SetParameterValue("NaslovDokumenta", ml_string(6829, "ZAPISNIK O PROMJENI CIJENA"))
            End If
            ' The parameters below are common to both layouts, and the viewer is shown only after
            ' all of them are set.
            frmCR.CrystalReportViewer1.ReportSource = rptZapisnik
            rptZapisnik.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rptZapisnik.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rptZapisnik.SetParameterValue("Tel", mTelefon)
            rptZapisnik.SetParameterValue("Fax", mFax)
            rptZapisnik.SetParameterValue("Ziro", mZiro)
            rptZapisnik.SetParameterValue("MB", mMB)
            rptZapisnik.SetParameterValue("OIB", mOIB)
            rptZapisnik.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            rptZapisnik.SetParameterValue("mFax", ml_string(23, "Fax:"))
            ' The labels for bank account, registration number and tax number follow mDrzava, like
            ' the choice of layout.
            If mDrzava = 2 Then
                rptZapisnik.SetParameterValue("mZiro", ml_string(4342, "TRR:"))
                rptZapisnik.SetParameterValue("mMB", ml_string(4853, "MŠ:"))
                rptZapisnik.SetParameterValue("mOIB", ml_string(4343, "DŠ:"))
            Else
                rptZapisnik.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                rptZapisnik.SetParameterValue("mMB", ml_string(3393, "MB:"))
                rptZapisnik.SetParameterValue("mOIB", ml_string(15, "OIB:"))
            End If
            rptZapisnik.SetParameterValue("MT", cboMT.Text)
            rptZapisnik.SetParameterValue("DatumOd", dtpDatum.Value)
            rptZapisnik.SetParameterValue("DatumDo", dtpDatum.Value)
            ' The footer line holds the application version, computer, user and print time.
            rptZapisnik.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
