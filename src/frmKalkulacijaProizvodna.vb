' Keeps production calculations, each identified by location, year, number and storage type, and
' lets one line at a time be added, changed or removed. PrikaziKalkulaciju loads the header and
' lines for the chosen key and enables the buttons from the header's Zakljuceno and Storno flags
' and from the period lock. An article is picked by code or by search, Izracunaj shows its VPC and
' MPC through Cijene, and btnSpremi passes the line to SpremiStavku, which creates the header with
' the first line inside the same transaction. Numbers run per location, year and storage type as
' the highest existing number plus one.
Imports System.Data.SqlClient

''' <summary>
''' Production calculation: the selling prices of the location's own products (KalkulacijeProizvG
''' and KalkulacijeProizvS). Each line takes the product's NC, margin % and cost; the margin, VPC,
''' tax and MPC follow from them (VPC = NC + margin + cost, MPC = VPC + tax + packaging). chkUgo
''' chooses the catering ('U') or retail ('T') storage, the main window sets it. Closing and
''' storno go through ZakljuciProizvodnuKalkulaciju; the processing forms, invoices and offers read
''' the closed calculations.
''' </summary>
Public Class frmKalkulacijaProizvodna

    ''' <summary>
    ''' Set by PrikaziKalkulaciju from PostojiLock for the loaded calculation's date and location;
    ''' while true, save, close and delete stay disabled whatever the document's status.
    ''' </summary>
    Dim LockPeriod As Boolean = False

    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    ''' <summary>
    ''' Part of the calculation's key: numbering, loading and new headers all filter by it, so 'U'
    ''' and 'T' calculations have separate number series.
    ''' </summary>
    Private ReadOnly Property VrstaSkladista As String
        Get
            Return IIf(chkUgo.Checked, "U", "T")
        End Get
    End Property

    Private Sub frmKalkulacijaProizvodna_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The storage type set from outside stays fixed while the form is open, since the user
        ' cannot toggle chkUgo here.
        chkUgo.Enabled = False
        ' Only locations linked to the user in MTOper are listed, or all of them when gUserID
        ' equals 99999999; the GROUP BY removes repeats when a location has several MTOper rows.
        cboMT.DataSource = SelectResult("Select mt.MT,NazivMT from MT inner join MTOper on mt.mt = mtoper.MT where MTOper.IDOper = " & gUserID & " or " & gUserID & " = 99999999 group by mt.mt, nazivmt order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        nudGodina.Value = Year(Date.Now)
        ' The form opens on the next free number for the default location, i.e. on an empty
        ' calculation.
        btnNovi_Click(sender, e)
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub cboMT_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectionChangeCommitted
        btnNovi_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Leaving the number or year field loads that calculation, or an empty form with ID 0 when
    ''' none exists.
    ''' </summary>
    Private Sub nudBroj_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBroj.Validated, nudGodina.Validated
        PrikaziKalkulaciju()
    End Sub

    Private Sub btnNovi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovi.Click
        If Not IsNumeric(cboMT.SelectedValue) Then Exit Sub
        ' Next free number: with numbers 1 to 14 already used this gives 15; with none for this
        ' location, year and storage type it gives 1.
        nudBroj.Value = ZadnjaKalkulacija(CLng(cboMT.SelectedValue), nudGodina.Value, VrstaSkladista) + 1
        PrikaziKalkulaciju()
    End Sub

    Friend Shared Function ZadnjaKalkulacija(ByVal mMT As Long, ByVal mGodina As Integer, ByVal mVrstaSkladista As String) As Long
        Dim dt As DataTable = SelectResult("Select Max(Broj) as Br from KalkulacijeProizvG where MT=" & mMT & " and Godina=" & mGodina & " and VrstaSkladista='" & mVrstaSkladista & "'", Nothing, True)
        ' MAX over no rows gives one row holding NULL, which is read as 0 so the first number
        ' becomes 1.
        If dt Is Nothing OrElse dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0)("Br")) Then Return 0
        Return dt.Rows(0)("Br")
    End Function

    Public Sub PrikaziKalkulaciju()
        Try
            If Not IsNumeric(cboMT.SelectedValue) Then Exit Sub
            Dim dt As DataTable = SelectResult("Select * from KalkulacijeProizvG where MT=" & cboMT.SelectedValue & " and Godina=" & nudGodina.Value & " and Broj=" & nudBroj.Value & " and VrstaSkladista='" & VrstaSkladista & "'", Nothing, True)
            If dt.Rows.Count > 0 Then
                nudIDKalk.Value = dt.Rows(0)("ID")
                dtpDatum.Value = dt.Rows(0)("Datum")
                txtNapomena.Text = dt.Rows(0)("Napomena")
                LockPeriod = PostojiLock(dt.Rows(0)("Datum"), CLng(cboMT.SelectedValue))
                ' A closed calculation cannot be saved or closed again; the delete button turns
                ' into storno, and is disabled once the calculation is cancelled.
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
                ' Applied after the status so a locked period overrides it, and its text is
                ' appended to the status label.
                If LockPeriod = True Then
                    btnSpremi.Enabled = False
                    btnZakljuci.Enabled = False
                    btnBrisi.Enabled = False
                    lblStatusDok.Text &= ml_string(3338, " PERIOD JE ZAKLJUČAN !")
                End If
            Else
                ' No header for this key: ID 0 tells the next save to create one, and the fields
                ' and buttons are reset for a new calculation.
                nudIDKalk.Value = 0
                txtNapomena.Text = ""
                dtpDatum.Value = Date.Now
                lblStatusDok.Text = ""
                btnSpremi.Enabled = True
                btnZakljuci.Enabled = True
                btnBrisi.Text = ml_string(296, "Briši")
                btnBrisi.Enabled = True
            End If
            ' Lines are ordered by BrStavke, which the next-number step below relies on; the
            ' article name comes from the join with Artikli.
            dgvKalk.DataSource = SelectResult("Select KalkulacijeProizvS.BrStavke, KalkulacijeProizvS.IDArtikla, KalkulacijeProizvS.EAN as Sifra, Artikli.Naziv as NazivArtikla, KalkulacijeProizvS.NC, " & _
                                              " KalkulacijeProizvS.MarzaP, KalkulacijeProizvS.MarzaKn, KalkulacijeProizvS.Trosak, KalkulacijeProizvS.VPCInterna, KalkulacijeProizvS.VPC, KalkulacijeProizvS.PDVStopa, " & _
                                              " KalkulacijeProizvS.PDVKn, KalkulacijeProizvS.Ambalaza, KalkulacijeProizvS.MPC from KalkulacijeProizvS inner join Artikli on Artikli.ID = KalkulacijeProizvS.IDArtikla " & _
                                              " where KalkulacijeProizvS.ID=" & nudIDKalk.Value & " order by KalkulacijeProizvS.BrStavke", Nothing, True)
            If dgvKalk.RowCount > 0 Then
                nudRB.Value = dgvKalk.Rows(dgvKalk.RowCount - 1).Cells("BrStavke").Value + 1
            Else
                nudRB.Value = 1
            End If
            dgvKalk.CurrentCell = Nothing
            NovaStavka()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub NovaStavka()
        ' Re-enabling txtEAN marks that a new line is being entered; btnBrisi_Click reads a
        ' disabled txtEAN as deleting only the picked line.
        txtEAN.Text = ""
        txtEAN.Enabled = True
        lblNazivArtikla.Text = ""
        ' Cleared before NC, margin and cost, so the ValueChanged events they raise end early in
        ' Izracunaj without a price lookup.
        nudIDArtikla.Value = 0
        nudNC.Value = 0
        nudMarzaP.Value = 0
        nudTrosak.Value = 0
        nudVPCInterna.Value = 0
        nudVPC.Value = 0
        nudMPC.Value = 0
    End Sub

    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' A typed code is looked up in EAN; an empty field opens the article search instead, whose
        ' result 0 means nothing was chosen.
        If txtEAN.Text <> "" Then
            Dim cmd As New SqlCommand("Select IDArtikla from EAN where EAN=@EAN", myConnection)
            cmd.Parameters.AddWithValue("@EAN", txtEAN.Text)
            Dim o As Object = cmd.ExecuteScalar()
            If o Is Nothing OrElse IsDBNull(o) Then Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!")) : Exit Sub
            nudIDArtikla.Value = o
        Else
            nudIDArtikla.Value = frmFindPLU.FindPLU(9, 999, 999, 0, 999, 999, 999, 0, False, 999, Nothing)
            If nudIDArtikla.Value = 0 Then Exit Sub
        End If
        Dim dt As DataTable = SelectResult("Select Naziv from Artikli where ID=" & nudIDArtikla.Value, Nothing, True)
        ' The article must still exist in Artikli; its name is shown and the cursor moves to NC.
        If dt.Rows.Count = 0 Then nudIDArtikla.Value = 0 : Exit Sub
        lblNazivArtikla.Text = dt.Rows(0)("Naziv")
        nudNC.Select()
    End Sub

    Private Sub Izracunaj(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudNC.ValueChanged, nudMarzaP.ValueChanged, nudTrosak.ValueChanged
        If nudIDArtikla.Value = 0 Then Exit Sub
        Dim c As Decimal() = Cijene(CLng(nudIDArtikla.Value), nudNC.Value, nudMarzaP.Value, nudTrosak.Value)
        ' Only VPC and MPC are displayed; the margin and tax amounts are computed again when the
        ' line is saved.
        nudVPC.Value = c(1)
        nudMPC.Value = c(3)
    End Sub

    ''' <summary>
    ''' {MarzaKn, VPC, PDVKn, MPC} of a line. Example: NC 10.00, margin 20 %, cost 1.00 and VAT 25 %
    ''' give margin 2.00, VPC 13.00, tax 3.25 and MPC 16.25 (plus packaging).
    ''' </summary>
    Friend Shared Function Cijene(ByVal mIDArtikla As Long, ByVal mNC As Decimal, ByVal mMarzaP As Decimal, ByVal mTrosak As Decimal) As Decimal()
        ' An article without a tax rate gets 0 % through the ISNULL, and a missing article or NULL
        ' packaging leaves 0.
        Dim stopa As Decimal = 0, amb As Decimal = 0
        Dim dt As DataTable = SelectResult("Select isnull(PoreziPDV.Stopa,0) as Stopa, Artikli.Ambalaza from Artikli left join PoreziPDV on PoreziPDV.ID = Artikli.Porez where Artikli.ID=" & mIDArtikla, Nothing, True)
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            stopa = dt.Rows(0)("Stopa")
            If Not IsDBNull(dt.Rows(0)("Ambalaza")) Then amb = dt.Rows(0)("Ambalaza")
        End If
        ' Margin and tax keep 5 decimals, VPC and MPC 2, and Math.Round on Decimal rounds
        ' midpoints to even. Example: NC 3.33, margin 15 %, no cost and VAT 13 % give margin
        ' 0.4995, VPC 3.8295 rounded to 3.83, tax 0.4979 and MPC 4.3279 rounded to 4.33.
        Dim marza As Decimal = Math.Round(mNC * mMarzaP / 100, 5)
        Dim vpc As Decimal = Math.Round(mNC + marza + mTrosak, 2)
        Dim pdv As Decimal = Math.Round(vpc * stopa / 100, 5)
        Return New Decimal() {marza, vpc, pdv, Math.Round(vpc + pdv + amb, 2)}
    End Function

    ''' <summary>
    ''' Picking a grid row loads it for editing: saving writes over the same BrStavke, and disabling
    ''' txtEAN keeps the article fixed and limits delete to this line.
    ''' </summary>
    Private Sub dgvKalk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvKalk.Click
        If dgvKalk.SelectedRows.Count = 0 Then Exit Sub
        With dgvKalk.SelectedRows(0)
            nudRB.Value = .Cells("BrStavke").Value
            txtEAN.Text = .Cells("Sifra").Value
            lblNazivArtikla.Text = .Cells("NazivArtikla").Value
            ' Set before NC, margin and cost so that changes in them run Izracunaj, which
            ' recalculates VPC and MPC from the article's current tax and packaging rather than
            ' showing the stored values.
            nudIDArtikla.Value = .Cells("IDArtikla").Value
            nudNC.Value = .Cells("NC").Value
            nudMarzaP.Value = .Cells("MarzaP").Value
            nudTrosak.Value = .Cells("Trosak").Value
            nudVPCInterna.Value = .Cells("VPCInterna").Value
        End With
        txtEAN.Enabled = False
    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        ' Checks run in order: the database may hold this document, the user has the create or
        ' edit right, an article is chosen, NC is positive and the fiscal day is open.
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Exit Sub
        End If
        If nudIDKalk.Value = 0 Then
            If Not DozvolaOK(396, gUserID, True) Then Exit Sub
        Else
            If Not DozvolaOK(397, gUserID, True) Then Exit Sub
        End If
        If nudIDArtikla.Value = 0 Then Poruka(ml_string(3342, "ODABERITE ARTIKL")) : txtEAN.Focus() : Exit Sub
        If nudNC.Value <= 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Unesite nabavnu cijenu.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            nudNC.Focus()
            Exit Sub
        End If
        If ZBO_Z(cboMT.SelectedValue) = Nothing Then Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !")) : Exit Sub
        Try
            ' broj goes in ByRef: for a new calculation SpremiStavku replaces it with the number
            ' it assigned, which then shows in nudBroj.
            Dim broj As Long = nudBroj.Value
            nudIDKalk.Value = SpremiStavku(CLng(nudIDKalk.Value), CLng(cboMT.SelectedValue), nudGodina.Value, broj, VrstaSkladista, dtpDatum.Value, txtNapomena.Text, ZBO_Z(cboMT.SelectedValue), _
                                           CInt(nudRB.Value), CLng(nudIDArtikla.Value), txtEAN.Text, nudNC.Value, nudMarzaP.Value, nudTrosak.Value, nudVPCInterna.Value)
            nudBroj.Value = broj
            PrikaziKalkulaciju()
            txtEAN.Select()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbNewLine & ex.Message, ml_string(4259, "PROIZVODNA KALKULACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Saves one line, creating the header first when mIDKalk is 0 (mBroj then comes back as the
    ''' new number). VPCInterna 0 takes the VPC. Returns the calculation's ID.
    ''' </summary>
    Friend Shared Function SpremiStavku(ByVal mIDKalk As Long, ByVal mMT As Long, ByVal mGodina As Integer, ByRef mBroj As Long, ByVal mVrstaSkladista As String, ByVal mDatum As Date, ByVal mNapomena As String, ByVal mZ As Integer, _
                                        ByVal mRB As Integer, ByVal mIDArtikla As Long, ByVal mEAN As String, ByVal mNC As Decimal, ByVal mMarzaP As Decimal, ByVal mTrosak As Decimal, ByVal mVPCInterna As Decimal) As Long
        ' Prices and article data are read before the transaction starts; art.Rows(0) supplies the
        ' tax ID, rate and packaging stored with the line.
        Dim c As Decimal() = Cijene(mIDArtikla, mNC, mMarzaP, mTrosak)
        Dim art As DataTable = SelectResult("Select Artikli.Porez, isnull(PoreziPDV.Stopa,0) as Stopa, Artikli.Ambalaza from Artikli left join PoreziPDV on PoreziPDV.ID = Artikli.Porez where Artikli.ID=" & mIDArtikla, Nothing, True)
        ' The number is taken as the current maximum plus one before the header insert, outside
        ' the transaction below.
        If mIDKalk = 0 Then mBroj = ZadnjaKalkulacija(mMT, mGodina, mVrstaSkladista) + 1
        Dim cmd As New SqlCommand("", myConnection)
        ' Header and line are written in one transaction on the shared connection: any error rolls
        ' both back and is rethrown, so the caller shows it and nudIDKalk and nudBroj keep their
        ' old values.
        cmd.Transaction = myConnection.BeginTransaction()
        Try
            If mIDKalk = 0 Then
                ' A new header starts open and not cancelled, with both export flags 0, and
                ' records My.User.Name and the current time.
                cmd.CommandText = "INSERT INTO KalkulacijeProizvG (Datum, MT, Broj, Godina, Zakljuceno, Storno, VrstaSkladista, Napomena, UserOrg, DatumOrg, Z, ExportZaklj, ExportStorno) " & _
                                  " VALUES (@Datum, @MT, @Broj, @Godina, 0, 0, @VS, @Napomena, @User, @DatumOrg, @Z, 0, 0); SELECT SCOPE_IDENTITY()"
                cmd.Parameters.AddWithValue("@Datum", mDatum)
                cmd.Parameters.AddWithValue("@MT", mMT)
                cmd.Parameters.AddWithValue("@Broj", mBroj)
                cmd.Parameters.AddWithValue("@Godina", mGodina)
                cmd.Parameters.AddWithValue("@VS", mVrstaSkladista)
                cmd.Parameters.AddWithValue("@Napomena", If(mNapomena, ""))
                cmd.Parameters.AddWithValue("@User", If(My.User.Name, ""))
                cmd.Parameters.AddWithValue("@DatumOrg", Date.Now)
                cmd.Parameters.AddWithValue("@Z", mZ)
                mIDKalk = CLng(cmd.ExecuteScalar())
            End If
            ' The same command is reused, so the header's parameters are cleared before the line's
            ' are added.
            cmd.Parameters.Clear()
            cmd.CommandText = "DELETE FROM KalkulacijeProizvS WHERE ID=@ID AND BrStavke=@RB; " & _
                              "INSERT INTO KalkulacijeProizvS (ID, BrStavke, IDArtikla, NC, MarzaP, MarzaKn, VPCInterna, VPC, PDVID, PDVStopa, PDVKn, Ambalaza, Trosak, EAN, MPC) " & _
                              " VALUES (@ID, @RB, @IDArtikla, @NC, @MarzaP, @MarzaKn, @VPCInterna, @VPC, @PDVID, @PDVStopa, @PDVKn, @Amb, @Trosak, @EAN, @MPC)"
            cmd.Parameters.AddWithValue("@ID", mIDKalk)
            cmd.Parameters.AddWithValue("@RB", mRB)
            cmd.Parameters.AddWithValue("@IDArtikla", mIDArtikla)
            cmd.Parameters.AddWithValue("@NC", mNC)
            cmd.Parameters.AddWithValue("@MarzaP", mMarzaP)
            cmd.Parameters.AddWithValue("@MarzaKn", c(0))
            cmd.Parameters.AddWithValue("@VPCInterna", IIf(mVPCInterna = 0, c(1), mVPCInterna))
            cmd.Parameters.AddWithValue("@VPC", c(1))
            ' Tax ID, rate and packaging are stored with the line, so later changes to the article
            ' or the rate do not alter saved lines.
            cmd.Parameters.AddWithValue("@PDVID", art.Rows(0)("Porez"))
            cmd.Parameters.AddWithValue("@PDVStopa", art.Rows(0)("Stopa"))
            cmd.Parameters.AddWithValue("@PDVKn", c(2))
            cmd.Parameters.AddWithValue("@Amb", If(IsDBNull(art.Rows(0)("Ambalaza")), 0D, art.Rows(0)("Ambalaza")))
            cmd.Parameters.AddWithValue("@Trosak", mTrosak)
            cmd.Parameters.AddWithValue("@EAN", If(mEAN, ""))
            cmd.Parameters.AddWithValue("@MPC", c(3))
            cmd.ExecuteNonQuery()
            cmd.Transaction.Commit()
            Return mIDKalk
        Catch ex As Exception
            cmd.Transaction.Rollback()
            Throw
        End Try
    End Function

    Private Sub btnZakljuci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZakljuci.Click
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Exit Sub
        End If
        If Not DozvolaOK(398, gUserID, True) Then Exit Sub
        ' Closing needs a saved header with at least one line shown in the grid.
        If nudIDKalk.Value = 0 Or dgvKalk.RowCount = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4103, "Dokument koji ne sadrži stavke nije moguće zaključiti."), ml_string(4259, "PROIZVODNA KALKULACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If ZBO_Z(cboMT.SelectedValue) = Nothing Then Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !")) : Exit Sub
        If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(4110, "Zaključenje dokumenta"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        ' Closing itself is done by ZakljuciProizvodnuKalkulaciju with storno False; only a
        ' successful close is logged, and the form is reloaded either way to show the new status.
        If ZakljuciProizvodnuKalkulaciju(CLng(nudIDKalk.Value), False, CLng(cboMT.SelectedValue)) Then
            LOG(cboMT.SelectedValue, 0, "ZAKLJUČENA PROIZVODNA KALKULACIJA " & nudBroj.Value & "/" & nudGodina.Value)
        End If
        PrikaziKalkulaciju()
    End Sub

    ''' <summary>
    ''' An open calculation is deleted, a closed one cancelled (storno).
    ''' </summary>
    Private Sub btnBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisi.Click
        If nudIDKalk.Value = 0 Then Exit Sub
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Exit Sub
        End If
        ' The caption set by PrikaziKalkulaciju chooses the action: Briši for an open calculation,
        ' the storno caption for a closed one.
        If btnBrisi.Text = ml_string(296, "Briši") Then
            If Not DozvolaOK(397, gUserID, True) Then Exit Sub
            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(3350, "Brisanje dokumenta"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            Dim cmd As New SqlCommand("", myConnection)
            cmd.Parameters.AddWithValue("@ID", CLng(nudIDKalk.Value))
            ' A disabled txtEAN means a line was picked in the grid, so only that line goes;
            ' otherwise all lines go, and the header too, but only while it is still open.
            If txtEAN.Enabled = False Then
                cmd.CommandText = "Delete from KalkulacijeProizvS where ID=@ID and BrStavke=@RB"
                cmd.Parameters.AddWithValue("@RB", CInt(nudRB.Value))
            Else
                cmd.CommandText = "Delete from KalkulacijeProizvS where ID=@ID; Delete from KalkulacijeProizvG where ID=@ID and Zakljuceno=0"
            End If
            cmd.ExecuteNonQuery()
        Else
            If Not DozvolaOK(399, gUserID, True) Then Exit Sub
            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(3335, "STORNO"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            ' Storno reuses the closing routine with storno True and needs its own right; only a
            ' successful storno is logged.
            If ZakljuciProizvodnuKalkulaciju(CLng(nudIDKalk.Value), True, CLng(cboMT.SelectedValue)) Then
                LOG(cboMT.SelectedValue, 0, "STORNIRANA PROIZVODNA KALKULACIJA " & nudBroj.Value & "/" & nudGodina.Value)
            End If
        End If
        ' Reloading shows the result; after deleting the whole calculation the same number comes
        ' up empty with ID 0.
        PrikaziKalkulaciju()
    End Sub

End Class
