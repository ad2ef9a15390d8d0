' Prepares a stock-count (inventory) document for one cost centre (MT) from a single form: the
' user picks the MT and a date-time, and the prepare button runs a chain of checks before writing
' anything. Those checks are: document allowed on this database, open fiscal day, no unclosed
' documents, an optional purchase-price (NC) correction, closed tills and no same-or-newer
' inventory. It then reads the stock at that moment through the StanjeiNCnaDanNew procedure and
' writes one InventuraG header plus one InventuraS row per article, all inside one transaction on
' the shared myConnection. The lblVrstaSkladista text ("U" or otherwise) selects the warehouse
' kind used throughout.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

''' <summary>
''' Form whose only state is its controls; every database call goes through the shared myConnection
''' and helpers such as SelectResult and SelectFromSP.
''' </summary>
Public Class frmInventuraPriprema
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Fills the MT list and sets the proposed inventory moment before the user acts.
    ''' </summary>
    Private Sub frmPripremaInventure_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The default MT comes from the stored Bratenex/OM/DefMT setting; Val turns a missing or
        ' non-numeric value into 0.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        Dim dtZBODatum As Date = ZBO_Datum(cboMT.SelectedValue)
        ' With FiskalniDan "1" the date part comes from ZBO_Datum for the selected MT, otherwise
        ' from today; in both cases the time is the current clock time, and the built string is
        ' converted to the picker's date.
        If GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1" Then
            dtpDatum.Value = Format(dtZBODatum.Date, "dd.MM.yyyy ") + Format(Date.Now, "HH:mm:ss")
        Else
            dtpDatum.Value = Format(Date.Now.Date, "dd.MM.yyyy ") + Format(Date.Now, "HH:mm:ss")
        End If
        If lblVrstaSkladista.Text = "U" Then
        End If

    End Sub
    ''' <summary>
    ''' Runs every check in order and exits at the first failed one; only after all of them, and the
    ''' user's confirmation, does it write, so nothing is stored on an early exit.
    ''' </summary>
    Private Sub btnPripremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPripremi.Click
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        ' An open fiscal day is required only when the Lorraren setting is "0".
        If GetSetting("Bratenex", "OM", "Lorraren", "0") = "0" Then
            If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                Poruka(MLString.ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If
        End If

        ' When the returned table has rows, they are shown in frmNezakljuceniDokumenti as an MDI
        ' child and preparation stops; Nothing is treated like an empty result.
        Dim dtNezakljuceni As DataTable = NezakljuceniDokumenti(cboMT.SelectedValue, Format(dtpDatum.Value, "yyyy-MM-dd HH:mm:ss"), lblVrstaSkladista.Text, Year(dtpDatum.Value))
        If Not IsNothing(dtNezakljuceni) Then
            If dtNezakljuceni.Rows.Count > 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4049, "POSTOJE NEZAKLJUČENI DOKUMENTI !"), MLString.ml_string(4050, "PRIPREMA INVENTURE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                frmNezakljuceniDokumenti.dgv.DataSource = dtNezakljuceni
                frmNezakljuceniDokumenti.dgv.ClearSelection()
                frmNezakljuceniDokumenti.MdiParent = frmGlavniForm
                frmNezakljuceniDokumenti.Show()
                Exit Sub
            End If
        End If

        'napravi ispravak nc za invu trgovine
        If lblVrstaSkladista.Text = "U" And mOIBKorisnika <> "12345678903" Then
            ' Finds the earliest MPRGlava date, in the inventory year and MT, of a document that
            ' has an item with nc=0 whose vrsta is neither 1 nor 5.
            Dim sSQL As String = "SELECT MIN(datum) datum FROM dbo.MPRGlava WHERE id in (SELECT id FROM dbo.MPRStavke " + _
                                        "WHERE vrsta not in (1,5) and nc=0) and godina="
            Dim dtNC As DataTable = SelectResult(sSQL & dtpDatum.Value.Year & " and MT=" & cboMT.SelectedValue, Nothing, True)
            If dtNC.Rows.Count > 0 Then
                If Not IsDBNull(dtNC.Rows(0).Item("datum")) Then
                    ' The correction is offered only when that earliest date is not after the
                    ' inventory moment, and it is carried out only on Yes. Preparation continues
                    ' whatever the answer.
                    If dtNC.Rows(0).Item("datum") <= dtpDatum.Value Then
                        If XtraMessageBox.Show(MLString.ml_string(4051, "Postoje stavke računa sa NC=0. Pokrećem ažuriranje NC od ") & Format(dtNC.Rows(0).Item("datum"), "dd.MM.yyyy HH:mm:ss") & " !!", MLString.ml_string(2982, "Priprema inventure"), MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                            AzurirajNCInv(cboMT.SelectedValue, dtNC.Rows(0).Item("datum"), dtpDatum.Value)
                        End If
                    End If
                End If
            End If
        End If

        Dim sqlAzuriraj As String = ""
        Dim sUpit As String = ""
        ' The command starts with empty text; its text is set later, once for the header and once
        ' per item.
        Dim myCommand As New SqlCommand(sqlAzuriraj, myConnection)
        Dim myTran As SqlTransaction = Nothing
        Dim mZ As Integer = 0
        Dim dteDatum, dtZBODatum As Date
        Dim mBrojDok As Long
        Dim dt As DataTable
        Dim bFiskalni As Boolean
        Dim j As Integer

        Dim brSkladiste As Integer

        ' A timeout of 0 lets the long item inserts run without a time limit.
        myCommand.CommandTimeout = 0
        Try
            dtZBODatum = ZBO_Datum(cboMT.SelectedValue)
            ' The FiskalniDan setting also decides the till check below: with "1", any RacuniG row
            ' for the MT blocks preparation; otherwise only rows dated at or before the inventory
            ' moment do.
            If GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1" Then
                bFiskalni = True
            Else
                bFiskalni = False
            End If
            ' Formatting and re-parsing trims the picker value to whole seconds, so every later
            ' comparison and insert uses the same second-precision moment.
            dteDatum = CDate(Format(dtpDatum.Value, "yyyy-MM-dd HH:mm:ss"))
            If bFiskalni = True Then
                dt = SelectResult("SELECT * From RacuniG where MT=" & cboMT.SelectedValue, Nothing, True)
            Else
                dt = SelectResult("SELECT * From RacuniG where Datum <= '" & Format(dteDatum, "yyyy-MM-dd HH:mm:ss") & "' and MT=" & cboMT.SelectedValue, Nothing, True)
            End If
            If dt.Rows.Count > 0 Then
                XtraMessageBox.Show(MLString.ml_string(4052, "NISU SVE BLAGAJNE ZATVORENE !") & Chr(13) & Chr(10) & _
                                               MLString.ml_string(4053, "PRIPREMA INVENTURE NIJE MOGUĆA !"), MLString.ml_string(2982, "Priprema inventure"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            dt = Nothing
            ' Blocks when a type-1 inventory for the same MT, year and warehouse kind already
            ' exists at or after this moment, so inventories can only move forward in time.
            dt = SelectResult("select * from InventuraG where MT=" & cboMT.SelectedValue & " and Godina=" & Year(dtpDatum.Value) & " and Datum >= '" & Format(dteDatum, "yyyy-MM-dd HH:mm:ss") & "' and VrstaSkladista='" & lblVrstaSkladista.Text & "' and VrstaInventure=1", Nothing, True)
            If dt.Rows.Count > 0 Then
                XtraMessageBox.Show(MLString.ml_string(4054, "U bazi postoji ista ili novija inventura za isto mjesto troška !") & Chr(13) & Chr(10) & _
                                    MLString.ml_string(4055, "Ne možete raditi inventuru za period prije novije inventure !"), MLString.ml_string(4056, "Greška inventure"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                dt = Nothing
                Exit Sub
            End If

            If XtraMessageBox.Show(MLString.ml_string(4057, "Priprema inventure saldirat će zalihu i pripremiti baze podataka za unos inventure.") & Chr(13) & Chr(10) & Chr(13) & Chr(10) & MLString.ml_string(3329, "Želite li nastaviti ?"), MLString.ml_string(2982, "Priprema inventure"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            ' poruka_radim(False, …) is paired with poruka_radim(True, …) on every exit past this
            ' point, including the empty-stock exit and the Catch block.
            poruka_radim(False, "", "")
            Application.DoEvents()

            ' Both buttons stay disabled while preparing, so the run cannot be started twice or
            ' the form closed mid-way. They are re-enabled however the run ends.
            btnPripremi.Enabled = False
            btnOdustani.Enabled = False

            pbInventura.Value = 0
            pbInventura.Visible = True


            ' MAX always returns one row, so Rows(0) exists; a NULL means no inventory yet and
            ' numbering starts at 1, otherwise the next number is the maximum plus 1, e.g. 6 gives
            ' 7.
            dt = SelectResult("Select Max(BrInventure) as Broj from InventuraG where MT=" & cboMT.SelectedValue & " and Godina=" & Year(dtpDatum.Value) & " and VrstaSkladista = '" & lblVrstaSkladista.Text & "' and VrstaInventure=1", Nothing, True)
            If IsDBNull(dt.Rows(0).Item("Broj")) Then
                mBrojDok = 1
            Else
                mBrojDok = dt.Rows(0).Item("Broj") + 1
            End If
            dt = Nothing

            If lblVrstaSkladista.Text = "U" Then brSkladiste = 0 Else brSkladiste = 1
            ' The ID is built as digits: MT padded to 5, the last two year digits, 0 for "U" or 1
            ' otherwise, a literal 1, and the number padded to 9. For example MT 12, warehouse "T"
            ' and number 7 give "00012", the two year digits, "1", "1" and "000000007", an
            ' 18-digit value read as a Long.
            Dim mID As Long = cboMT.SelectedValue.ToString.PadLeft(5, "0") & Microsoft.VisualBasic.Mid(Year(dtpDatum.Value), 3, 2).PadLeft(2, "0") & brSkladiste & "1" & mBrojDok.ToString.PadLeft(9, "0")

            'prvo zaglavlje
            sqlAzuriraj = "SET IDENTITY_INSERT InventuraG ON; " + _
                                "INSERT INTO InventuraG (ID,Godina, MT, BrInventure, VrstaInventure, Datum, " + _
                                                            "Napomena, IznosPrije, IznosPoslije, Zakljuceno, Storno, VrstaSkladista, UserOrg, DatumOrg, " + _
                                                            "ExportZaklj,ExportStorno, Z) " + _
                                                        "VALUES (" & mID.ToString & "," & Year(dtpDatum.Value) & "," & cboMT.SelectedValue & "," & mBrojDok.ToString & "," & "1,'" & Format(dteDatum, "yyyy-MM-dd HH:mm:ss") & "','" & Replace(Microsoft.VisualBasic.Mid(txtNapomena.Text, 1, 50), "'", "''") & "',0,0,0,0,'" & lblVrstaSkladista.Text & "','" & Replace(My.User.Name, "'", "''") & "','" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "',0,0," & mZ.ToString & "); " & _
                                "SET IDENTITY_INSERT InventuraG OFF "
            ' Both branches pass the same parameters to StanjeiNCnaDanNew and differ only in
            ' @VrstaSkladista, "U" or "T". The header SQL above is only built here; it is executed
            ' after the stock list is known to be non-empty.
            If lblVrstaSkladista.Text = "U" Then
                Dim myParam As SqlParameter() = New SqlParameter(6) {}
                myParam(0) = New SqlParameter("@MT", SqlDbType.Int)
                myParam(0).Value = cboMT.SelectedValue
                myParam(1) = New SqlParameter("@dateEnd", SqlDbType.DateTime)
                myParam(1).Value = Format(dteDatum, "yyyy-MM-dd HH:mm:ss")
                myParam(2) = New SqlParameter("@VrstaSkladista", SqlDbType.NVarChar)
                myParam(2).Value = "U"
                myParam(3) = New SqlParameter("@IDArtikla", SqlDbType.BigInt)
                myParam(3).Value = 0
                myParam(4) = New SqlParameter("@odjel", SqlDbType.BigInt)
                myParam(4).Value = 0
                myParam(5) = New SqlParameter("@tip", SqlDbType.Int)
                myParam(5).Value = 2
                myParam(6) = New SqlParameter("@tip_nc", SqlDbType.Int)
                myParam(6).Value = mVrstaNC
                dt = SelectFromSP("StanjeiNCnaDanNew", myParam, Nothing)
            Else
                Dim myParam As SqlParameter() = New SqlParameter(6) {}
                myParam(0) = New SqlParameter("@MT", SqlDbType.Int)
                myParam(0).Value = cboMT.SelectedValue
                myParam(1) = New SqlParameter("@dateEnd", SqlDbType.DateTime)
                myParam(1).Value = Format(dteDatum, "yyyy-MM-dd HH:mm:ss")
                myParam(2) = New SqlParameter("@VrstaSkladista", SqlDbType.NVarChar)
                myParam(2).Value = "T"
                myParam(3) = New SqlParameter("@IDArtikla", SqlDbType.BigInt)
                myParam(3).Value = 0
                myParam(4) = New SqlParameter("@odjel", SqlDbType.BigInt)
                myParam(4).Value = 0
                myParam(5) = New SqlParameter("@tip", SqlDbType.Int)
                myParam(5).Value = 2
                myParam(6) = New SqlParameter("@tip_nc", SqlDbType.Int)
                myParam(6).Value = mVrstaNC
                dt = SelectFromSP("StanjeiNCnaDanNew", myParam, Nothing)
            End If
            'provjeri postoje li artikli
            If dt.Rows.Count = 0 Then
                ' With no articles the run ends before the transaction starts, so no header is
                ' written and the controls are restored here.
                poruka_radim(True, "", "")
                btnPripremi.Enabled = True
                btnOdustani.Enabled = True
                pbInventura.Visible = False
                XtraMessageBox.Show(MLString.ml_string(4058, "NEMA ARTIKALA ZA PRIPREMU !"), MLString.ml_string(4050, "PRIPREMA INVENTURE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' The transaction starts only now, so the header and all items are committed together
            ' or not at all; the earlier reads run outside it.
            myTran = myConnection.BeginTransaction
            myCommand.Transaction = myTran
            myCommand.CommandText = sqlAzuriraj
            ' The header is inserted with IDENTITY_INSERT on so that it keeps the composed mID,
            ' which the item rows reuse as their ID.
            myCommand.ExecuteNonQuery()

            'sada stavke
            Dim mIDInvS As Long = mID
            Dim mSaldoP As Decimal = 0
            Dim mNCP As Decimal = 0
            Dim mPorezP As Integer = 0
            Dim mPDV_PP As Decimal = 0
            Dim mPDV_IznosP As Decimal = 0
            Dim mMPCP As Decimal = 0
            Dim mEAN As String = ""

            For j = 0 To dt.Rows.Count - 1
                ' The bar shows the share of rows already handled and never reaches 100 inside the
                ' loop. With 3 rows it shows 0, 33 and 67 (33.33 and 66.67 rounded).
                pbInventura.Value = j * (100 / dt.Rows.Count)
                If IsDBNull(dt.Rows(j).Item("Saldo")) Then mSaldoP = 0 Else mSaldoP = dt.Rows(j).Item("Saldo")
                If IsDBNull(dt.Rows(j).Item("NC")) Then mNCP = 0 Else mNCP = dt.Rows(j).Item("NC")
                If IsDBNull(dt.Rows(j).Item("Porez")) Then mPorezP = 0 Else mPorezP = dt.Rows(j).Item("Porez")
                If IsDBNull(dt.Rows(j).Item("PDV_P")) Then mPDV_PP = 0 Else mPDV_PP = dt.Rows(j).Item("PDV_P")
                ' The procedure's Ambalaza column is stored in InventuraS.Ambalaza; PDVIznos,
                ' Marza and MarzaIznos are written as 0.
                If IsDBNull(dt.Rows(j).Item("Ambalaza")) Then mPDV_IznosP = 0 Else mPDV_IznosP = dt.Rows(j).Item("Ambalaza")
                If IsDBNull(dt.Rows(j).Item("MPC")) Then mMPCP = 0 Else mMPCP = dt.Rows(j).Item("MPC")
                If IsDBNull(dt.Rows(j).Item("EAN")) Then mEAN = "" Else mEAN = dt.Rows(j).Item("EAN")

                ' Decimals are turned into text with the current culture, so any comma is replaced
                ' by a dot to form a SQL numeric literal. When chkKolPoslije is checked,
                ' KolicinaPoslije copies the stock, with negative stock written as 0; unchecked,
                ' it is 0.
                sUpit = "INSERT INTO InventuraS  " + _
                            "(ID, BrStavke, IDArtikla, KolicinaPrije, KolicinaPoslije, NC, Marza, " + _
                                  "MarzaIznos, PDVID, PDVStopa, PDVIznos, Ambalaza, MPC, EAN) " + _
                           " VALUES (" & mIDInvS.ToString & "," & (j + 1).ToString & "," & dt.Rows(j).Item("IDArtikla").ToString & ", " & _
                           Replace(mSaldoP, ",", ".") & "," & If(chkKolPoslije.Checked = True, If(mSaldoP < 0, 0, Replace(mSaldoP, ",", ".")), 0) & "," & _
                           Replace(mNCP, ",", ".") & ",0,0," & _
                           mPorezP.ToString & "," & Replace(mPDV_PP, ",", ".") & ",0," & Replace(mPDV_IznosP, ",", ".") & "," & Replace(mMPCP, ",", ".") & ",'" & Replace(mEAN, "'", "''") & "')"

                myCommand.CommandText = sUpit
                myCommand.ExecuteNonQuery()

            Next
            pbInventura.Visible = False
            ' Commit happens only after the last item insert; any failed insert jumps to Catch and
            ' the header is rolled back with the items.
            myTran.Commit()
            dt = Nothing
            pbInventura.Visible = False
            lblNazivPLU.Visible = False
            btnPripremi.Enabled = True
            btnOdustani.Enabled = True
            poruka_radim(True, "", "")
            XtraMessageBox.Show(MLString.ml_string(4059, "INVENTURA PRIPREMLJENA !"), MLString.ml_string(4050, "PRIPREMA INVENTURE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            Try
                ' When the failure happens before BeginTransaction, myTran is still Nothing; the
                ' inner Try swallows the failed rollback so the cleanup below still runs.
                myTran.Rollback()
            Catch ex2 As Exception
            End Try
            btnPripremi.Enabled = True
            btnOdustani.Enabled = True
            pbInventura.Visible = False
            lblNazivPLU.Text = ""
            lblNazivPLU.Visible = False
            poruka_radim(True, "", "")
            XtraMessageBox.Show(MLString.ml_string(4060, "GREŠKA PRI PRIPREMI INVENTURE !") & Chr(13) & Chr(10) & ex.Message, MLString.ml_string(4061, "PRIPREMA INVENTURE!"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub
    ''' <summary>
    ''' Only warns when the option is switched on; its effect is applied in the item inserts of
    ''' btnPripremi_Click.
    ''' </summary>
    Private Sub chkKolPoslije_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkKolPoslije.CheckedChanged
        If chkKolPoslije.Checked = True Then
            XtraMessageBox.Show(MLString.ml_string(4062, "ODABIROM OVE OPCIJE U STAVKAMA INVENTURE ĆE SE UPISATI KOLIČINA NA INVENTURI JEDNAKA TRENUTNOJ ZALIHI !"), MLString.ml_string(4061, "PRIPREMA INVENTURE!"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    ''' <summary>
    ''' Runs the AzurirajNC procedure over whole days, from the start of mDatumOd's day to 23:59:59
    ''' on mDatumDo's day. Its errors are shown here and not rethrown, so the caller continues
    ''' preparing either way.
    ''' </summary>
    Private Sub AzurirajNCInv(ByVal mMT As Long, ByVal mDatumOd As Date, ByVal mDatumDo As Date)
        Dim sUpit As String = ""
        Dim myCommand As New SqlCommand(sUpit, myConnection)

        myCommand.CommandTimeout = 0
        Dim myParam As SqlParameter() = New SqlParameter(6) {}
        Try
            poruka_radim(False, "", "")
            Application.DoEvents()

            myParam(0) = New SqlParameter("@MT", SqlDbType.Int)
            ' @MT is taken from the form's current selection, which is the same value the caller
            ' passes in.
            myParam(0).Value = cboMT.SelectedValue
            myParam(1) = New SqlParameter("@dateStart", SqlDbType.DateTime)
            myParam(1).Value = Format(mDatumOd, "yyyy-MM-dd 00:00:00")
            myParam(2) = New SqlParameter("@dateEnd", SqlDbType.DateTime)
            myParam(2).Value = Format(mDatumDo, "yyyy-MM-dd 23:59:59")
            myParam(3) = New SqlParameter("@IDArtikla", SqlDbType.BigInt)
            myParam(3).Value = 0
            myParam(4) = New SqlParameter("@vrstaArtikla", SqlDbType.Int)
            myParam(4).Value = 100
            myParam(5) = New SqlParameter("@tip_nc", SqlDbType.Int)
            myParam(5).Value = mVrstaNC
            myParam(6) = New SqlParameter("@VPCInterna", SqlDbType.Int)
            myParam(6).Value = 0

            Dim dt As DataTable = Nothing
            dt = SelectFromSP("AzurirajNC", myParam, Nothing)
            ' SelectFromSP gives Nothing when the procedure fails.
            If dt Is Nothing Then Throw New Exception(MLString.ml_string(3556, "AŽURIRANJE NC"))

            poruka_radim(True, "", "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(MLString.ml_string(4060, "GREŠKA PRI PRIPREMI INVENTURE !") & Chr(13) & Chr(10) & ex.Message, MLString.ml_string(4061, "PRIPREMA INVENTURE!"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub
    ''' <summary>
    ''' Sets the form colour through postavi_boje and installs MsgBoxLocalizer as the active
    ''' DevExpress localizer, which affects every XtraMessageBox shown afterwards.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()

    End Sub
End Class
