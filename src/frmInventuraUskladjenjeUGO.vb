' Maintains an inventory-adjustment document for one MT, number and year: an InventuraG header
' with VrstaInventure 0 and VrstaSkladista 'U', plus its InventuraS items. Leaving the year or
' number field recomputes the next free number or loads the matching header through
' PostaviInventuru. PostaviInventuru sets the buttons from the header's closed, cancelled and
' locked flags and then fills the grid through PostaviStavke. Items are picked by EAN or by
' search, scaled in Izracunaj and written by btnSpremi_Click, which creates the header on the
' first save. Closing, deleting, printing and terminal import all act on the ID held in
' nudIDUskladjenje, so a document must be loaded before them.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports OpenNETCF.Desktop.Communication

Public Class frmInventuraUskladjenjeUGO
    ''' <summary>
    ''' True when PostojiLock reports that the loaded document's date, or the date just typed, lies
    ''' in a locked period. While it is True, PostaviInventuru disables saving, loading, closing and
    ''' deleting.
    ''' </summary>
    Dim LockPeriod As Boolean = False
    ''' <summary>
    ''' Stays False until the Shown event, so the year warnings in nudGodina_ValueChanged are
    ''' skipped while Load sets the year from code.
    ''' </summary>
    Dim mFormLoaded As Boolean = False
    ''' <summary>
    ''' Holds the last result of PostojiInventura, read only by the message check that directly
    ''' follows each call.
    ''' </summary>
    Dim mPostojiInventura As Boolean = False

    ''' <summary>
    ''' Applies the shared colour scheme and sets the global DevExpress localizer to MsgBoxLocalizer
    ''' for the message boxes shown afterwards.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    ''' <summary>
    ''' Escape works in two steps. With text in txtEAN it clears the field and keeps focus there;
    ''' only with an empty field does it close the form.
    ''' </summary>
    Private Sub frmInventuraUskladjenje_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then

            If txtEAN.Text <> "" Then
                txtEAN.Clear()
                txtEAN.Select()
            ElseIf txtEAN.Text = "" Then
                Me.Close()
            End If

        End If

    End Sub
    Private Sub frmInventuraUskladjenje_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mDatumZadnjegZBO As Date


        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' CLng(Val(...)) turns the stored default MT text into a number, giving 0 when nothing is
        ' stored.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        cboMT.Select()

        ' Unless Lorraren is "1", an open fiscal day is required. Returning here skips the year,
        ' number and stock-label setup.
        If GetSetting("Bratenex", "OM", "Lorraren", "0") = "0" Then
            If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Return
            End If
        End If

        ' Setting the year raises nudGodina_ValueChanged, which fills nudBroj with the next free
        ' number. mFormLoaded is still False, so no year warnings appear yet.
        mDatumZadnjegZBO = ZBO_Datum(cboMT.SelectedValue)

        nudGodina.Value = mDatumZadnjegZBO.Year
        dtpDatum.Value = Date.Now

        ' The returned number is discarded here, because nudBroj was already set through the year
        ' change.
        Call ZadnjaInvUskladjenje()

        ' The current-stock labels are shown only when TrenutnaZalihaDok is "1"; PostaviArtikl and
        ' PrikaziStavku fill lblZaliha under the same setting.
        If GetSetting("Bratenex", "OM", "TrenutnaZalihaDok", "0") = "1" Then
            lblZalihaTXT.Visible = True
            lblZaliha.Visible = True
        Else
            lblZalihaTXT.Visible = False
            lblZaliha.Visible = False
        End If

        ' With Aplikacija set to "0", the four editing buttons start out disabled.
        If GetSetting("Bratenex", "OM", "Aplikacija", "1") = "0" Then
            btnBriši.Enabled = False
            btnSpremi.Enabled = False
            btnZakljuci.Enabled = False
            btnUcitaj.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Returns the highest BrInventure among adjustment documents (VrstaSkladista 'U',
    ''' VrstaInventure 0) for the selected MT and year. It returns 0 when MT is not numeric, when no
    ''' document exists so MAX gives NULL, or when the query throws, since the exception is
    ''' swallowed. Callers add 1, so the first document of a year gets number 1. Example: numbers 1
    ''' to 4 exist for MT 3 in the chosen year, so 4 is returned and nudBroj becomes 5.
    ''' </summary>
    Public Function ZadnjaInvUskladjenje() As Long

        If Not IsNumeric(cboMT.SelectedValue) Then Exit Function
        Dim dt As DataTable
        Try
            dt = SelectResult("Select Max(BrInventure) as Br from InventuraG where VrstaSkladista='U' and MT=" & cboMT.SelectedValue & " And Godina = " & nudGodina.Value & " and VrstaInventure = 0", Nothing, True)
            If IsDBNull(dt.Rows(0)("Br")) = True Then Return 0
            ZadnjaInvUskladjenje = dt.Rows(0)("Br")
            dt = Nothing
        Catch ex As Exception
        End Try

    End Function
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub
    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus

    End Sub
    ''' <summary>
    ''' Enter is turned into Tab so the operator moves through the fields with the Enter key; the
    ''' other KeyDown handlers in this form that send Tab do the same.
    ''' </summary>
    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call SendKeys.Send(vbTab)
        End If
    End Sub
    ''' <summary>
    ''' This only warns when the document may not be made for the chosen MT on this database; focus
    ''' still leaves. The same check is repeated before saving, deleting, closing, importing and
    ''' deleting an item.
    ''' </summary>
    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            System.Windows.Forms.Application.DoEvents()
        End If
    End Sub
    Private Sub nudGodina_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.GotFocus
        nudGodina.Select(0, Len(nudGodina.Value))
    End Sub
    Private Sub nudGodina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudGodina.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call SendKeys.Send(vbTab)
        End If
    End Sub
    ''' <summary>
    ''' Leaving the year field recomputes the next free number for that year. An assignment outside
    ''' nudBroj's range throws, and that error is ignored.
    ''' </summary>
    Private Sub nudGodina_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.LostFocus
        Try
            nudBroj.Value = ZadnjaInvUskladjenje() + 1
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' The next number is refreshed first, even during Load. After the form is shown, a year other
    ''' than the current one asks for confirmation, and answering No returns focus to the year field
    ''' without changing its value. A date whose year differs from the chosen year only produces a
    ''' notice.
    ''' </summary>
    Private Sub nudGodina_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.ValueChanged
        Call PrikaziBrojDok()

        If mFormLoaded = False Then Exit Sub


        If nudGodina.Value <> Date.Now.Year Then
            If XtraMessageBox.Show(ml_string(3328, "Odabrana godina različita je od trenutne !!! ") & vbLf & ml_string(3329, "Želite li nastaviti ?"), ml_string(3330, "OPREZ"), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                nudGodina.Select()
                Exit Sub
            End If
        End If

        If DatePart(DateInterval.Year, dtpDatum.Value) <> nudGodina.Value Then
            XtraMessageBox.Show(ml_string(3331, "UPISANI DATUM NE ODGOVARA UPISANOJ GODINI!"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Puts the next free number into nudBroj and ignores any error from the assignment.
    ''' </summary>
    Private Sub PrikaziBrojDok()
        Try
            nudBroj.Value = ZadnjaInvUskladjenje() + 1
        Catch ex As Exception
        End Try

    End Sub
    Private Sub nudBroj_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBroj.GotFocus
        nudBroj.Select(0, Len(nudBroj.Value))
    End Sub
    Private Sub nudBroj_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudBroj.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call SendKeys.Send(vbTab)
        End If
    End Sub
    ''' <summary>
    ''' Leaving the number field loads the document with that MT, year and number, or prepares a new
    ''' one when none exists. This is the step that decides which document the form is editing.
    ''' </summary>
    Private Sub nudBroj_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBroj.LostFocus
        PostaviInventuru()
    End Sub
    Private Sub dtpDatum_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatum.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub dtpDatum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatum.ValueChanged
    End Sub
    ''' <summary>
    ''' Selecting all text on entry lets typing replace the whole note.
    ''' </summary>
    Private Sub txtNapomena_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNapomena.GotFocus
        txtNapomena.Select(0, Len(txtNapomena.Text))
        txtNapomena.Focus()
    End Sub
    Private Sub txtNapomena_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNapomena.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub txtNapomena_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNapomena.LostFocus
    End Sub
    Private Sub txtNapomena_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNapomena.TextChanged
    End Sub
    Private Sub txtEAN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.GotFocus
        txtEAN.Select(0, Len(txtEAN.Text))
        txtEAN.Focus()
    End Sub
    ''' <summary>
    ''' On Enter (key code 13), a typed code is looked up in the EAN table and the first matching
    ''' row gives the article ID. An empty field opens the article search form instead, and a result
    ''' of 0 is taken as no choice. Both paths continue in PostaviArtikl, and lookup errors are
    ''' shown as a message.
    ''' </summary>
    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown

        If e.KeyCode = 13 Then

            lblNazivArtikla.Text = ""

            If txtEAN.Text <> "" Then
                If Len(txtEAN.Text) = 0 Then
                    Poruka(ml_string(4030, "ŠIFRA / EAN ?"))
                    Exit Sub
                End If

                Try
                    ' Apostrophes are doubled so that a code containing one stays inside the SQL
                    ' string literal.
                    Dim dt = SelectResult("Select * from EAN where EAN='" & Replace(txtEAN.Text, "'", "''") & "'", Nothing, True)

                    If dt.Rows.Count = 0 Then
                        dt = Nothing
                        Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                        Exit Sub
                    End If

                    ' If several EAN rows match, only the first one is used.
                    nudIDArtikla.Value = dt.Rows(0)("IDArtikla")

                    Call PostaviArtikl(nudIDArtikla.Value)
                Catch ex As Exception
                    Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
                End Try
            Else

                frmFindPLU.nud0.Value = 2 'Šifra, EAN
                frmFindPLU.nud1.Value = 5 'Naziv
                frmFindPLU.nud2.Value = 3 'Skup
                frmFindPLU.nud3.Value = 999 'Podskup
                frmFindPLU.nud4.Value = 999
                frmFindPLU.nud5.Value = 999

                nudIDArtikla.Value = frmFindPLU.FindPLU(2, 5, 3, 0,
                                                        999, 999, 999, 0, False, 999, Nothing)

                If nudIDArtikla.Value = 0 Then
                    Exit Sub
                Else
                    Call PostaviArtikl(nudIDArtikla.Value)

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Fills the entry fields for the article in nudIDArtikla, in a fixed order. The article row
    ''' gives the name and tax ID, and an article whose Uskladjenje is 0 is rejected. The tax rate
    ''' comes from PoreziPDV, and NC comes from the stock state at the end of the document date. The
    ''' displayed code becomes the article's main EAN. Any error is shown as a message.
    ''' </summary>
    Private Sub PostaviArtikl(ByVal ID As Long)

        Dim EANprey As Boolean

        Try
            Dim dt = SelectResult("Select * From Artikli where ID=" & nudIDArtikla.Value, Nothing, True)
            lblNazivArtikla.Text = dt.Rows(0)("Naziv")
            nudPDVID.Value = dt.Rows(0)("Porez")

            ' The article must be flagged for adjustment. Otherwise the message names the article,
            ' the entry fields are cleared, and focus returns to the code field.
            If dt.Rows(0)("Uskladjenje") = 0 Then
                XtraMessageBox.Show(ml_string(3813, "ARTIKL ") & lblNazivArtikla.Text & ml_string(4159, " NIJE POSTAVLJEN ZA USKLAĐIVANJE!"), ml_string(4160, "UGO USKLAĐIVANJE ARTIKALA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtEAN.Clear()
                lblNazivArtikla.Text = ""
                nudIDArtikla.Value = 0
                txtEAN.Focus()
                Exit Sub

            End If

            Dim rsPDV = SelectResult("Select * from PoreziPDV where ID=" & nudPDVID.Value, Nothing, True)
            ' A missing tax rate is reported, but the method goes on and leaves nudPDVP unchanged
            ' (0 after NovaStavka).
            If rsPDV.Rows.Count = 0 Then
                XtraMessageBox.Show(ml_string(4179, "PDV NIJE DEFINIRAN !!!"), ml_string(4180, "PRETRAGA POREZA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtEAN.Select(0, Len(txtEAN.Text))
                txtEAN.Focus()

            Else
                nudPDVP.Value = rsPDV.Rows(0)("Stopa")

            End If

            ' The date is passed as the last second of the document day. When Nothing is returned,
            ' nudCijenaJMJ keeps its previous value.
            dt = mStanjeINCNaDanNEW(cboMT.SelectedValue, nudIDArtikla.Value, Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59"), mStanjeArtikala)
            If IsNothing(dt) = False Then

                nudCijenaJMJ.Value = dt.Rows(0)("NC")

            End If

            ' The row flagged GlavniEAN is preferred; with no such row, the first EAN row is used,
            ' and with no EAN rows at all the typed text stays. Example: rows A (not main) and B
            ' (main) give B, while rows A and C, neither of them main, give A.
            EANprey = False

            Dim dtEAN = SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value, Nothing, True)

            If dtEAN.Rows.Count > 0 Then

                For i = 0 To dtEAN.Rows.Count - 1

                    If dtEAN.Rows(i)("GlavniEAN") = True Then
                        txtEAN.Text = dtEAN.Rows(i)("EAN")
                        EANprey = True
                        Exit For
                    Else
                        EANprey = False
                    End If

                Next

                If EANprey = False Then txtEAN.Text = dtEAN.Rows(0)("EAN")
            End If

            dtEAN = Nothing

            ' The stock figure uses the same end-of-day date as the NC lookup and is shown only
            ' under TrenutnaZalihaDok "1".
            If GetSetting("Bratenex", "OM", "TrenutnaZalihaDok", "0") = "1" Then
                Dim mZalihaArtikla As Decimal

                mZalihaArtikla = 0
                mZalihaArtikla = ZalihaArtikla(cboMT.SelectedValue, Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59"), nudIDArtikla.Value)

                lblZaliha.Text = mZalihaArtikla
            End If

            ' Sending Tab moves focus to the next field once the article is set.
            Call SendKeys.Send(vbTab)
            dt = Nothing

        Catch ex As Exception
            Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Reloads the grid with the items of the document in nudIDUskladjenje, ordered by BrStavke,
    ''' with Iznos computed as KolicinaPoslije times NC. It then sets the next item number and
    ''' clears the entry fields.
    ''' </summary>
    Private Sub PostaviStavke()
        Dim dt = SelectResult(" SELECT InventuraS.BrStavke, InventuraS.EAN, Artikli.Naziv, " & _
                              " InventuraS.IDArtikla, InventuraS.KolicinaPrije, " & _
                              " InventuraS.KolicinaPoslije, InventuraS.PDVStopa, " & _
                              " InventuraS.PDVIznos, InventuraS.Ambalaza, InventuraS.MPC, " & _
                              " InventuraS.KolicinaPoslije * InventuraS.NC AS Iznos, " & _
                              " InventuraS.NC, InventuraS.UnesenaKolicina, " & _
                              " InventuraS.UnesenaCijena, InventuraS.UdioJMJ, " & _
                              " InventuraS.PDVID " & _
                              " FROM Artikli INNER JOIN " & _
                              " InventuraS ON Artikli.ID = InventuraS.IDArtikla " & _
                              " WHERE InventuraS.ID = " & nudIDUskladjenje.Value & _
                              " ORDER BY InventuraS.BrStavke ", Nothing, True)
        dgvInventura.DataSource = dt

        ' Because rows are ordered by BrStavke, the last row holds the highest item number, and
        ' the next item gets one more; an empty grid gives 1. Example: items 1, 2 and 3 give nudRB
        ' 4.
        If dgvInventura.RowCount > 0 Then
            nudRB.Value = dgvInventura.Rows(dgvInventura.RowCount - 1).Cells("BrStavke").Value + 1
        Else
            nudRB.Value = dgvInventura.RowCount + 1
        End If

        ' With no current cell, a grid row is not shown in the entry fields until it is clicked.
        ' Scrolling brings the last item into view.
        dgvInventura.CurrentCell = Nothing

        If dgvInventura.RowCount > 1 Then
            dgvInventura.FirstDisplayedScrollingRowIndex = dgvInventura.RowCount - 1
        End If

        NovaStavka()

    End Sub
    Private Sub txtEAN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.LostFocus
    End Sub
    Private Sub txtEAN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged
    End Sub
    Private Sub nudKolicina_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudKolicina.GotFocus
        nudKolicina.Select(0, Len(nudKolicina.Value))
    End Sub
    Private Sub nudKolicina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudKolicina.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call SendKeys.Send(vbTab)
        End If
    End Sub
    ''' <summary>
    ''' Leaving the quantity recomputes the derived quantity, price and tax fields.
    ''' </summary>
    Private Sub nudKolicina_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudKolicina.LostFocus

        Call Izracunaj()

    End Sub
    ''' <summary>
    ''' Derives the scaled values from the entry fields. nudCijena is nudCijenaJMJ times nudUdioJMJ,
    ''' nudKolicinaJMJ is nudKolicina times nudUdioJMJ, and nudPDV comes from IznosPoreza with the
    ''' rate and nudCijenaJMJ. Example: quantity 4, share 0.5 and NC 10 give nudKolicinaJMJ 2 and
    ''' nudCijena 5. btnSpremi_Click saves nudKolicinaJMJ as KolicinaPoslije.
    ''' </summary>
    Private Sub Izracunaj()


        nudCijena.Value = nudCijenaJMJ.Value * nudUdioJMJ.Value
        nudKolicinaJMJ.Value = nudKolicina.Value * nudUdioJMJ.Value

        nudPDV.Value = IznosPoreza(nudPDVP.Value, nudCijenaJMJ.Value)


    End Sub
    ''' <summary>
    ''' Syncs the form with the stored header for the current MT, number and year, then reloads the
    ''' items. Save, close and delete call it afterwards, so the buttons and status follow the
    ''' stored state.
    ''' </summary>
    Public Sub PostaviInventuru()
        Dim dtInv As New DataTable
        Try
            ' A document is identified by MT, number and year, with VrstaInventure 0 and
            ' VrstaSkladista 'U'. Any exception is reported, the loaded ID is cleared and
            ' editing is disabled.
            dtInv = SelectResult("Select * from InventuraG where MT=" & cboMT.SelectedValue & " and BrInventure=" & nudBroj.Value & " AND Godina = " & nudGodina.Value & " AND VrstaInventure = 0 and VrstaSkladista = 'U'", Nothing, True)
            ' A found header replaces the date, year, number and note with the stored values. When
            ' the year actually changes, nudGodina's ValueChanged recomputes nudBroj, and nudBroj
            ' is then set back to the stored number.
            If dtInv.Rows.Count > 0 Then
                dtpDatum.Value = dtInv.Rows(0)("Datum")
                nudGodina.Value = dtInv.Rows(0)("Godina")
                nudBroj.Value = dtInv.Rows(0)("BrInventure")
                txtNapomena.Text = dtInv.Rows(0)("Napomena")
                nudIDUskladjenje.Value = dtInv.Rows(0)("ID")
                LockPeriod = PostojiLock(dtInv.Rows(0)("Datum"), cboMT.SelectedValue)

                ' A closed document disables all four editing buttons, and the status text
                ' distinguishes a cancelled document (Storno) from one that is simply closed.
                If dtInv.Rows(0)("Zakljuceno") = True Then
                    btnSpremi.Enabled = False
                    btnUcitaj.Enabled = False
                    btnZakljuci.Enabled = False
                    btnBriši.Enabled = False

                    If dtInv.Rows(0)("Storno") = True Then
                        lblStatusDok.Text = ml_string(3336, "DOKUMENT STORNIRAN !")
                    Else
                        lblStatusDok.Text = ml_string(3337, "DOKUMENT ZAKLJUČEN !")
                    End If
                Else
                    btnSpremi.Enabled = True
                    btnUcitaj.Enabled = True
                    lblStatusDok.Text = ml_string(92, "DOKUMENT NIJE ZAKLJUČEN !")
                    btnZakljuci.Enabled = True
                    btnBriši.Text = ml_string(296, "Briši")
                    btnBriši.Enabled = True
                End If

                ' A locked period overrides an open document's state and appends a notice to the
                ' status text.
                If LockPeriod = True Then
                    btnSpremi.Enabled = False
                    btnUcitaj.Enabled = False
                    lblStatusDok.Text = lblStatusDok.Text & ml_string(3338, " PERIOD JE ZAKLJUČAN !")
                    btnZakljuci.Enabled = False
                    btnBriši.Text = ml_string(296, "Briši")
                    btnBriši.Enabled = False
                End If


                lblStatusDok.Visible = True
            Else
                ' With no stored header, the form is prepared for a new document with ID 0, which
                ' btnSpremi_Click reads as the signal to insert a header.
                lblStatusDok.Visible = False
                txtNapomena.Text = Nothing
                nudIDUskladjenje.Value = 0
                btnSpremi.Enabled = True
                btnUcitaj.Enabled = True
                lblStatusDok.Text = ""
                btnZakljuci.Enabled = True
                btnBriši.Text = ml_string(296, "Briši")
                btnBriši.Enabled = True

            End If

            dtInv = Nothing
            ' Items are reloaded whether or not a header was found.
            Call PostaviStavke()
        Catch ex As Exception
            nudIDUskladjenje.Value = 0
            btnSpremi.Enabled = False
            btnUcitaj.Enabled = False
            btnZakljuci.Enabled = False
            btnBriši.Enabled = False
            Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Resets the entry fields for the next item. The share becomes 1 so that Izracunaj leaves
    ''' quantities unscaled, nudPDVID becomes 1 and the other numbers 0. It also re-enables the code
    ''' field, which a grid click disables.
    ''' </summary>
    Public Sub NovaStavka()

        txtEAN.Text = Nothing
        lblNazivArtikla.Text = Nothing
        nudIDArtikla.Value = 0
        nudKolicina.Value = 0
        nudKolicinaJMJ.Value = 0
        nudCijena.Value = 0
        nudCijenaJMJ.Value = 0
        nudUdioJMJ.Value = 1
        nudPDV.Value = 0
        nudPDVID.Value = 1
        nudPDVP.Value = 0

        txtEAN.Enabled = True


    End Sub

    ''' <summary>
    ''' Saves the entry fields as one item, after the database check, the DozvolaOK right for
    ''' creating or editing, the fiscal-day check and a non-zero share. A new document gets its
    ''' header and first item in one transaction. For an existing document, the article's item is
    ''' inserted, or its stored quantity is replaced or increased if it is already there. After
    ''' commit, the form reloads from the database and clears the entry.
    ''' </summary>
    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click

        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            System.Windows.Forms.Application.DoEvents()
        Else
            If nudIDUskladjenje.Value = 0 Then
                If DozvolaOK(153, gUserID, True) = False Then Exit Sub 'Kreiraj dokument inventura
            Else
                If DozvolaOK(154, gUserID, True) = False Then Exit Sub  'Uredi dokument inventura
            End If

            If GetSetting("Bratenex", "OM", "Lorraren", "0") = "0" Then
                If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                    Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                    Exit Sub
                End If
            End If

            ' A zero share would make Izracunaj's derived quantity and price 0, so it is refused
            ' here.
            If nudUdioJMJ.Value = 0 Then
                Call Poruka(ml_string(4150, "UPIŠITE UDIO U JMJ"))
                nudUdioJMJ.Focus()
                Exit Sub
            End If

            Dim Komanda As String = ""
            Dim rsCMD As New System.Data.SqlClient.SqlCommand(Komanda, myConnection)
            Dim rs As New DataTable
            ' ZBO_Z is read once here and stored in column Z of a new header.
            Dim Zbroj As Long = ZBO_Z(cboMT.SelectedValue)
            Dim mID As Long
            Dim mNSiznos As Decimal
            Dim mNCiznos As Decimal
            Dim myTransaction As SqlClient.SqlTransaction
            Dim mZaliha As Decimal


            Try
                If nudIDUskladjenje.Value = 0 Then

                    Dim mPredBroj As Integer = 0

                    ' The header ID is built as text and then converted to Long: MT padded to 5
                    ' digits, the last two digits of the year, the digits 0 and 0, and the number
                    ' padded to 9 digits. Example: MT 12, year 2024 and number 7 give
                    ' "00012"+"24"+"0"+"0"+"000000007", which is 122400000000007. The same MT,
                    ' year and number therefore always map to the same ID.
                    mID = CStr(cboMT.SelectedValue).PadLeft(5, "0") & Microsoft.VisualBasic.Mid(Trim(nudGodina.Value), 3, 2).PadLeft(2, "0") & mPredBroj & "0" & CStr(nudBroj.Value).PadLeft(9, "0")


                    ' IDENTITY_INSERT is switched on only around this insert so that the computed
                    ' ID can be written to the identity column. The note and the user name go in
                    ' as parameters.
                    Komanda = "SET IDENTITY_INSERT InventuraG ON; INSERT INTO InventuraG " & _
                              "(ID, Godina, MT, BrInventure, VrstaInventure, Datum, " & _
                              "Napomena, IznosPrije, IznosPoslije, Zakljuceno, Storno, " & _
                              "VrstaSkladista, UserOrg, DatumOrg, ExportZaklj,ExportStorno, Z) " & _
                              "VALUES (" & CStr(mID) & "," & CStr(nudGodina.Value) & "," & cboMT.SelectedValue & "," & nudBroj.Value & "," & "0,'" & Format(dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") & "',@Napomena,0,0,0,0,'U',@UserOrg,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "',0,0," & Zbroj & "); SET IDENTITY_INSERT InventuraG OFF "
                    rsCMD.Parameters.AddWithValue("@Napomena", txtNapomena.Text)
                    rsCMD.Parameters.AddWithValue("@UserOrg", My.User.Name)


                    ' KolicinaPrije is the stock at the end of the document date, read before the
                    ' transaction starts.
                    mZaliha = 0
                    mZaliha = ZalihaArtikla(cboMT.SelectedValue, Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59"), nudIDArtikla.Value)

                    ' Header and first item share one transaction, so a failed item insert also
                    ' rolls back the header.
                    myTransaction = myConnection.BeginTransaction
                    rsCMD.Transaction = myTransaction
                    rsCMD.CommandText = Komanda
                    rsCMD.ExecuteNonQuery()

                    ' The ID is set before the item insert so that the item refers to it. The
                    ' catch block resets it to 0 if the transaction is rolled back.
                    nudIDUskladjenje.Value = mID

                    ' Decimals become text in the current culture, so commas are replaced with
                    ' dots to form SQL literals; for example, 2,5 becomes 2.5. Marza, MarzaIznos,
                    ' Ambalaza and MPC are written as 0.
                    Komanda = "INSERT INTO InventuraS " & _
                                        " (ID, BrStavke, IDArtikla, KolicinaPrije, KolicinaPoslije, NC, Marza, MarzaIznos, PDVID, " & _
                                        "PDVStopa, PDVIznos, Ambalaza, MPC, EAN, UnesenaKolicina, UnesenaCijena, UdioJMJ) " & _
                                        " VALUES (" & nudIDUskladjenje.Value & "," & nudRB.Value & "," & nudIDArtikla.Value & ", " & Replace(mZaliha, ",", ".") & "," & Replace(nudKolicinaJMJ.Value, ",", ".") & "," & Replace(nudCijenaJMJ.Value, ",", ".") & ",0,0," & nudPDVID.Value & "," & Replace(nudPDVP.Value, ",", ".") & "," & Replace(nudPDV.Value, ",", ".") & ",0,0,@EAN," & Replace(nudKolicina.Value, ",", ".") & "," & Replace(nudCijena.Value, ",", ".") & "," & Replace(nudUdioJMJ.Value, ",", ".") & ")"
                    ' The @Napomena and @UserOrg parameters added earlier stay on the command,
                    ' while this statement uses only @EAN.
                    rsCMD.Parameters.AddWithValue("@EAN", txtEAN.Text)

                    rsCMD.CommandText = Komanda
                    rsCMD.ExecuteNonQuery()


                Else
                    ' A row for the same article in this document is updated instead of a second
                    ' row being inserted.
                    rs = SelectResult("Select * from InventuraS where ID=" & nudIDUskladjenje.Value & " and IDArtikla = " & nudIDArtikla.Value, Nothing, True)

                    If rs.Rows.Count = 0 Then
                        Dim mZalihaIN As Decimal

                        mZalihaIN = 0
                        mZalihaIN = ZalihaArtikla(cboMT.SelectedValue, Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59"), nudIDArtikla.Value)
                        Komanda = "INSERT INTO InventuraS " & _
                                        " (ID, BrStavke, IDArtikla, KolicinaPrije, KolicinaPoslije, NC, Marza, MarzaIznos, PDVID, " & _
                                        "PDVStopa, PDVIznos, Ambalaza, MPC, EAN, UnesenaKolicina, UnesenaCijena, UdioJMJ) " & _
                                        " VALUES (" & nudIDUskladjenje.Value & "," & nudRB.Value & "," & nudIDArtikla.Value & ", " & Replace(mZalihaIN, ",", ".") & "," & Replace(nudKolicinaJMJ.Value, ",", ".") & "," & Replace(nudCijenaJMJ.Value, ",", ".") & ",0,0," & nudPDVID.Value & "," & Replace(nudPDVP.Value, ",", ".") & "," & Replace(nudPDV.Value, ",", ".") & ",0,0,@EAN," & Replace(nudKolicina.Value, ",", ".") & "," & Replace(nudCijena.Value, ",", ".") & "," & Replace(nudUdioJMJ.Value, ",", ".") & ")"
                        rsCMD.Parameters.AddWithValue("@EAN", txtEAN.Text)
                    Else

                        ' The dialog defaults to No. Yes replaces the stored quantities and No
                        ' adds to them. Example: stored KolicinaPoslije 10 and new nudKolicinaJMJ
                        ' 3 give 3 after Yes and 13 after No, and UnesenaKolicina changes the same
                        ' way from nudKolicina. UdioJMJ is overwritten in both cases, while NC and
                        ' the tax columns keep their stored values.
                        If XtraMessageBox.Show(ml_string(4022, "Želite li unijeti ispravak količine ?") & vbCrLf & ml_string(4023, "Ukoliko kliknete 'Da', prije unesena količina ( ") & Format(rs.Rows(0)("KolicinaPoslije"), "#,##0.000") & ml_string(4024, " ) bit će zamijenjena.") & vbCrLf & ml_string(4025, "U protivnom prije unesena količina ( ") & Format(rs.Rows(0)("KolicinaPoslije"), "#,##0.000") & ml_string(4026, " ) bit će uvećana za ") & Format(nudKolicinaJMJ.Value, "#,##0.000"), ml_string(4027, "Provjera unosa"), MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then

                            mNSiznos = nudKolicina.Value
                            mNCiznos = nudKolicinaJMJ.Value

                        Else

                            mNSiznos = rs.Rows(0)("UnesenaKolicina") + nudKolicina.Value
                            mNCiznos = rs.Rows(0)("KolicinaPoslije") + nudKolicinaJMJ.Value

                        End If

                        Komanda = "UPDATE InventuraS SET " & _
                                        " KolicinaPoslije = " & Replace(mNCiznos, ",", ".") & ", UnesenaKolicina=" & Replace(mNSiznos, ",", ".") & ", UdioJMJ=" & Replace(nudUdioJMJ.Value, ",", ".") & _
                                        " WHERE ID = " & nudIDUskladjenje.Value & " AND IDArtikla = " & nudIDArtikla.Value

                    End If

                    ' For an existing document, only this single statement runs inside the
                    ' transaction.
                    myTransaction = myConnection.BeginTransaction
                    rsCMD.Transaction = myTransaction
                    rsCMD.CommandText = Komanda
                    rsCMD.ExecuteNonQuery()


                End If

                ' After commit, PostaviInventuru reloads the header state and the items; the entry
                ' fields are cleared again, and focus returns to the code field.
                rsCMD.Transaction.Commit()
                Call PostaviInventuru()
                Call NovaStavka()
                txtEAN.Select()

            Catch ex As Exception
                ' If the error came before a transaction was started, nothing is rolled back.
                ' After a rollback for a new document, the ID goes back to 0, so the next save
                ' inserts the header again.
                If rsCMD.Transaction IsNot Nothing Then
                    rsCMD.Transaction.Rollback()
                    If mID <> 0 Then nudIDUskladjenje.Value = 0
                End If
                XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbCrLf & ex.Message, ml_string(4161, "SPREMANJE STAVKE USKLAĐENJA"), MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try
        End If

    End Sub
    ''' <summary>
    ''' Clicking a row shows that item in the entry fields and disables the code field, so the next
    ''' save targets the same article.
    ''' </summary>
    Private Sub InventuraDataGridView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvInventura.Click
        txtEAN.Enabled = False
        PrikaziStavku()
    End Sub
    ''' <summary>
    ''' Copies the selected row into the entry fields, recomputes the derived values and refreshes
    ''' the optional stock label. Errors, such as having no selected row, are ignored and can leave
    ''' the fields partly filled.
    ''' </summary>
    Private Sub PrikaziStavku()
        Try
            nudRB.Value = dgvInventura.SelectedRows(0).Cells("BrStavke").Value
            txtEAN.Text = dgvInventura.SelectedRows(0).Cells("EAN").Value
            lblNazivArtikla.Text = dgvInventura.SelectedRows(0).Cells("Naziv").Value
            nudKolicina.Value = dgvInventura.SelectedRows(0).Cells("UnesenaKolicina").Value
            nudKolicinaJMJ.Value = dgvInventura.SelectedRows(0).Cells("KolicinaPoslije").Value
            nudIDArtikla.Value = dgvInventura.SelectedRows(0).Cells("IDArtikla").Value
            nudCijena.Value = dgvInventura.SelectedRows(0).Cells("UnesenaCijena").Value
            nudCijenaJMJ.Value = dgvInventura.SelectedRows(0).Cells("NC").Value
            nudUdioJMJ.Value = dgvInventura.SelectedRows(0).Cells("UdioJMJ").Value
            nudPDVID.Value = dgvInventura.SelectedRows(0).Cells("PDVID").Value
            nudPDVP.Value = dgvInventura.SelectedRows(0).Cells("PDVStopa").Value
            nudPDV.Value = dgvInventura.SelectedRows(0).Cells("PDVIznos").Value
            ' Izracunaj recomputes nudCijena and nudKolicinaJMJ from the stored share, replacing
            ' the values just read from UnesenaCijena and KolicinaPoslije.
            Call Izracunaj()


            If GetSetting("Bratenex", "OM", "TrenutnaZalihaDok", "0") = "1" Then
                Dim mZalihaArtikla As Decimal
                mZalihaArtikla = 0
                mZalihaArtikla = ZalihaArtikla(cboMT.SelectedValue, Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59"), nudIDArtikla.Value)

                lblZaliha.Text = mZalihaArtikla
            End If

        Catch ex As Exception
        End Try
    End Sub
    Private Sub InventuraDataGridView_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvInventura.CellContentClick
    End Sub
    ''' <summary>
    ''' Deletes the whole document after the database, fiscal-day, DozvolaOK and confirmation
    ''' checks. It acts only when the button caption equals the translated "Briši" text, which
    ''' PostaviInventuru sets for open, locked and new documents.
    ''' </summary>
    Private Sub btnBriši_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBriši.Click

        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            System.Windows.Forms.Application.DoEvents()
        Else
            If GetSetting("Bratenex", "OM", "Lorraren", "0") = "0" Then
                If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                    Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                    Exit Sub
                End If
            End If

            Dim Komanda As String = ""
            Dim rsCMD As New System.Data.SqlClient.SqlCommand(Komanda, myConnection)
            Dim rs As New DataTable
            Dim Datumdok As Date = ZBO_Datum(cboMT.SelectedValue)
            Dim myTransaction As SqlClient.SqlTransaction


            If btnBriši.Text = ml_string(296, "Briši") Then

                If DozvolaOK(154, gUserID, True) = False Then Exit Sub 'Uredi dokument inventura

                If XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(3350, "Brisanje dokumenta"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
                Try
                    ' Items are removed before their header, and both deletes share one
                    ' transaction, so a failure in either one rolls back both.
                    rsCMD.Connection = myConnection
                    myTransaction = myConnection.BeginTransaction
                    rsCMD.Transaction = myTransaction

                    rsCMD.CommandText = "Delete FROM InventuraS WHERE ID = " & nudIDUskladjenje.Value
                    rsCMD.ExecuteNonQuery()
                    rsCMD.CommandText = "Delete FROM InventuraG WHERE ID = " & nudIDUskladjenje.Value
                    rsCMD.ExecuteNonQuery()

                    myTransaction.Commit()
                    ' With the header gone, PostaviInventuru finds nothing for the number and
                    ' prepares an empty new document.
                    Call PostaviInventuru()
                    cboMT.Select()
                    txtEAN.Enabled = True
                    Poruka(ml_string(4162, "DOKUMENT USKLAĐENJA USPJEŠNO OBRISAN"))

                Catch ex As Exception
                    rsCMD.Transaction.Rollback()
                    XtraMessageBox.Show(ml_string(4039, "GREŠKA PRI BRISANJU !"), ml_string(4163, "BRISANJE USKLAĐENJA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub

                End Try

            End If

        End If

    End Sub
    ''' <summary>
    ''' Closes the loaded document. After the checks, the closing date is chosen and refused if
    ''' PostojiInventura reports a conflicting closed inventory. The date is then passed to
    ''' DatumZakljDok and written with Zakljuceno=1 in one UPDATE. The form reloads whether the
    ''' update succeeds or fails.
    ''' </summary>
    Private Sub btnZakljuci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZakljuci.Click

        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            System.Windows.Forms.Application.DoEvents()
        Else
            If DozvolaOK(155, gUserID, True) = False Then Exit Sub
            ' A document with no items cannot be closed. The grid's row count is used, so values
            ' still sitting in the entry fields do not count.
            If dgvInventura.RowCount = 0 Then
                XtraMessageBox.Show(ml_string(3356, "DOKUMENT KOJI NE SADRŽI STAVKE NIJE MOGUĆE ZAKLJUČITI."), ml_string(4181, "INVENTURA USKLAĐENJE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If GetSetting("Bratenex", "OM", "Lorraren", "0") = "0" Then
                If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                    Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                    Exit Sub
                End If
            End If

            If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3359, "ZAKLJUČENJE DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            Dim Komanda As String = ""
            Dim rsCMD As New System.Data.SqlClient.SqlCommand(Komanda, myConnection)
            Dim Zbroj As Long = ZBO_Z(cboMT.SelectedValue)


            ' The header is read again to confirm that it still exists and to get its stored
            ' Datum.
            Dim rsInv As DataTable = SelectResult("select Datum from InventuraG where ID=" & nudIDUskladjenje.Value, Nothing, True)

            If rsInv.Rows.Count = 0 Then
                XtraMessageBox.Show(ml_string(4165, "ID INVENTURE USKLAĐENJA ") & nudIDUskladjenje.Value & ml_string(3358, " NE POSTOJI U BAZI."), ml_string(4182, "USKLAĐENJE UGO"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub

            Else


                Dim DatumDok As Date = ZBO_Datum(cboMT.SelectedValue)
                Dim FiskalniDan As Boolean
                Dim DatumZaklj As Date

                ' FiskalniDan counts as on ("1") when nothing is stored.
                If GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1" Then
                    FiskalniDan = True
                Else
                    FiskalniDan = False
                End If

                ' With FiskalniDan, the closing date is the ZBO_Datum date plus the current time;
                ' otherwise it is the document's own date plus the current time. IIf evaluates
                ' both branches, and the chosen string is converted to Date. Example: a document
                ' dated D and closed at 14:20:00 without FiskalniDan gets D 14:20:00.
                DatumZaklj = IIf(FiskalniDan = True, DatumDok & " " & Format(Date.Now, "HH:mm:ss"), Format(rsInv.Rows(0)("Datum"), "yyyy-MM-dd") & " " & Format(Date.Now, "HH:mm:ss"))

                mPostojiInventura = PostojiInventura(DatumZaklj, cboMT.SelectedValue, "U") 'ako postoji zaključena inventura, dokument se ne može zaključiti s datumom prije datuma zaključene inventure

                If mPostojiInventura Then
                    XtraMessageBox.Show(ml_string(4167, "Datum zaključenja dokumenta ne može biti prije već zaključene inventure!"), ml_string(4168, "Provjera da li postoji zaključena inventura"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub

                End If

                ' DatumZakljDok is called before the transaction, with 7, the closing date,
                ' storage kind "U" and the MT.
                Call DatumZakljDok(7, DatumZaklj, "U", cboMT.SelectedValue)


                Try
                    Dim myTransaction As SqlClient.SqlTransaction
                    myTransaction = myConnection.BeginTransaction
                    rsCMD.Transaction = myTransaction

                    ' With FiskalniDan, Datum is also moved to the closing date. Without it,
                    ' DatumZaklj copies the stored Datum, so the date computed above is not
                    ' written.
                    If GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1" Then
                        Komanda = "Update InventuraG SET Z=" & Zbroj & ",SmartCommStatus=1,Zakljuceno=1, " & _
                                      "Datum='" & Format(DatumZaklj, "yyyy-MM-dd HH:mm:ss") & "', " & _
                                      "DatumZaklj='" & Format(DatumZaklj, "yyyy-MM-dd HH:mm:ss") & "', " & _
                                      "UserZaklj=@UserZaklj," & _
                                      "RealDatumZaklj='" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE ID=" & nudIDUskladjenje.Value
                    Else
                        Komanda = "Update InventuraG SET Z=" & Zbroj & ",SmartCommStatus=1,Zakljuceno=1, " & _
                             "DatumZaklj=Datum, " & _
                             "UserZaklj=@UserZaklj," & _
                             "RealDatumZaklj='" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE ID=" & nudIDUskladjenje.Value

                    End If
                    ' The closing user is passed as a parameter, and RealDatumZaklj records the
                    ' actual time of closing.
                    rsCMD.Parameters.AddWithValue("@UserZaklj", My.User.Name)

                    rsCMD.CommandText = Komanda
                    rsCMD.ExecuteNonQuery()
                    rsCMD.Transaction.Commit()
                    Poruka(ml_string(4169, "DOKUMENT USKLAĐENJA USPJEŠNO ZAKLJUČEN"))
                Catch ex As Exception
                    rsCMD.Transaction.Rollback()
                    XtraMessageBox.Show(ml_string(4170, "GREŠKA PRI ZAKLJUČENJU !") & vbCrLf & ex.Message, ml_string(4171, "ZAKLJUČENJE USKLAĐENJA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
                ' Reloading disables the editing buttons once Zakljuceno is set, and the code
                ' field is enabled again.
                Call PostaviInventuru()
                txtEAN.Enabled = True
            End If


        End If

    End Sub

    ''' <summary>
    ''' Prints the loaded document through the report viewer form. Only items whose KolicinaPoslije
    ''' differs from KolicinaPrije are included, ordered by name, with the article's Sifra in
    ''' brackets after the name when it is not empty. The report parameters receive translated
    ''' captions, the user's company details, program and machine information, and the document
    ''' fields from the form.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Dim dt As DataTable

        Try
            ' poruka_radim is called with False before the work and with True after it or after an
            ' error; a failure of this first call is ignored.
            poruka_radim(False, "", "")
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception
        End Try

        Try
            Dim mSQL As String = " SELECT InventuraS.BrStavke, InventuraS.EAN, case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, InventuraS.IDArtikla, InventuraS.KolicinaPrije, " & _
                                      "InventuraS.KolicinaPoslije, InventuraS.PDVStopa, " & _
                                      "InventuraS.PDVIznos, InventuraS.Ambalaza, InventuraS.MPC, " & _
                                      "InventuraS.KolicinaPoslije * InventuraS.NC AS Iznos, " & _
                                      "InventuraS.NC,InventuraS.MarzaIznos,InventuraS.PDVIZnos " & _
                                 " FROM Artikli INNER JOIN " & _
                                 "InventuraS ON Artikli.ID = InventuraS.IDArtikla " & _
                                 "WHERE InventuraS.ID = " & nudIDUskladjenje.Value & " AND InventuraS.KolicinaPoslije <> InventuraS.KolicinaPrije " & _
                                 "ORDER BY Artikli.Naziv"

            dt = SelectResult(mSQL, Nothing, True)
            Dim Izvjestaj = New rptInventuraUskladjenjaUGO
            Izvjestaj.SetDataSource(dt)

            frmCR.CrystalReportViewer1.ReportSource = Izvjestaj

            Izvjestaj.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            Izvjestaj.SetParameterValue("mBrojInventure", ml_string(6385, "Broj inventure:"))
            Izvjestaj.SetParameterValue("mDatumInventure", ml_string(935, "Datum inventure:"))
            Izvjestaj.SetParameterValue("mRB", ml_string(57, "RB"))
            Izvjestaj.SetParameterValue("mNaziv", ml_string(61, "Naziv"))
            Izvjestaj.SetParameterValue("mZalihaPrije", ml_string(940, "Zaliha prije"))
            Izvjestaj.SetParameterValue("mUnesenaKolicina", ml_string(6397, "Unesena količina"))
            Izvjestaj.SetParameterValue("mNC", ml_string(117, "NC"))
            Izvjestaj.SetParameterValue("mIznos", ml_string(633, "Iznos"))
            Izvjestaj.SetParameterValue("mVisak", ml_string(6388, "Višak"))
            Izvjestaj.SetParameterValue("mManjak", ml_string(6389, "Manjak"))
            Izvjestaj.SetParameterValue("mPotpis", ml_string(6391, "Potpis:"))
            Izvjestaj.SetParameterValue("NaslovDokumenta", ml_string(6398, "INVENTURA USKLAĐENJA"))
            Izvjestaj.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            Izvjestaj.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            Izvjestaj.SetParameterValue("Tel", mTelefon)
            Izvjestaj.SetParameterValue("Fax", mFax)
            Izvjestaj.SetParameterValue("Ziro", mZiro)
            Izvjestaj.SetParameterValue("MB", mOIB)
            Izvjestaj.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            Izvjestaj.SetParameterValue("mFax", ml_string(23, "Fax:"))
            Izvjestaj.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            Izvjestaj.SetParameterValue("mMB", ml_string(15, "OIB:"))

            Izvjestaj.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

            Izvjestaj.SetParameterValue("MT", cboMT.Text)
            Izvjestaj.SetParameterValue("Datum", dtpDatum.Value)
            Izvjestaj.SetParameterValue("Broj", nudBroj.Value.ToString & " / " & nudGodina.Value.ToString)
            Izvjestaj.SetParameterValue("Napomena", txtNapomena.Text)
            Izvjestaj.SetParameterValue("StatusDokumenta", lblStatusDok.Text)
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")

        Catch ex As Exception
            poruka_radim(True, "", "")
            Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)

        End Try

    End Sub

    Private Sub nudKolicina_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKolicina.ValueChanged

    End Sub

    ''' <summary>
    ''' Imports counted items from the terminal, after the database and fiscal-day checks and a
    ''' confirmation. For any RTModel other than "2", the program named in RTProgram is run hidden
    ''' and awaited. For "2", the file is copied from the device over RAPI and then deleted there.
    ''' After a second confirmation, the loader for the model reads the data for the MT; on success
    ''' RTVrstaDokumenta and RTMT are set and frmInventuraSKasa is shown.
    ''' </summary>
    Private Sub btnUcitaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUcitaj.Click
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            System.Windows.Forms.Application.DoEvents()
        Else
            If GetSetting("Bratenex", "OM", "Lorraren", "0") = "0" Then
                If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                    Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                    Exit Sub
                End If
            End If

            If XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(4115, "Povlačenje podataka s RT-a."), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

            Dim apepe As New RAPI
            Dim PokretacRT As String
            Dim ex As Exception
            Dim ok As Boolean

            If GetSetting("Bratenex", "OM", "RTModel", "0") <> "2" Then

                PokretacRT = GetSetting("Bratenex", "OM", "RTProgram", "C:\")

                Try
                    ' Shell waits with no time limit (-1) until the program exits, so the form is
                    ' blocked until then. If the program cannot be started, the import stops.
                    Shell(PokretacRT, AppWinStyle.Hide, True, -1)
                Catch ex
                    XtraMessageBox.Show(ml_string(3382, "GREŠKA") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End Try

            Else

                'POVLACENJE DATOTEKE IZ RT-a PODATAKA ZA INVENTURU USKLADJENJA

                If GetSetting("Bratenex", "OM", "RTModel", "0") = "2" Then

                    poruka_radim(False, ml_string(4119, "PRIČEKAJTE POVLAČIM PODATKE SA TERMINALA..."), "")
                    System.Windows.Forms.Application.DoEvents()
                    ' SourceFile is the local path and DestinationFile the path on the device.
                    ' CopyFileFromDevice takes the local name first, so the device file is copied
                    ' to the computer, overwriting any local copy.
                    Dim SourceFile As String = mSmartOfficeTalvenor & "\PT-90\GET\Dok.txt"
                    Dim DestinationFile As String = "\SmartHandy\SYNC\SEND\Dok.txt"
                    Try

                        ' Without a connected device, the notice stays up for two seconds and then
                        ' the import stops.
                        If apepe.DevicePresent = True Then

                            apepe.Connect()

                            If apepe.Connected = True Then
                                apepe.CopyFileFromDevice(SourceFile, DestinationFile, True)

                            End If
                        Else
                            poruka_radim(False, ml_string(4120, "TERMINAL NIJE PRIKLJUČEN NA RAČUNALO !"), "")
                            System.Windows.Forms.Application.DoEvents()
                            System.Threading.Thread.Sleep(2000)
                            poruka_radim(True, "", "")
                            Exit Sub

                        End If

                        poruka_radim(True, "", "")

                        XtraMessageBox.Show(ml_string(4121, "PODACI UREDNO POVUČENI !"), ml_string(4122, "POVLAČENJE PODATAKA SA RT-a"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                        System.Windows.Forms.Application.DoEvents()

                        ' After a successful transfer, the file on the device is deleted.
                        apepe.DeleteDeviceFile(DestinationFile)

                        XtraMessageBox.Show(ml_string(4123, "DATOTEKA Dok.txt NA TERMINALU USPJEŠNO OBRISANA !"), ml_string(4122, "POVLAČENJE PODATAKA SA RT-a"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                        System.Windows.Forms.Application.DoEvents()

                    Catch ex
                        poruka_radim(True, "", "")
                        XtraMessageBox.Show(ml_string(4124, "GREŠKA - PODACI NISU POVUČENI !") & vbCrLf & ex.Message, ml_string(4125, "SLANJE PODATAKA NA RT"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                        If apepe.Connected Then apepe.Disconnect()
                        Return

                    End Try

                End If

            End If

            ' Answering No disconnects from the device and loads nothing.
            If XtraMessageBox.Show(ml_string(4126, "ŽELITE LI UČITATI PODATKE?"), ml_string(4127, "UČITAVANJE SA RT-A"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                If apepe.Connected Then apepe.Disconnect()
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor

            ok = False

            ' Each RTModel value from "0" to "3" selects its own loader, and "0" is split further
            ' by RTVerzija. Any other value leaves ok False and ends in the error message.
            If GetSetting("Bratenex", "OM", "RTModel", "0") = "0" Then

                If GetSetting("Bratenex", "OM", "RTVerzija", "1") = "2" Then
                    ok = FormulaF734(cboMT.SelectedValue)
                Else
                    ok = FormulaNova(cboMT.SelectedValue)
                End If

            ElseIf GetSetting("Bratenex", "OM", "RTModel", "0") = "1" Then
                ok = ZebexPDL20(cboMT.SelectedValue)

            ElseIf GetSetting("Bratenex", "OM", "RTModel", "0") = "2" Then
                ok = Argox_PT90(cboMT.SelectedValue)
                ' After a successful load for model "2", a BRISI folder is created on the device.
                If ok Then apepe.CreateDeviceDirectory("\SmartHandy\SYNC\BRISI")

            ElseIf GetSetting("Bratenex", "OM", "RTModel", "0") = "3" Then

                ok = Cipherlab8200(cboMT.SelectedValue)
            End If

            If ok Then

                Me.Cursor = Cursors.Default

                XtraMessageBox.Show(ml_string(4128, "Podaci s RT-a uspješno preneseni ! "), ml_string(4164, "Inventura usklađenje"), MessageBoxButtons.OK, MessageBoxIcon.Information)

                RTVrstaDokumenta = RTDokument.InventuraUskladjenje
                RTMT = cboMT.SelectedValue
                frmInventuraSKasa.Show()

            Else

                Me.Cursor = Cursors.Default

                XtraMessageBox.Show(ml_string(4174, "Greška pri kreiranju inventure usklađenja s podacima iz RT-a. "), ml_string(4175, "RT inventura usklađenja"), MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If

            Me.Cursor = Cursors.Default
            If apepe.Connected Then apepe.Disconnect()

        End If

    End Sub
    Private Sub nudCijena_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudCijena.GotFocus
        nudCijena.Select(0, Len(nudCijena.Value))
    End Sub
    Private Sub nudCijena_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudCijena.ValueChanged


    End Sub
    Private Sub nudUdioJMJ_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudUdioJMJ.GotFocus
        nudUdioJMJ.Select(0, Len(nudUdioJMJ.Value))
    End Sub
    Private Sub nudUdioJMJ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudUdioJMJ.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call SendKeys.Send(vbTab)
        End If
    End Sub
    ''' <summary>
    ''' Leaving the share field recomputes the derived quantity, price and tax fields.
    ''' </summary>
    Private Sub nudUdioJMJ_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudUdioJMJ.LostFocus
        Call Izracunaj()
    End Sub
    Private Sub nudUdioJMJ_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudUdioJMJ.ValueChanged


    End Sub

    ''' <summary>
    ''' Delete (key code 46) removes the selected item, and other keys do nothing. Deletion is
    ''' refused when the database check fails, when btnZakljuci is disabled (closed, locked, or
    ''' disabled through Aplikacija), or when the grid is empty.
    ''' </summary>
    Private Sub dgvInventura_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvInventura.KeyDown

        If e.KeyCode = 46 AndAlso SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            System.Windows.Forms.Application.DoEvents()
        Else
            If e.KeyCode = 46 Then 'Delete 
                If btnZakljuci.Enabled = False Or dgvInventura.RowCount = 0 Then Exit Sub
                If XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(4183, "Brisanje stavke"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

                Try
                    ' The item is deleted and every later item of the document moves down by one,
                    ' so item numbers stay without gaps. Example: with items 1 to 5, deleting 3
                    ' turns the old 4 and 5 into 3 and 4.
                    Dim StrBrisi As String = "DELETE FROM InventuraS where ID = " & nudIDUskladjenje.Value & " and BrStavke=" & dgvInventura.SelectedRows(0).Cells("BrStavke").Value & ";" &
                                             "UPDATE InventuraS set BrStavke = BrStavke-1 where ID = " & nudIDUskladjenje.Value & " and BrStavke >" & dgvInventura.SelectedRows(0).Cells("BrStavke").Value

                    Dim rsBrisi As New System.Data.SqlClient.SqlCommand(StrBrisi, myConnection)
                    rsBrisi.CommandText = StrBrisi
                    rsBrisi.ExecuteNonQuery()
                    ' Reloading the grid also sets nudRB to the new next number.
                    PostaviStavke()
                    txtEAN.Text = Nothing
                    lblNazivArtikla.Text = Nothing
                    nudKolicina.Value = 0
                    txtEAN.Enabled = True
                    txtEAN.Focus()
                Catch ex As Exception
                    Poruka(ml_string(3362, "GREŠKA PRI BRISANJU ! (") & ex.Message & ")")
                End Try

            End If
        End If

    End Sub

    Private Sub nudBroj_MarginChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudBroj.MarginChanged
    End Sub
    Private Sub nudBroj_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudBroj.ValueChanged
    End Sub
    ''' <summary>
    ''' Checks a new date when focus leaves, but only while the document can still be closed. A year
    ''' mismatch only warns. A locked period, or a closed inventory that rules the date out, resets
    ''' the date to today. An open VrstaInventure 1 document on the same day for this MT moves the
    ''' date one day forward. Each reset returns focus to the field, so the checks run again when it
    ''' is left.
    ''' </summary>
    Private Sub dtpDatum_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDatum.LostFocus
        Dim rs As DataTable

        If btnZakljuci.Enabled = False Then Exit Sub

        If DatePart(DateInterval.Year, dtpDatum.Value) <> nudGodina.Value Then
            XtraMessageBox.Show(ml_string(3331, "UPISANI DATUM NE ODGOVARA UPISANOJ GODINI!"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        LockPeriod = PostojiLock(dtpDatum.Value, cboMT.SelectedValue)
        If LockPeriod = True Then
            XtraMessageBox.Show(ml_string(3574, "Datum je u zaključanom periodu"), ml_string(3575, "Provjera zaključanog perioda"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            dtpDatum.Value = Date.Now
            dtpDatum.Focus()
            Exit Sub
        End If

        rs = Nothing

        ' CAST(FLOOR(CAST(Datum AS FLOAT)) AS datetime) drops the time of day, so a row at any
        ' time on the typed date matches. Example: a row at 09:30 on that date is found, and the
        ' date becomes the next day.
        rs = SelectResult("Select ID,Datum from InventuraG where MT=" & cboMT.SelectedValue & " and VrstaSkladista='U' and Zakljuceno=0 and Storno=0" & " and CAST(FLOOR(CAST(Datum AS FLOAT)) AS datetime) ='" & Format(dtpDatum.Value, "yyyy-MM-dd") & "' and VrstaInventure=1 order by Datum DESC", Nothing, True)

        If rs.Rows.Count > 0 Then
            dtpDatum.Value = DateAdd(DateInterval.Day, 1, dtpDatum.Value)
            dtpDatum.Focus()
            Exit Sub
        End If

        mPostojiInventura = PostojiInventura(dtpDatum.Value, cboMT.SelectedValue, "U") 'ako postoji zaključena inventura, datum dokumenta ne smije biti prije datuma zaključene inventure
        If mPostojiInventura Then
            XtraMessageBox.Show(ml_string(4167, "Datum zaključenja dokumenta ne može biti prije već zaključene inventure!"), ml_string(4168, "Provjera da li postoji zaključena inventura"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            dtpDatum.Value = Date.Now
            dtpDatum.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' The form counts as loaded only from here, after Load has set the year, so later year changes
    ''' by the user raise the warnings.
    ''' </summary>
    Private Sub frmInventuraUskladjenjeUGO_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        mFormLoaded = True
    End Sub

    Private Sub cboMT_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub
End Class
