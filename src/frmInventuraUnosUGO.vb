' Lets the user pick a location and one of its prepared catering stocktakes, shows the stocktake's
' lines and records a counted quantity per article found by EAN or by article search. It also
' closes, deletes or prints the stocktake. Load binds cboMT and calls NapuniPripreme, which binds
' cboPriprema and calls PostaviInventuru. PostaviInventuru reads the header, sets the buttons from
' Zakljuceno, Storno and the period lock, and reloads the grid. Every save, close or delete ends
' by calling PostaviInventuru or NapuniPripreme, so the grid reflects the database. All SQL runs
' on the shared myConnection, and the Shared methods SpremiKolicinu and ZakljuciInventuru use only
' their parameters and that connection, never form controls.
Imports System.Data.SqlClient

''' <summary>
''' Entry of counted quantities into a prepared catering stocktake (InventuraG with
''' VrstaSkladista 'U' and VrstaInventure 1, made by frmInventuraPriprema). The twin of
''' frmInventuraUnos for the retail store: only lines already prepared can be counted, the count is
''' entered in the article's unit and stored in the base unit (UnesenaKolicina × UdioJMJ), and the
''' value is at NC. frmInventuraSKasa reads cboMT and cboPriprema and calls PostaviInventuru after
''' loading counts from the bar registers.
''' </summary>
Public Class frmInventuraUnosUGO

    ''' <summary>
    ''' Set only in PostaviInventuru, from PostojiLock for the header's date and location. When True
    ''' it overrides the state-based button setup and disables every editing action.
    ''' </summary>
    Dim LockPeriod As Boolean = False

    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is static, so this replaces the DevExpress localizer for the whole
        ' application, not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub frmInventuraUnosUGO_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape first clears a typed EAN and closes the form only when the box is already empty,
        ' so a wrong scan can be discarded without leaving.
        If e.KeyCode = Keys.Escape Then
            If txtEAN.Text <> "" Then
                txtEAN.Clear()
                txtEAN.Select()
            Else
                Me.Close()
            End If
        End If
    End Sub

    Private Sub frmInventuraUnosUGO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Start with a unit factor of 1, so a count entered before any article lookup is stored
        ' unscaled.
        nudUdioJMJ.Value = 1
        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The default location comes from the DefMT setting. A missing or non-numeric setting
        ' becomes 0 through Val.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        ' Must run after cboMT is bound and preselected, because NapuniPripreme filters the
        ' stocktakes by cboMT.SelectedValue.
        NapuniPripreme()
        cboMT.Select()
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub cboMT_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectionChangeCommitted
        NapuniPripreme()
    End Sub

    ''' <summary>
    ''' Lists the prepared catering stocktakes of the location, newest first.
    ''' </summary>
    Friend Sub NapuniPripreme()
        Try
            ' Without a numeric location the stocktake list is left as it was, and any error is
            ' swallowed below.
            If IsNumeric(cboMT.SelectedValue) Then
                cboPriprema.Text = Nothing
                ' Only catering ('U') documents of VrstaInventure 1 are offered, ordered by ID
                ' descending, so the newest becomes the bound default selection.
                cboPriprema.DataSource = SelectResult("Select ID, Datum from InventuraG WHERE MT=" & cboMT.SelectedValue & " and VrstaSkladista = 'U' and VrstaInventure = 1  ORDER BY ID DESC", Nothing, True)
                cboPriprema.DisplayMember = "Datum"
                cboPriprema.ValueMember = "ID"
                ' Called directly because SelectionChangeCommitted fires only on user selection,
                ' not when the list is rebound.
                PostaviInventuru()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cboPriprema_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPriprema.SelectionChangeCommitted
        PostaviInventuru()
    End Sub

    Private Sub chkPrikaziNulu_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPrikaziNulu.CheckedChanged
        PostaviInventuru()
    End Sub

    ''' <summary>
    ''' Loads the selected stocktake header, sets the buttons for its state and reloads the lines.
    ''' </summary>
    Public Sub PostaviInventuru()
        Try
            ' With an empty list the grid and status are cleared, but the date, number, year and
            ' note keep the previous document's values.
            If Not IsNumeric(cboPriprema.SelectedValue) Then
                dgvUnosInv.DataSource = Nothing
                lblStatusDok.Text = ""
                Exit Sub
            End If
            Dim DT1 As DataTable = SelectResult("Select * from InventuraG where ID=" & cboPriprema.SelectedValue, Nothing, True)
            If DT1.Rows.Count > 0 Then
                dtpDatum.Value = CDate(DT1.Rows(0)("Datum"))
                nudGodina.Value = DT1.Rows(0)("Godina")
                nudBroj.Value = DT1.Rows(0)("BrInventure")
                txtNapomena.Text = DT1.Rows(0)("Napomena").ToString()
                ' Must be read before the button setup below, which uses it last to override
                ' everything else.
                LockPeriod = PostojiLock(DT1.Rows(0)("Datum"), cboMT.SelectedValue)
                ' A closed document can no longer be saved, closed or loaded from the registers.
                ' The delete button is relabelled STORNO, and btnBriši_Click tells the two modes
                ' apart by this text.
                If DT1.Rows(0)("Zakljuceno") = True Then
                    btnSpremi.Enabled = False
                    btnZakljuci.Enabled = False
                    btnUčitajSKasa.Enabled = False
                    btnBriši.Text = ml_string(3335, "STORNO")
                    If DT1.Rows(0)("Storno") = True Then
                        btnBriši.Enabled = False
                        lblStatusDok.Text = ml_string(3336, "DOKUMENT STORNIRAN !")
                    Else
                        btnBriši.Enabled = True
                        lblStatusDok.Text = ml_string(3337, "DOKUMENT ZAKLJUČEN !")
                    End If
                Else
                    btnSpremi.Enabled = True
                    btnZakljuci.Enabled = True
                    btnUčitajSKasa.Enabled = True
                    btnBriši.Text = ml_string(296, "Briši")
                    btnBriši.Enabled = True
                    lblStatusDok.Text = ml_string(92, "DOKUMENT NIJE ZAKLJUČEN !")
                End If
                ' Checked after the state branch so a locked period disables all four buttons even
                ' for an open document, and its notice is appended to the status text.
                If LockPeriod = True Then
                    btnSpremi.Enabled = False
                    btnZakljuci.Enabled = False
                    btnUčitajSKasa.Enabled = False
                    btnBriši.Enabled = False
                    lblStatusDok.Text = lblStatusDok.Text & ml_string(3338, " PERIOD JE ZAKLJUČAN !")
                End If
            End If

            ' The catering stocktake is valued at NC: Iznos = counted quantity × NC.
            DT1 = SelectResult("SELECT InventuraS.BrStavke, InventuraS.EAN, Artikli.Naziv, InventuraS.IDArtikla, InventuraS.KolicinaPrije, " & _
                                " InventuraS.KolicinaPoslije, InventuraS.UnesenaKolicina, InventuraS.UdioJMJ, InventuraS.NC, " & _
                                " InventuraS.KolicinaPoslije * InventuraS.NC AS Iznos " & _
                                " FROM Artikli INNER JOIN InventuraS ON Artikli.ID = InventuraS.IDArtikla " & _
                                " WHERE InventuraS.ID = " & cboPriprema.SelectedValue & IIf(chkPrikaziNulu.Checked, "", " and InventuraS.KolicinaPoslije<>0 ") & _
                                " ORDER BY InventuraS.BrStavke ", Nothing, True)
            ' When chkPrikaziNulu is unchecked, lines whose KolicinaPoslije is 0 are filtered out
            ' by the query. They are then missing from the grid and from the row count
            ' btnZakljuci_Click checks.
            dgvUnosInv.DataSource = DT1
            For i As Integer = 0 To dgvUnosInv.RowCount - 1
                ' A count above the book quantity colours the row green and one below colours it
                ' coral, while equal rows keep the default colour. For example, KolicinaPrije 5
                ' and KolicinaPoslije 7 gives green.
                If dgvUnosInv.Rows(i).Cells("KolicinaPrije").Value < dgvUnosInv.Rows(i).Cells("KolicinaPoslije").Value Then
                    dgvUnosInv.Rows(i).DefaultCellStyle.BackColor = Color.LightGreen
                ElseIf dgvUnosInv.Rows(i).Cells("KolicinaPrije").Value > dgvUnosInv.Rows(i).Cells("KolicinaPoslije").Value Then
                    dgvUnosInv.Rows(i).DefaultCellStyle.BackColor = Color.LightCoral
                End If
            Next
            ' Leaves no current cell after reloading, so the entry fields are filled only by an
            ' explicit click on a row.
            dgvUnosInv.CurrentCell = Nothing
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        ' Only Enter triggers a lookup, so a scanner that ends with Enter submits the code
        ' directly.
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' Only Nothing is rejected here. btnSpremi_Click checks the selection again with IsNumeric
        ' before writing.
        If IsNothing(cboPriprema.SelectedValue) = True Then
            Poruka(ml_string(4100, "ODABERITE PRIPREMLJENI DOKUMENT INVENTURE !"))
            cboPriprema.Focus()
            Exit Sub
        End If
        lblNazivArtikla.Text = ""
        If txtEAN.Text <> "" Then
            ' Runs directly on the shared connection, which must already be open. If several rows
            ' carry the same EAN, the first one returned is used.
            Dim cmd As New SqlCommand("Select * from EAN where EAN=@EAN", myConnection)
            cmd.Parameters.AddWithValue("@EAN", txtEAN.Text)
            Dim EAN As New DataTable
            EAN.Load(cmd.ExecuteReader())
            If EAN.Rows.Count = 0 Then
                Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                Exit Sub
            End If
            nudIDArtikla.Value = EAN.Rows(0)("IDArtikla")
        Else
            ' An empty EAN opens the article search instead. A result of 0 means no article was
            ' chosen and nothing changes.
            nudIDArtikla.Value = frmFindPLU.FindPLU(9, 999, 999, 0, 999, 999, 999, 0, False, 999, Nothing)
            If nudIDArtikla.Value = 0 Then Exit Sub
        End If
        PostaviArtikl()
    End Sub

    ''' <summary>
    ''' Shows the article and refuses one that has no line in the prepared stocktake.
    ''' </summary>
    Private Sub PostaviArtikl()
        Try
            ' Rows(0) throws when the article ID does not exist, and the catch shows the error.
            Dim DT1 As DataTable = SelectResult("Select Naziv From Artikli where ID=" & nudIDArtikla.Value, Nothing, True)
            lblNazivArtikla.Text = DT1.Rows(0)("Naziv")
            ' The unit factor is taken from this stocktake's own line for the article. No line
            ' means the article was not prepared and cannot be counted.
            DT1 = SelectResult("Select UdioJMJ from InventuraS where ID=" & cboPriprema.SelectedValue & " and IDArtikla=" & nudIDArtikla.Value, Nothing, True)
            If DT1.Rows.Count = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4101, "Za artikl nije pripremljena inventura.") & vbCrLf & ml_string(4102, "Unos artikla nije moguć !"), ml_string(2984, "Unos inventure"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                nudIDArtikla.Value = 0
                txtEAN.Select(0, Len(txtEAN.Text))
                Exit Sub
            End If
            ' A stored factor of 0 is shown as 1, so the saved base quantity is never zeroed by
            ' the factor. With factor 6, a count of 2 is later stored as 12.
            nudUdioJMJ.Value = IIf(DT1.Rows(0)("UdioJMJ") = 0, 1, DT1.Rows(0)("UdioJMJ"))
            nudKolicina.Select()
        Catch ex As Exception
            Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try
    End Sub

    Private Sub dgvUnosInv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvUnosInv.Click
        If dgvUnosInv.SelectedRows.Count = 0 Then Exit Sub
        With dgvUnosInv.SelectedRows(0)
            ' Clicking a row loads its entered count back into the fields. Saving again overwrites
            ' that count rather than adding to it, because SpremiKolicinu sets the values
            ' outright.
            txtEAN.Text = .Cells("EAN").Value
            lblNazivArtikla.Text = .Cells("Naziv").Value
            nudIDArtikla.Value = .Cells("IDArtikla").Value
            nudKolicina.Value = .Cells("UnesenaKolicina").Value
            nudUdioJMJ.Value = IIf(.Cells("UdioJMJ").Value = 0, 1, .Cells("UdioJMJ").Value)
        End With
    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        ' Checks run in order: database allowed for the document, permission 142, a numeric
        ' stocktake, a chosen article, a nonzero factor, then an open fiscal day.
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Exit Sub
        End If
        If Not DozvolaOK(142, gUserID, True) Then Exit Sub
        If Not IsNumeric(cboPriprema.SelectedValue) Then
            Poruka(ml_string(4100, "ODABERITE PRIPREMLJENI DOKUMENT INVENTURE !"))
            Exit Sub
        End If
        If nudIDArtikla.Value = 0 Then Poruka(ml_string(3342, "ODABERITE ARTIKL")) : txtEAN.Focus() : Exit Sub
        If nudUdioJMJ.Value = 0 Then Poruka(ml_string(4030, "ŠIFRA / EAN ?")) : nudUdioJMJ.Focus() : Exit Sub
        ' The fiscal-day check is applied only while the Lorraren setting is "0", which is also
        ' its default when missing.
        If GetSetting("Bratenex", "OM", "Lorraren", "0") = "0" Then
            If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If
        End If
        Try
            ' False means the UPDATE matched no line, which happens when the article is not in
            ' this stocktake.
            If Not SpremiKolicinu(CLng(cboPriprema.SelectedValue), CLng(nudIDArtikla.Value), nudKolicina.Value, nudUdioJMJ.Value, txtEAN.Text) Then
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4101, "Za artikl nije pripremljena inventura.") & vbCrLf & ml_string(4102, "Unos artikla nije moguć !"), ml_string(2984, "Unos inventure"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' Refresh the grid first, then reset the inputs for the next scan, with the factor
            ' back to 1.
            PostaviInventuru()
            txtEAN.Text = Nothing
            lblNazivArtikla.Text = Nothing
            nudKolicina.Value = 0
            nudIDArtikla.Value = 0
            nudUdioJMJ.Value = 1
            txtEAN.Select()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbCrLf & ex.Message, ml_string(2984, "Unos inventure"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the count of one prepared line: UnesenaKolicina in the entered unit, KolicinaPoslije
    ''' in the base unit. Returns False when the article has no line in the stocktake.
    ''' </summary>
    Friend Shared Function SpremiKolicinu(ByVal mID As Long, ByVal mIDArtikla As Long, ByVal mKolicina As Decimal, ByVal mUdioJMJ As Decimal, ByVal mEAN As String) As Boolean
        ' Matches on stocktake ID and article. If the article has more than one line, each gets
        ' the same values, and the method still returns True. Zakljuceno is not checked here,
        ' because btnSpremi is disabled for closed or locked documents.
        Dim cmd As New SqlCommand("UPDATE InventuraS SET UnesenaKolicina=@Kol, UdioJMJ=@Udio, KolicinaPoslije=@KolJMJ, EAN=@EAN WHERE ID=@ID AND IDArtikla=@IDArtikla", myConnection)
        cmd.Parameters.AddWithValue("@Kol", mKolicina)
        cmd.Parameters.AddWithValue("@Udio", mUdioJMJ)
        ' The base quantity is the entered count times the factor. For example, 3 units at factor
        ' 0.5 store KolicinaPoslije 1.5.
        cmd.Parameters.AddWithValue("@KolJMJ", mKolicina * mUdioJMJ)
        ' A Nothing EAN is stored as an empty string, since AddWithValue with Nothing would leave
        ' the parameter without a value.
        cmd.Parameters.AddWithValue("@EAN", If(mEAN, ""))
        cmd.Parameters.AddWithValue("@ID", mID)
        cmd.Parameters.AddWithValue("@IDArtikla", mIDArtikla)
        Return cmd.ExecuteNonQuery() > 0
    End Function

    Private Sub btnZakljuci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZakljuci.Click
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Exit Sub
        End If
        If Not DozvolaOK(144, gUserID, True) Then Exit Sub
        ' The count comes from the grid, so with chkPrikaziNulu unchecked a document whose lines
        ' all have zero counts is treated as empty.
        If Me.dgvUnosInv.RowCount = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4103, "Dokument koji ne sadrži stavke nije moguće zaključiti."), ml_string(925, "Inventura"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If GetSetting("Bratenex", "OM", "Lorraren", "0") = "0" Then
            If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If
        End If
        ' Any row left in TMP_InventuraSBrivovik for this location with a nonzero Kasa blocks
        ' closing, whatever its KalkulacijaOK flag.
        Dim DT1 As DataTable = SelectResult("Select * from TMP_InventuraSBrivovik where MT = " & cboMT.SelectedValue & " and Kasa <> 0", Nothing, True)
        If DT1 IsNot Nothing AndAlso DT1.Rows.Count > 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4104, "POSTOJE NE UČITANI ARTIKLI S BRIVOVIK !") & vbCrLf & vbCrLf & ml_string(4105, "NE MOŽETE ZAKLJUČITI INVENTURU !"), ml_string(4106, "Inventura unos"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(4110, "Zaključenje dokumenta"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Try
            ' ZBO_Z is read again to stamp the Z number. LOG and the refresh run only when the
            ' update raised no exception.
            ZakljuciInventuru(CLng(cboPriprema.SelectedValue), ZBO_Z(cboMT.SelectedValue))
            LOG(cboMT.SelectedValue, 0, "ZAKLJUČENA UGO INVENTURA " & nudBroj.Value & "/" & nudGodina.Value)
            PostaviInventuru()
            Poruka(ml_string(4041, "INVENTURA USPJEŠNO ZAKLJUČENA"))
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbCrLf & ex.Message, ml_string(4111, "ZAKLJUČENJE INVENTURE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Closes the stocktake. As in the retail twin, DatumZaklj takes the stocktake's own date and
    ''' RealDatumZaklj the time of closing; the values before and after go to IznosPrije and
    ''' IznosPoslije at NC.
    ''' </summary>
    Friend Shared Sub ZakljuciInventuru(ByVal mID As Long, ByVal mZ As Integer)
        ' Both totals are computed over all lines of the stocktake, whatever the grid shows.
        ' isnull makes an empty stocktake total 0. For example, a line with KolicinaPrije 10,
        ' KolicinaPoslije 8 and NC 2.5 adds 25 to IznosPrije and 20 to IznosPoslije.
        Dim cmd As New SqlCommand("Update InventuraG SET Z=@Z, SmartCommStatus=1, Zakljuceno=1, DatumZaklj=Datum, UserZaklj=@User, RealDatumZaklj=@Real, " & _
                                  " IznosPrije=(Select isnull(sum(KolicinaPrije*NC),0) from InventuraS where ID=@ID), " & _
                                  " IznosPoslije=(Select isnull(sum(KolicinaPoslije*NC),0) from InventuraS where ID=@ID) WHERE ID=@ID", myConnection)
        cmd.Parameters.AddWithValue("@Z", mZ)
        cmd.Parameters.AddWithValue("@User", If(My.User.Name, ""))
        ' The actual closing time is the local clock of this machine.
        cmd.Parameters.AddWithValue("@Real", Date.Now)
        cmd.Parameters.AddWithValue("@ID", mID)
        ' The affected row count is not checked, so an ID with no header updates nothing and
        ' raises no error.
        cmd.ExecuteNonQuery()
    End Sub

    Private Sub btnBriši_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBriši.Click
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Exit Sub
        End If
        If Not IsNumeric(cboPriprema.SelectedValue) Then Exit Sub
        ' The button text picks the mode. "Briši" deletes an open document, while the STORNO label
        ' set for closed documents only shows that cancelling is not possible.
        If btnBriši.Text = ml_string(296, "Briši") Then
            If Not DozvolaOK(143, gUserID, True) Then Exit Sub
            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(3350, "Brisanje dokumenta"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            Dim cmd As New SqlCommand("", myConnection)
            Try
                ' Lines are deleted before the header inside one transaction on the shared
                ' connection, so a failure rolls back both and never leaves one without the other.
                cmd.Transaction = myConnection.BeginTransaction
                cmd.Parameters.AddWithValue("@ID", CLng(cboPriprema.SelectedValue))
                cmd.CommandText = "Delete FROM InventuraS WHERE ID = @ID"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "Delete FROM InventuraG WHERE ID = @ID"
                cmd.ExecuteNonQuery()
                cmd.Transaction.Commit()
                ' Rebinding the list selects the newest remaining stocktake and reloads its lines.
                NapuniPripreme()
            Catch ex As Exception
                If cmd.Transaction IsNot Nothing Then cmd.Transaction.Rollback()
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4039, "GREŠKA PRI BRISANJU !"), ml_string(4040, "BRISANJE INVENTURE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4131, "STORNO INVENTURE NIJE MOGUĆ"), ml_string(4106, "Inventura unos"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Opens the load from the bar registers; lblInvTRG other than "1" makes frmInventuraSKasa read
    ''' this form.
    ''' </summary>
    Private Sub btnUčitajSKasa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUčitajSKasa.Click
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Exit Sub
        End If
        If Not IsNumeric(cboPriprema.SelectedValue) Then
            Poruka(ml_string(4100, "ODABERITE PRIPREMLJENI DOKUMENT INVENTURE !"))
            Exit Sub
        End If
        ' These globals must be set before the form is shown. RTMT is also the location
        ' frmInventuraSKasa uses when printing the register lines it could not load.
        RTVrstaDokumenta = RTDokument.InventuraSBrivovik
        RTMT = cboMT.SelectedValue
        ' Set on the default form instance before Show, so the value is already in place when that
        ' form loads.
        frmInventuraSKasa.lblInvTRG.Text = "0"
        frmInventuraSKasa.MdiParent = frmGlavniForm
        frmInventuraSKasa.Show()
    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        If Not IsNumeric(cboPriprema.SelectedValue) Then Exit Sub
        Try
            ' NC is aliased as MPC so the shared report's price column shows NC, and the column
            ' caption is set to "NC" below. Only lines with a nonzero count are listed, sorted by
            ' name.
            Dim DT1 As DataTable = SelectResult("SELECT InventuraS.BrStavke, InventuraS.EAN, Artikli.Naziv, InventuraS.IDArtikla, InventuraS.KolicinaPrije, InventuraS.KolicinaPoslije, InventuraS.PDVStopa, " & _
                       " InventuraS.PDVIznos, InventuraS.Ambalaza, InventuraS.NC as MPC, InventuraS.KolicinaPoslije * InventuraS.NC AS Iznos " & _
                       " FROM Artikli INNER JOIN InventuraS ON Artikli.ID = InventuraS.IDArtikla " & _
                       " WHERE InventuraS.ID = " & cboPriprema.SelectedValue & " AND KolicinaPoslije <>0 ORDER BY Artikli.Naziv", Nothing, True)
            ' The tax summary groups all lines by PDVStopa with the tax amount fixed at 0, so it
            ' shows only the NC base per rate. Lines with zero count add nothing.
            Dim DT2 As DataTable = SelectResult(" SELECT InventuraS.PDVStopa as Stopa, SUM(InventuraS.KolicinaPoslije * InventuraS.NC) AS Osnovica, 0 AS IznosPoreza " & _
                                " FROM InventuraS WHERE InventuraS.ID = " & cboPriprema.SelectedValue & " GROUP BY InventuraS.PDVStopa ", Nothing, True)
            Dim rpt As New rptInventuraUnos
            rpt.Subreports("subrptInvPorez").SetDataSource(DT2)
            rpt.SetDataSource(DT1)
            frmCR.CrystalReportViewer1.ReportSource = rpt
            rpt.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            rpt.SetParameterValue("mBrojInventure", ml_string(6385, "Broj inventure:"))
            rpt.SetParameterValue("mDatumInventure", ml_string(935, "Datum inventure:"))
            rpt.SetParameterValue("mNapomena", ml_string(93, "Napomena:"))
            rpt.SetParameterValue("mRB", ml_string(57, "RB"))
            rpt.SetParameterValue("mNazivArtikla", ml_string(120, "Naziv artikla"))
            rpt.SetParameterValue("mMPC", "NC")
            rpt.SetParameterValue("mKolicina", ml_string(446, "Količina"))
            rpt.SetParameterValue("mIznos", ml_string(633, "Iznos"))
            rpt.SetParameterValue("mPotpis", ml_string(6391, "Potpis:"))
            rpt.SetParameterValue("NazivDokumenta", ml_string(4114, "UNOS INVENTURE - INVENTURNA LISTA"))
            rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rpt.SetParameterValue("Tel", mTelefon)
            rpt.SetParameterValue("Fax", mFax)
            rpt.SetParameterValue("Ziro", mZiro)
            rpt.SetParameterValue("MB", mOIB)
            rpt.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            rpt.SetParameterValue("mFax", ml_string(23, "Fax:"))
            rpt.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            rpt.SetParameterValue("mMB", ml_string(15, "OIB:"))
            rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            rpt.SetParameterValue("MT", cboMT.Text)
            rpt.SetParameterValue("Datum", dtpDatum.Value)
            rpt.SetParameterValue("Broj", nudBroj.Value.ToString & " / " & nudGodina.Value.ToString)
            rpt.SetParameterValue("Napomena", txtNapomena.Text)
            ' The printed status includes any period-lock notice that PostaviInventuru appended.
            rpt.SetParameterValue("StatusDokumenta", lblStatusDok.Text)
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, ml_string(925, "Inventura"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
