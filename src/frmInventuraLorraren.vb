' Counts a stocktake for one MT, year and number: the screen looks up or creates the InventuraG
' header, and each article scanned by EAN or picked from the article search is added to InventuraS
' through SpremiStavku, which builds the header on the first save. PrikaziInventuru is the one
' refresh point; it reloads header, lines and button state after every save, close, delete or
' change of MT, year or number. Closing marks the header for sending, and printing reads the saved
' lines, so unsaved input never reaches the report.
Imports System.Data.SqlClient

''' <summary>
''' Stocktake entry for the one customer whose OIB the main window checks: a catering stocktake
''' counted straight into InventuraG/InventuraS (VrstaSkladista 'U', VrstaInventure 1) without a
''' preparation, article by article with the counted quantity only. Once closed it stays with
''' LorrarenStatus 0 until frmPristigliPodaciLorraren sends it. Printed on rptInventuraLorraren.
''' </summary>
Public Class frmInventuraLorraren

    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub frmInventuraLorraren_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The default MT comes from the same registry setting used elsewhere, read with Val so a
        ' missing value gives 0.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        nudGodina.Value = Year(Date.Now)
        ' Going through btnNovi_Click makes the form open on the next free number, so it starts on
        ' an empty, unsaved stocktake.
        btnNovi_Click(sender, e)
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub cboMT_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectionChangeCommitted
        btnNovi_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Both the number and the year reload the screen when left, so typing an existing number opens
    ''' that stocktake.
    ''' </summary>
    Private Sub nudBroj_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBroj.Validated, nudGodina.Validated
        PrikaziInventuru()
    End Sub

    Private Sub btnNovi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovi.Click
        If Not IsNumeric(cboMT.SelectedValue) Then Exit Sub
        ' The next number follows the highest one for this MT and year, e.g. highest 4 gives 5,
        ' and none gives 1; such a number has no header yet, so PrikaziInventuru shows a blank
        ' document with ID 0.
        nudBroj.Value = ZadnjaInventura(CLng(cboMT.SelectedValue), nudGodina.Value) + 1
        PrikaziInventuru()
    End Sub

    ''' <summary>
    ''' Only catering stocktakes of kind 1 are counted, so other stocktake kinds with the same
    ''' numbers do not move this sequence; an empty table or a NULL maximum returns 0.
    ''' </summary>
    Friend Shared Function ZadnjaInventura(ByVal mMT As Long, ByVal mGodina As Integer) As Long
        Dim dt As DataTable = SelectResult("Select Max(BrInventure) as Broj from InventuraG where MT=" & mMT & " and Godina=" & mGodina & " and VrstaSkladista = 'U' and VrstaInventure=1", Nothing, True)
        If dt Is Nothing OrElse dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0)("Broj")) Then Return 0
        Return dt.Rows(0)("Broj")
    End Function

    Public Sub PrikaziInventuru()
        Try
            If Not IsNumeric(cboMT.SelectedValue) Then Exit Sub
            Dim dt As DataTable = SelectResult("Select * from InventuraG where MT=" & cboMT.SelectedValue & " and Godina=" & nudGodina.Value & " and BrInventure=" & nudBroj.Value & " and VrstaSkladista='U' and VrstaInventure=1", Nothing, True)
            If dt.Rows.Count > 0 Then
                nudIDInv.Value = dt.Rows(0)("ID")
                dtpDatum.Value = dt.Rows(0)("Datum")
                txtNapomena.Text = dt.Rows(0)("Napomena")
                Dim zakljuceno As Boolean = dt.Rows(0)("Zakljuceno")
                btnSpremi.Enabled = Not zakljuceno
                btnZakljuci.Enabled = Not zakljuceno
                btnBrisi.Enabled = Not zakljuceno
                lblStatusDok.Text = IIf(zakljuceno, ml_string(3337, "DOKUMENT ZAKLJUČEN !"), ml_string(92, "DOKUMENT NIJE ZAKLJUČEN !"))
                ' A locked period disables editing even on a stocktake that is not closed; this
                ' check runs only when a header was found.
                If PostojiLock(dt.Rows(0)("Datum"), CLng(cboMT.SelectedValue)) Then
                    btnSpremi.Enabled = False
                    btnZakljuci.Enabled = False
                    btnBrisi.Enabled = False
                    lblStatusDok.Text &= ml_string(3338, " PERIOD JE ZAKLJUČAN !")
                End If
            Else
                nudIDInv.Value = 0
                txtNapomena.Text = ""
                dtpDatum.Value = Date.Now
                lblStatusDok.Text = ""
                btnSpremi.Enabled = True
                btnZakljuci.Enabled = True
                btnBrisi.Enabled = True
            End If
            ' With nudIDInv at 0 the query matches no lines, so a new document shows an empty
            ' grid.
            dgvInventura.DataSource = SelectResult("Select InventuraS.BrStavke, InventuraS.IDArtikla, InventuraS.EAN, Artikli.Naziv as NazivArtikla, InventuraS.KolicinaPoslije as Kolicina " & _
                                                   " from InventuraS inner join Artikli on Artikli.ID = InventuraS.IDArtikla where InventuraS.ID=" & nudIDInv.Value & " order by InventuraS.BrStavke", Nothing, True)
            If dgvInventura.RowCount > 0 Then
                ' Rows are ordered by BrStavke, so the last row holds the highest number, e.g. 1,
                ' 2, 5 give 6; nudRB is for display only, because SpremiStavku numbers lines in
                ' its own INSERT.
                nudRB.Value = dgvInventura.Rows(dgvInventura.RowCount - 1).Cells("BrStavke").Value + 1
            Else
                nudRB.Value = 1
            End If
            ' The entry fields are cleared so the next scan starts from scratch.
            dgvInventura.CurrentCell = Nothing
            txtEAN.Text = ""
            lblNazivArtikla.Text = ""
            nudIDArtikla.Value = 0
            nudKolicina.Value = 0
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        If txtEAN.Text <> "" Then
            Dim cmd As New SqlCommand("Select IDArtikla from EAN where EAN=@EAN", myConnection)
            cmd.Parameters.AddWithValue("@EAN", txtEAN.Text)
            Dim o As Object = cmd.ExecuteScalar()
            If o Is Nothing OrElse IsDBNull(o) Then Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!")) : Exit Sub
            nudIDArtikla.Value = o
        Else
            ' An empty EAN with Enter opens the article search instead; a result of 0 means
            ' nothing was picked.
            nudIDArtikla.Value = frmFindPLU.FindPLU(9, 999, 999, 0, 999, 999, 999, 0, False, 999, Nothing)
            If nudIDArtikla.Value = 0 Then Exit Sub
        End If
        ' The name lookup also confirms that the article exists before the quantity field takes
        ' focus.
        Dim dt As DataTable = SelectResult("Select Naziv from Artikli where ID=" & nudIDArtikla.Value, Nothing, True)
        If dt.Rows.Count = 0 Then nudIDArtikla.Value = 0 : Exit Sub
        lblNazivArtikla.Text = dt.Rows(0)("Naziv")
        nudKolicina.Select()
    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        ' Right 142 is needed to create a stocktake and right 143 to add to an existing one; 143
        ' also guards deletion.
        If nudIDInv.Value = 0 Then
            If Not DozvolaOK(142, gUserID, True) Then Exit Sub
        Else
            If Not DozvolaOK(143, gUserID, True) Then Exit Sub
        End If
        If nudIDArtikla.Value = 0 Then Poruka(ml_string(3342, "ODABERITE ARTIKL")) : txtEAN.Focus() : Exit Sub
        Try
            ' The number is passed ByRef because SpremiStavku renumbers a new header at save time,
            ' e.g. the screen shows 5 but 5 was taken meanwhile, so it is saved and shown as 6.
            Dim broj As Long = nudBroj.Value
            nudIDInv.Value = SpremiStavku(CLng(nudIDInv.Value), CLng(cboMT.SelectedValue), nudGodina.Value, broj, dtpDatum.Value, txtNapomena.Text, CLng(nudIDArtikla.Value), txtEAN.Text, nudKolicina.Value)
            nudBroj.Value = broj
            PrikaziInventuru()
            txtEAN.Select()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbCrLf & ex.Message, ml_string(2984, "Unos inventure"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the counted quantity to the article's line (a new line when it has none), creating the
    ''' header first when mIDInv is 0 with the ID made as frmInventuraPriprema makes it. Returns the
    ''' stocktake's ID.
    ''' </summary>
    Friend Shared Function SpremiStavku(ByVal mIDInv As Long, ByVal mMT As Long, ByVal mGodina As Integer, ByRef mBroj As Long, ByVal mDatum As Date, ByVal mNapomena As String, _
                                        ByVal mIDArtikla As Long, ByVal mEAN As String, ByVal mKolicina As Decimal) As Long
        If mIDInv = 0 Then mBroj = ZadnjaInventura(mMT, mGodina) + 1
        Dim cmd As New SqlCommand("", myConnection)
        ' One transaction covers the header insert and the line change, so a failure rolls both
        ' back and no header is left without its line.
        cmd.Transaction = myConnection.BeginTransaction()
        Try
            If mIDInv = 0 Then
                ' The ID joins MT padded to 5 digits, the year's 3rd and 4th digits, a 0, a 1 and
                ' the number padded to 9, e.g. MT 12, year digits 07 and number 5 give
                ' 000120701000000005, i.e. 120701000000005.
                mIDInv = CLng(mMT.ToString.PadLeft(5, "0") & Mid(mGodina.ToString, 3, 2).PadLeft(2, "0") & "0" & "1" & mBroj.ToString.PadLeft(9, "0"))
                ' IDENTITY_INSERT is switched on because the ID is computed here, not generated by
                ' the table.
                cmd.CommandText = "SET IDENTITY_INSERT InventuraG ON; INSERT INTO InventuraG (ID, Godina, MT, BrInventure, VrstaInventure, Datum, Napomena, IznosPrije, IznosPoslije, Zakljuceno, Storno, VrstaSkladista, UserOrg, DatumOrg, ExportZaklj, ExportStorno, Z, LorrarenStatus) " & _
                                  " VALUES (@ID, @Godina, @MT, @Broj, 1, @Datum, @Napomena, 0, 0, 0, 0, 'U', @User, @DatumOrg, 0, 0, 0, 0); SET IDENTITY_INSERT InventuraG OFF"
                cmd.Parameters.AddWithValue("@ID", mIDInv)
                cmd.Parameters.AddWithValue("@Godina", mGodina)
                cmd.Parameters.AddWithValue("@MT", mMT)
                cmd.Parameters.AddWithValue("@Broj", mBroj)
                cmd.Parameters.AddWithValue("@Datum", mDatum)
                ' Napomena is cut to 50 characters before it is written.
                cmd.Parameters.AddWithValue("@Napomena", Strings.Left(If(mNapomena, ""), 50))
                cmd.Parameters.AddWithValue("@User", If(My.User.Name, ""))
                cmd.Parameters.AddWithValue("@DatumOrg", Date.Now)
                cmd.ExecuteNonQuery()
            End If
            ' The same command object is reused for the line, so the header's parameters are
            ' cleared first.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID", mIDInv)
            cmd.Parameters.AddWithValue("@IDArtikla", mIDArtikla)
            cmd.Parameters.AddWithValue("@Kol", mKolicina)
            cmd.Parameters.AddWithValue("@EAN", If(mEAN, ""))
            ' An article already on the stocktake gets the quantity added, e.g. scans of 3 and
            ' then 2 leave KolicinaPoslije at 5; a new line is inserted only when no row was
            ' updated.
            cmd.CommandText = "UPDATE InventuraS SET KolicinaPoslije = KolicinaPoslije + @Kol, UnesenaKolicina = UnesenaKolicina + @Kol WHERE ID=@ID AND IDArtikla=@IDArtikla"
            If cmd.ExecuteNonQuery() = 0 Then
                ' BrStavke is the highest number within this ID plus one, worked out in the same
                ' statement; prices and the before quantity are stored as 0 and UdioJMJ as 1.
                cmd.CommandText = "INSERT INTO InventuraS (ID, BrStavke, IDArtikla, KolicinaPrije, KolicinaPoslije, NC, Marza, MarzaIznos, PDVID, PDVStopa, PDVIznos, Ambalaza, MPC, UnesenaKolicina, UnesenaCijena, UdioJMJ, EAN) " & _
                                  " VALUES (@ID, (Select isnull(Max(BrStavke),0)+1 from InventuraS where ID=@ID), @IDArtikla, 0, @Kol, 0, 0, 0, 0, 0, 0, 0, 0, @Kol, 0, 1, @EAN)"
                cmd.ExecuteNonQuery()
            End If
            cmd.Transaction.Commit()
            Return mIDInv
        Catch ex As Exception
            ' After the rollback the exception is rethrown so btnSpremi_Click can show it.
            cmd.Transaction.Rollback()
            Throw
        End Try
    End Function

    Private Sub btnZakljuci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZakljuci.Click
        If Not DozvolaOK(144, gUserID, True) Then Exit Sub
        ' Closing needs a saved header with at least one line shown in the grid.
        If nudIDInv.Value = 0 Or dgvInventura.RowCount = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4103, "Dokument koji ne sadrži stavke nije moguće zaključiti."), ml_string(925, "Inventura"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(4110, "Zaključenje dokumenta"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        ' Closing stamps DatumZaklj with the document's own date and RealDatumZaklj with the
        ' current time, and sets LorrarenStatus to 0 so the stocktake waits to be sent.
        Dim cmd As New SqlCommand("Update InventuraG SET Zakljuceno=1, SmartCommStatus=1, LorrarenStatus=0, DatumZaklj=Datum, UserZaklj=@User, RealDatumZaklj=@Sada WHERE ID=@ID", myConnection)
        cmd.Parameters.AddWithValue("@User", If(My.User.Name, ""))
        cmd.Parameters.AddWithValue("@Sada", Date.Now)
        cmd.Parameters.AddWithValue("@ID", CLng(nudIDInv.Value))
        cmd.ExecuteNonQuery()
        LOG(cboMT.SelectedValue, 0, "ZAKLJUČENA INVENTURA " & nudBroj.Value & "/" & nudGodina.Value)
        PrikaziInventuru()
        Poruka(ml_string(4041, "INVENTURA USPJEŠNO ZAKLJUČENA"))
    End Sub

    Private Sub btnBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisi.Click
        If nudIDInv.Value = 0 Then Exit Sub
        If Not DozvolaOK(143, gUserID, True) Then Exit Sub
        If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(3350, "Brisanje dokumenta"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        ' The header is deleted only while Zakljuceno is 0; the button itself is already disabled
        ' for closed or locked documents.
        Dim cmd As New SqlCommand("Delete FROM InventuraS WHERE ID=@ID; Delete FROM InventuraG WHERE ID=@ID and Zakljuceno=0", myConnection)
        cmd.Parameters.AddWithValue("@ID", CLng(nudIDInv.Value))
        cmd.ExecuteNonQuery()
        ' With the header gone PrikaziInventuru finds nothing and shows a blank document under the
        ' same number.
        PrikaziInventuru()
    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        ' An unsaved stocktake has no lines to print.
        If nudIDInv.Value = 0 Then Exit Sub
        Try
            Dim rpt As New rptInventuraLorraren
            rpt.SetDataSource(SelectResult("SELECT InventuraS.BrStavke, InventuraS.EAN, Artikli.Naziv, InventuraS.IDArtikla, InventuraS.KolicinaPoslije " & _
                                           " FROM Artikli INNER JOIN InventuraS ON Artikli.ID = InventuraS.IDArtikla WHERE InventuraS.ID = " & nudIDInv.Value & " ORDER BY InventuraS.BrStavke", Nothing, True))
            frmCR.CrystalReportViewer1.ReportSource = rpt
            rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rpt.SetParameterValue("MT", cboMT.Text)
            rpt.SetParameterValue("Datum", dtpDatum.Value)
            rpt.SetParameterValue("Broj", nudBroj.Value.ToString & " / " & nudGodina.Value.ToString)
            ' The status label is printed as shown, including any locked period note.
            rpt.SetParameterValue("StatusDokumenta", lblStatusDok.Text)
            rpt.SetParameterValue("Napomena", txtNapomena.Text)
            rpt.SetParameterValue("NazivDokumenta", ml_string(4114, "UNOS INVENTURE - INVENTURNA LISTA"))
            rpt.SetParameterValue("Tel", mTelefon)
            rpt.SetParameterValue("Fax", mFax)
            rpt.SetParameterValue("Ziro", mZiro)
            rpt.SetParameterValue("MB", mOIB)
            rpt.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            rpt.SetParameterValue("mFax", ml_string(23, "Fax:"))
            rpt.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            rpt.SetParameterValue("mMB", ml_string(15, "OIB:"))
            ' The footer joins the program version, computer name, user name and the time of
            ' printing.
            rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            rpt.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            rpt.SetParameterValue("mBrojInventure", ml_string(6385, "Broj inventure:"))
            rpt.SetParameterValue("mDatumInventure", ml_string(935, "Datum inventure:"))
            rpt.SetParameterValue("mNapomena", ml_string(93, "Napomena:"))
            rpt.SetParameterValue("mRB", ml_string(57, "RB"))
            rpt.SetParameterValue("mNazivArtikla", ml_string(120, "Naziv artikla"))
            rpt.SetParameterValue("mKolicina", ml_string(446, "Količina"))
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, ml_string(925, "Inventura"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
