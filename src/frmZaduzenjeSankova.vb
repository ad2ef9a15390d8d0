' Enters, edits, closes and cancels stock handover documents between the bars of one location: a
' header in ZaduzenjeSankaG and numbered lines in ZaduzenjeSankaS. Loading or changing the MT
' refills both bar lists and starts the next free number. PrikaziZaduzenje then loads the header
' that matches MT, year and number, sets the buttons from its state and loads its lines. nudIDZad
' holds the current header ID, with 0 meaning none is saved yet. The enabled state of txtEAN shows
' whether an existing line is being edited. The caption of btnBrisi chooses between delete and
' storno. Saving goes through SpremiStavku, which creates the header together with the first line.
Imports System.Data.SqlClient

''' <summary>
''' Handover of goods between the bars of one location (ZaduzenjeSankaG/ZaduzenjeSankaS): from the
''' bar or main store in cboOtpremno to the one in cboDopremno (bar 0 is the main store, as in
''' frmStanjePodsankova). Laid out like its twin frmMedjuskladisnicaUgo: the quantity is entered in
''' the article's unit and stored in the base unit (Kolicina = UnesenaKolicina × UdioJMJ); numbers
''' run per location and year. Closing and storno set the state with the date and user.
''' </summary>
Public Class frmZaduzenjeSankova

    ''' <summary>
    ''' Set by PrikaziZaduzenje only when a saved document is loaded; when true it disables saving,
    ''' closing and deleting.
    ''' </summary>
    Dim LockPeriod As Boolean = False

    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub frmZaduzenjeSankova_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' User 99999999 sees every MT; any other user sees only the MTs linked to them in MTOper,
        ' and GROUP BY lists each MT once.
        cboMT.DataSource = SelectResult("Select mt.MT,NazivMT from MT inner join MTOper on mt.mt = mtoper.MT where MTOper.IDOper = " & gUserID & " or " & gUserID & " = 99999999 group by mt.mt, nazivmt order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The default MT comes from a stored user setting, with 0 when none is stored.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        nudGodina.Value = Year(Date.Now)
        nudUdioJMJ.Value = 1
        ' The bars must be filled before btnNovi_Click, because PrikaziZaduzenje selects the
        ' sending and receiving bar by ID.
        NapuniSankove()
        btnNovi_Click(sender, e)
    End Sub

    Private Sub NapuniSankove()
        If Not IsNumeric(cboMT.SelectedValue) Then Exit Sub
        For Each cbo As ComboBox In New ComboBox() {cboOtpremno, cboDopremno}
            ' The main store is added as bar 0; UNION drops duplicates, so it appears once however
            ' many rows Config has.
            cbo.DataSource = SelectResult("SELECT ID,Naziv from Podsankovi where MT=" & cboMT.SelectedValue & " UNION SELECT 0 as ID, 'GLAVNO SKLADIŠTE' as Naziv from Config order by ID", Nothing, True)
            cbo.DisplayMember = "Naziv"
            cbo.ValueMember = "ID"
        Next
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub cboMT_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectionChangeCommitted
        ' A different MT has its own bars and its own numbering, so both are reset.
        NapuniSankove()
        btnNovi_Click(sender, e)
    End Sub

    Private Sub nudBroj_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBroj.Validated, nudGodina.Validated
        ' Typing a number or a year loads that document, or an empty new one if none exists.
        PrikaziZaduzenje()
    End Sub

    Private Sub btnNovi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovi.Click
        If Not IsNumeric(cboMT.SelectedValue) Then Exit Sub
        ' Numbering runs per MT and year: if the highest number is 41, the new document gets 42;
        ' if there is none, it gets 1.
        nudBroj.Value = ZadnjeZaduzenje(CLng(cboMT.SelectedValue), nudGodina.Value) + 1
        PrikaziZaduzenje()
    End Sub

    Friend Shared Function ZadnjeZaduzenje(ByVal mMT As Long, ByVal mGodina As Integer) As Long
        Dim dt As DataTable = SelectResult("Select Max(Broj) as Br from ZaduzenjeSankaG where MT=" & mMT & " and Godina=" & mGodina, Nothing, True)
        ' MAX over no rows gives NULL, which counts as 0 here.
        If dt Is Nothing OrElse dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0)("Br")) Then Return 0
        Return dt.Rows(0)("Br")
    End Function

    Public Sub PrikaziZaduzenje()
        Try
            If Not IsNumeric(cboMT.SelectedValue) Then Exit Sub
            ' The document is found by MT, year and number rather than by ID, so the same number
            ' in another year is a different document.
            Dim dt As DataTable = SelectResult("Select * from ZaduzenjeSankaG where MT=" & cboMT.SelectedValue & " and Godina=" & nudGodina.Value & " and Broj=" & nudBroj.Value, Nothing, True)
            If dt.Rows.Count > 0 Then
                nudIDZad.Value = dt.Rows(0)("ID")
                cboOtpremno.SelectedValue = CLng(dt.Rows(0)("Otpremno"))
                cboDopremno.SelectedValue = CLng(dt.Rows(0)("Dopremno"))
                dtpDatum.Value = dt.Rows(0)("Datum")
                txtNapomena.Text = dt.Rows(0)("Napomena")
                LockPeriod = PostojiLock(dt.Rows(0)("Datum"), CLng(cboMT.SelectedValue))
                ' A closed document can no longer be edited; the button caption changes to STORNO,
                ' and btnBrisi_Click reads that caption to cancel instead of delete.
                If dt.Rows(0)("Zakljuceno") = True Then
                    btnSpremi.Enabled = False
                    btnZakljuci.Enabled = False
                    btnBrisi.Text = ml_string(3335, "STORNO")
                    If dt.Rows(0)("Storno") = True Then
                        btnBrisi.Enabled = False
                        lblStatusDok.Text = ml_string(3336, "DOKUMENT STORNIRAN !")
                    Else
                        btnBrisi.Enabled = True
                        lblStatusDok.Text = ml_string(3337, "DOKUMENT ZAKLJUČEN !")
                    End If
                Else
                    btnSpremi.Enabled = True
                    btnZakljuci.Enabled = True
                    btnBrisi.Text = ml_string(296, "Briši")
                    btnBrisi.Enabled = True
                    lblStatusDok.Text = ml_string(92, "DOKUMENT NIJE ZAKLJUČEN !")
                End If
                ' A locked period overrides every state and adds its notice to the status text.
                If LockPeriod = True Then
                    btnSpremi.Enabled = False
                    btnZakljuci.Enabled = False
                    btnBrisi.Enabled = False
                    lblStatusDok.Text &= ml_string(3338, " PERIOD JE ZAKLJUČAN !")
                End If
            Else
                ' No header exists for this number, so the form becomes a new document with ID 0
                ' and today's date, and keeps the selected bars.
                nudIDZad.Value = 0
                txtNapomena.Text = ""
                dtpDatum.Value = Date.Now
                lblStatusDok.Text = ""
                btnSpremi.Enabled = True
                btnZakljuci.Enabled = True
                btnBrisi.Text = ml_string(296, "Briši")
                btnBrisi.Enabled = True
            End If
            ' With ID 0 no lines match. Kolicina shows the entered quantity and KolicinaJMJ the
            ' quantity in the base unit.
            dgvZaduzenje.DataSource = SelectResult("Select BrStavke, IDArtikla, EAN, NazivArtikla, UnesenaKolicina as Kolicina, UdioJMJ, Kolicina as KolicinaJMJ from ZaduzenjeSankaS where ID=" & nudIDZad.Value & " order by BrStavke", Nothing, True)
            If dgvZaduzenje.RowCount > 0 Then
                nudRB.Value = dgvZaduzenje.Rows(dgvZaduzenje.RowCount - 1).Cells("BrStavke").Value + 1
            Else
                nudRB.Value = 1
            End If
            ' Nothing starts selected, so the entry fields are ready for a new line rather than an
            ' edit.
            dgvZaduzenje.CurrentCell = Nothing
            NovaStavka()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub NovaStavka()
        txtEAN.Text = ""
        ' An enabled txtEAN marks new-line mode; in that mode btnBrisi_Click deletes the whole
        ' document.
        txtEAN.Enabled = True
        lblNazivArtikla.Text = ""
        nudIDArtikla.Value = 0
        nudKolicina.Value = 0
        nudUdioJMJ.Value = 1
    End Sub

    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' A typed code is looked up in the EAN table; an empty field opens the article search
        ' instead.
        If txtEAN.Text <> "" Then
            Dim cmd As New SqlCommand("Select IDArtikla from EAN where EAN=@EAN", myConnection)
            cmd.Parameters.AddWithValue("@EAN", txtEAN.Text)
            Dim o As Object = cmd.ExecuteScalar()
            ' An unknown code leaves the article ID unchanged.
            If o Is Nothing OrElse IsDBNull(o) Then Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!")) : Exit Sub
            nudIDArtikla.Value = o
        Else
            nudIDArtikla.Value = frmFindPLU.FindPLU(9, 999, 999, 0, 999, 999, 999, 0, False, 999, Nothing)
            ' A result of 0 from the search is treated as no article chosen.
            If nudIDArtikla.Value = 0 Then Exit Sub
        End If
        Dim dt As DataTable = SelectResult("Select Naziv from Artikli where ID=" & nudIDArtikla.Value, Nothing, True)
        ' An ID with no article behind it is reset to 0, so btnSpremi refuses the line.
        If dt.Rows.Count = 0 Then nudIDArtikla.Value = 0 : Exit Sub
        lblNazivArtikla.Text = dt.Rows(0)("Naziv")
        nudKolicina.Select()
    End Sub

    Private Sub dgvZaduzenje_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvZaduzenje.Click
        If dgvZaduzenje.SelectedRows.Count = 0 Then Exit Sub
        With dgvZaduzenje.SelectedRows(0)
            ' Keeping the line's BrStavke means a save rewrites this line, because SpremiStavku
            ' deletes and re-inserts by line number.
            nudRB.Value = .Cells("BrStavke").Value
            nudIDArtikla.Value = .Cells("IDArtikla").Value
            txtEAN.Text = .Cells("EAN").Value
            lblNazivArtikla.Text = .Cells("NazivArtikla").Value
            nudKolicina.Value = .Cells("Kolicina").Value
            nudUdioJMJ.Value = .Cells("UdioJMJ").Value
        End With
        ' A disabled txtEAN marks edit mode: the article stays fixed, and delete removes only this
        ' line.
        txtEAN.Enabled = False
    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Exit Sub
        End If
        ' Creating a document needs permission 341; changing an existing one needs 342.
        If nudIDZad.Value = 0 Then
            If Not DozvolaOK(341, gUserID, True) Then Exit Sub
        Else
            If Not DozvolaOK(342, gUserID, True) Then Exit Sub
        End If
        If Not IsNumeric(cboOtpremno.SelectedValue) Or Not IsNumeric(cboDopremno.SelectedValue) Then Exit Sub
        ' The sending and the receiving place must differ.
        If cboOtpremno.SelectedValue = cboDopremno.SelectedValue Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4541, "Otpremno i dopremno mjesto troška ne mogu biti isti."), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If nudIDArtikla.Value = 0 Then Poruka(ml_string(3342, "ODABERITE ARTIKL")) : txtEAN.Focus() : Exit Sub
        ' A zero quantity or a zero unit factor would store a base quantity of 0, so both are
        ' refused.
        If nudKolicina.Value = 0 Or nudUdioJMJ.Value = 0 Then Poruka(ml_string(446, "Količina")) : nudKolicina.Focus() : Exit Sub
        ' When ZBO_Z returns Nothing for the MT, the save is refused as the fiscal day is not
        ' open.
        If ZBO_Z(cboMT.SelectedValue) = Nothing Then Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !")) : Exit Sub
        Try
            Dim broj As Long = nudBroj.Value
            ' broj is passed ByRef. For a new document SpremiStavku takes a fresh number, so if 42
            ' was taken in the meantime the document gets 43.
            nudIDZad.Value = SpremiStavku(CLng(nudIDZad.Value), CLng(cboMT.SelectedValue), CInt(cboOtpremno.SelectedValue), CInt(cboDopremno.SelectedValue), nudGodina.Value, broj, dtpDatum.Value, txtNapomena.Text, _
                                          CInt(nudRB.Value), CLng(nudIDArtikla.Value), txtEAN.Text, lblNazivArtikla.Text, nudKolicina.Value, nudUdioJMJ.Value)
            ' The number actually used is written back, so PrikaziZaduzenje finds the document
            ' that was just saved.
            nudBroj.Value = broj
            PrikaziZaduzenje()
            txtEAN.Select()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbNewLine & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Saves one line, creating the header first when mIDZad is 0 (mBroj then comes back as the new
    ''' number); an existing line number is rewritten. Returns the document's ID.
    ''' </summary>
    Friend Shared Function SpremiStavku(ByVal mIDZad As Long, ByVal mMT As Long, ByVal mOtpremno As Integer, ByVal mDopremno As Integer, ByVal mGodina As Integer, ByRef mBroj As Long, ByVal mDatum As Date, ByVal mNapomena As String, _
                                        ByVal mRB As Integer, ByVal mIDArtikla As Long, ByVal mEAN As String, ByVal mNaziv As String, ByVal mKolicina As Decimal, ByVal mUdioJMJ As Decimal) As Long
        ' The number is taken as the highest existing number plus one, just before the header is
        ' inserted.
        If mIDZad = 0 Then mBroj = ZadnjeZaduzenje(mMT, mGodina) + 1
        Dim cmd As New SqlCommand("", myConnection)
        ' The header and the line commit or roll back together; a failed first line leaves no
        ' empty header behind. The exception is rethrown to the caller.
        cmd.Transaction = myConnection.BeginTransaction()
        Try
            If mIDZad = 0 Then
                cmd.CommandText = "INSERT INTO ZaduzenjeSankaG (MT, Otpremno, Dopremno, Godina, Broj, Datum, Napomena, UserOrg, Zakljuceno, Storno, SmartCommStatus) " & _
                                  " VALUES (@MT, @Otpremno, @Dopremno, @Godina, @Broj, @Datum, @Napomena, @User, 0, 0, 0); SELECT SCOPE_IDENTITY()"
                cmd.Parameters.AddWithValue("@MT", mMT)
                cmd.Parameters.AddWithValue("@Otpremno", mOtpremno)
                cmd.Parameters.AddWithValue("@Dopremno", mDopremno)
                cmd.Parameters.AddWithValue("@Godina", mGodina)
                cmd.Parameters.AddWithValue("@Broj", mBroj)
                cmd.Parameters.AddWithValue("@Datum", mDatum)
                cmd.Parameters.AddWithValue("@Napomena", If(mNapomena, ""))
                cmd.Parameters.AddWithValue("@User", If(My.User.Name, ""))
                ' SCOPE_IDENTITY returns the new header's ID, which the line then uses.
                mIDZad = CLng(cmd.ExecuteScalar())
            End If
            ' The line statement reuses the command with its own parameter set.
            cmd.Parameters.Clear()
            ' Delete-then-insert on (ID, BrStavke) replaces an edited line; for a new line number
            ' the delete removes nothing.
            cmd.CommandText = "DELETE FROM ZaduzenjeSankaS WHERE ID=@ID AND BrStavke=@RB; " & _
                              "INSERT INTO ZaduzenjeSankaS (ID, BrStavke, IDArtikla, EAN, NazivArtikla, UnesenaKolicina, Kolicina, UdioJMJ, Ambalaza) " & _
                              " VALUES (@ID, @RB, @IDArtikla, @EAN, @Naziv, @Kol, @KolJMJ, @Udio, (Select isnull(Ambalaza,0) from Artikli where ID=@IDArtikla))"
            cmd.Parameters.AddWithValue("@ID", mIDZad)
            cmd.Parameters.AddWithValue("@RB", mRB)
            cmd.Parameters.AddWithValue("@IDArtikla", mIDArtikla)
            cmd.Parameters.AddWithValue("@EAN", If(mEAN, ""))
            ' The article name is cut to 100 characters.
            cmd.Parameters.AddWithValue("@Naziv", Strings.Left(If(mNaziv, ""), 100))
            cmd.Parameters.AddWithValue("@Kol", mKolicina)
            ' The stored Kolicina is in the base unit: 2 packs with a factor of 6 gives 12.
            cmd.Parameters.AddWithValue("@KolJMJ", mKolicina * mUdioJMJ)
            cmd.Parameters.AddWithValue("@Udio", mUdioJMJ)
            cmd.ExecuteNonQuery()
            cmd.Transaction.Commit()
            Return mIDZad
        Catch ex As Exception
            cmd.Transaction.Rollback()
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Closes (or, with mStorno, cancels) the document: the state, the document date as the
    ''' booking date, the real time and the user.
    ''' </summary>
    Friend Shared Sub ZakljuciZaduzenje(ByVal mIDZad As Long, ByVal mStorno As Boolean)
        Dim cmd As New SqlCommand("", myConnection)
        If mStorno Then
            ' Only a closed document can be cancelled, and it stays marked closed; on any other
            ' state the UPDATE changes nothing and raises no error.
            cmd.CommandText = "UPDATE ZaduzenjeSankaG SET Storno=1, DatumStorno=@Sada, RealDatumStorno=@Sada, UserStorno=@User, SmartCommStatus=1 WHERE ID=@ID AND Zakljuceno=1"
        Else
            ' The Zakljuceno=0 condition makes a second close do nothing.
            cmd.CommandText = "UPDATE ZaduzenjeSankaG SET Zakljuceno=1, DatumZaklj=Datum, RealDatumZaklj=@Sada, UserZaklj=@User, SmartCommStatus=1 WHERE ID=@ID AND Zakljuceno=0"
        End If
        ' Both storno dates take this same timestamp.
        cmd.Parameters.AddWithValue("@Sada", Date.Now)
        cmd.Parameters.AddWithValue("@User", If(My.User.Name, ""))
        cmd.Parameters.AddWithValue("@ID", mIDZad)
        cmd.ExecuteNonQuery()
    End Sub

    Private Sub btnZakljuci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZakljuci.Click
        If Not DozvolaOK(343, gUserID, True) Then Exit Sub
        ' A document with no saved header or no lines cannot be closed.
        If nudIDZad.Value = 0 Or dgvZaduzenje.RowCount = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4103, "Dokument koji ne sadrži stavke nije moguće zaključiti."), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If ZBO_Z(cboMT.SelectedValue) = Nothing Then Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !")) : Exit Sub
        If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(4110, "Zaključenje dokumenta"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        ZakljuciZaduzenje(CLng(nudIDZad.Value), False)
        ' The log entry records the document as number/year; the reload then switches the form to
        ' its closed state.
        LOG(cboMT.SelectedValue, 0, "ZAKLJUČENO ZADUŽENJE ŠANKA " & nudBroj.Value & "/" & nudGodina.Value)
        PrikaziZaduzenje()
    End Sub

    ''' <summary>
    ''' An open document loses the selected line, or everything when none is selected; a closed one
    ''' is cancelled.
    ''' </summary>
    Private Sub btnBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisi.Click
        ' There is nothing saved yet to delete or cancel.
        If nudIDZad.Value = 0 Then Exit Sub
        ' The mode comes from the caption that PrikaziZaduzenje set from the document's state.
        If btnBrisi.Text = ml_string(296, "Briši") Then
            If Not DozvolaOK(342, gUserID, True) Then Exit Sub
            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(3350, "Brisanje dokumenta"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            Dim cmd As New SqlCommand("", myConnection)
            cmd.Parameters.AddWithValue("@ID", CLng(nudIDZad.Value))
            ' With a line picked, only that line is removed. Otherwise all lines are removed, and
            ' the header too, but only while it is still open.
            If txtEAN.Enabled = False Then
                cmd.CommandText = "Delete from ZaduzenjeSankaS where ID=@ID and BrStavke=@RB"
                cmd.Parameters.AddWithValue("@RB", CInt(nudRB.Value))
            Else
                cmd.CommandText = "Delete from ZaduzenjeSankaS where ID=@ID; Delete from ZaduzenjeSankaG where ID=@ID and Zakljuceno=0"
            End If
            cmd.ExecuteNonQuery()
        Else
            ' Cancelling a closed document needs its own permission, 344.
            If Not DozvolaOK(344, gUserID, True) Then Exit Sub
            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(3335, "STORNO"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            ZakljuciZaduzenje(CLng(nudIDZad.Value), True)
            LOG(cboMT.SelectedValue, 0, "STORNIRANO ZADUŽENJE ŠANKA " & nudBroj.Value & "/" & nudGodina.Value)
        End If
        ' After the whole document is deleted, no header has this number, so the form shows a new
        ' empty document with the same number.
        PrikaziZaduzenje()
    End Sub

End Class
