' Captures documents kept in ProizvodnjaG, with their items in ProizvodnjaS and per-ingredient
' norm rows in ProizvodnjaN, all marked VrstaSkladista 'T'. The user picks an MT and a year, and
' the next number is proposed as the highest stored number plus one. Leaving the number loads an
' existing document through PostaviProizvodnju, which also sets which buttons are enabled;
' scanning an EAN fills the item fields from the latest locked calculation. btnSpremi writes the
' header on the first item, then the item and its norm rows, in one transaction, and PostaviGrid
' reloads the list and derives the next item number. State is shared through form controls
' (nudIDProizvodnje, nudRB, nudIDArtikla), so handlers must run in the order the focus flow drives
' them.
Imports System.Data.SqlClient
Imports SmartOffice.modSmartOffice
Imports DevExpress.Utils.Localization
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

''' <summary>
''' Apart from LockPeriod and the load/inventory flags, the document being edited is identified only
''' by control values: nudIDProizvodnje holds the header ID (0 means not yet saved) and nudRB the
''' item number being edited.
''' </summary>
Public Class frmPrerada
    ''' <summary>
    ''' Set by PostaviProizvodnju and dtpDatum_LostFocus from PostojiLock for the document date and
    ''' MT; when True, the save, close, header update and delete buttons are disabled.
    ''' </summary>
    Private LockPeriod As Boolean = False
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Reports whether DajNorm returns at least one row for the selected MT and the given article;
    ''' an empty table gives False.
    ''' </summary>
    Private Function ProvjeriArtikl(ByVal IDArtikla As Int64) As Boolean
        Dim vratiBit As Boolean = False
        Dim dtNorm As DataTable = modSmartOffice.DajNorm(cboMT.SelectedValue, IDArtikla)
        If dtNorm.Rows.Count > 0 Then
            vratiBit = True
        End If
        dtNorm = Nothing

        Return vratiBit
    End Function
    ''' <summary>
    ''' Fills the item fields for the article currently in nudIDArtikla.Value; both callers pass
    ''' that same value as ID. Name, EAN and price fields come from Artikli, EAN and the calculation
    ''' found through ZadnjaMpcTRG. On success focus moves on by a Tab; any failure leaves the
    ''' fields partly filled and returns focus to txtEAN with its text selected.
    ''' </summary>
    Private Sub PostaviArtikl(ByVal ID As Int64)
        Try
            Dim cmdMsSqlUp As New SqlClient.SqlCommand("", myConnection)
            Dim SQL As String = ""
            Dim dt As DataTable = SelectResult("Select * From Artikli where ID=" & nudIDArtikla.Value, Nothing, True)
            ' The code is appended in brackets only when Sifra is non-empty, e.g. Naziv "Juice"
            ' with Sifra "J1" gives "Juice ( J1 )", and with an empty Sifra just "Juice".
            lblNazivArtikla.Text = dt.Rows(0)("Naziv") & IIf(Len(dt.Rows(0)("Sifra")) > 0, " ( " & dt.Rows(0)("Sifra") & " )", "")

            Dim dtEANs As DataTable = SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value, Nothing, True)
            Dim kontrolna As Boolean = False
            Dim rw As Integer
            ' Prefers the EAN flagged GlavniEAN; if none of the rows has the flag, the loop ends
            ' with kontrolna False and the first row's EAN is used. With no EAN rows at all,
            ' txtEAN keeps whatever the user typed.
            If dtEANs.Rows.Count > 0 Then
                For rw = 0 To dtEANs.Rows.Count - 1
                    If dtEANs.Rows(rw)("GlavniEAN") = True Then
                        txtEAN.Text = dtEANs.Rows(rw)("EAN")
                        kontrolna = True
                        Exit For
                    Else
                        kontrolna = False
                    End If
                Next
                If kontrolna = False Then txtEAN.Text = dtEANs.Rows(0)("EAN")
            End If
            dtEANs = Nothing


            'dodavanje novog artikla
            Dim AzurirajCijenuSaZadnjimUlazom As Boolean = False
            Dim nadjevCjena As Date = ZBO_Datum(cboMT.SelectedValue)

            ' A FiskalniDan setting of "1" (also the default when it is absent) takes the date
            ' from ZBO_Datum for the MT; any other value takes the document date from dtpDatum.
            If GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1" Then
                AzurirajCijenuSaZadnjimUlazom = True
            Else
                AzurirajCijenuSaZadnjimUlazom = False
            End If
            ' Only the date part comes from the chosen source; the time of day is always the
            ' current clock time, so the lookup sees everything entered up to now on that day. IIf
            ' evaluates both branches before choosing, so ZBO_Datum's date and dtpDatum must both
            ' be formattable.
            Dim DatumVazRacunica As Date = IIf(AzurirajCijenuSaZadnjimUlazom = True, nadjevCjena & " " & Format(Date.Now, "HH:mm:ss"), Format(dtpDatum.Value, "yyyy-MM-dd") & " " & Format(Date.Now, "HH:mm:ss"))

            ' The first row of ZadnjaMpcTRG decides the source. Only a "Kalk" row leads to a
            ' calculation lookup; any other VrstaDok, or no row, stops with the
            ' missing-calculation message.
            Dim dtCijena As DataTable = ZadnjaMpcTRG(cboMT.SelectedValue, Format(DatumVazRacunica, "yyyy-MM-dd HH:mm:ss"), nudIDArtikla.Value)
            If dtCijena.Rows.Count > 0 Then

                If dtCijena.Rows(0)("VrstaDok") = "Kalk" Then
                    ' Reuses dt for the calculation item. The query matches that row's Broj and
                    ' Godina for the selected MT, and only a closed (Zakljuceno = 1), non-reversed
                    ' (Storno = 0) calculation that contains this article counts.
                    dt = SelectResult("select KalkulacijeProizvG.ID,KalkulacijeProizvG.Datum,KalkulacijeProizvS.NC,KalkulacijeProizvS.MarzaP, " & _
                                          " KalkulacijeProizvS.MarzaKn,KalkulacijeProizvS.VPCInterna,KalkulacijeProizvS.VPC,KalkulacijeProizvS.PDVID, " & _
                                            " KalkulacijeProizvS.PDVStopa,KalkulacijeProizvS.PDVKn,KalkulacijeProizvS.Ambalaza,KalkulacijeProizvS.Trosak,KalkulacijeProizvS.MPC " & _
                                            " from KalkulacijeProizvS inner join KalkulacijeProizvG on KalkulacijeProizvS.ID=KalkulacijeProizvG.ID " & _
                                            " where KalkulacijeProizvG.MT =" & cboMT.SelectedValue & " and KalkulacijeProizvG.Broj=" & dtCijena.Rows(0)("Broj") & _
                                            " and KalkulacijeProizvG.Godina=" & dtCijena.Rows(0)("Godina") & " And KalkulacijeProizvG.Zakljuceno = 1 " & _
                                            " and KalkulacijeProizvG.Storno=0 and KalkulacijeProizvS.IDArtikla=" & nudIDArtikla.Value, Nothing, True)
                Else
                    XtraMessageBox.Show(ml_string(5272, "ARTIKL NEMA DEFINIRANU PROIZVODNU KALKULACIJU"), ml_string(5273, "UGOSTITELJSKA SASTAVNICA"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtEAN.Select(0, Len(txtEAN.Text))
                    txtEAN.Focus()
                    Exit Sub
                End If
            Else
                XtraMessageBox.Show(ml_string(5272, "ARTIKL NEMA DEFINIRANU PROIZVODNU KALKULACIJU"), ml_string(5273, "UGOSTITELJSKA SASTAVNICA"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtEAN.Select(0, Len(txtEAN.Text))
                txtEAN.Focus()
                Exit Sub
            End If

            ' The price row named a calculation, but that calculation has no matching closed line
            ' for this article, so nothing is filled in.
            If dt.Rows.Count = 0 Then
                dt = Nothing
                XtraMessageBox.Show(ml_string(5272, "ARTIKL NEMA DEFINIRANU PROIZVODNU KALKULACIJU"), ml_string(5273, "UGOSTITELJSKA SASTAVNICA"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtEAN.Select(0, Len(txtEAN.Text))
                txtEAN.Focus()
                Exit Sub
            End If

            ' Copies prices and tax from the calculation line; MarzaKn goes to nudMarza and MarzaP
            ' to nudMarzaP. btnSpremi later writes both back into ProizvodnjaS.
            nudMarzaP.Value = dt.Rows(0)("MarzaP")
            nudMarza.Value = dt.Rows(0)("MarzaKn")
            nudPDV.Value = dt.Rows(0)("PDVKn")
            nudPDVID.Value = dt.Rows(0)("PDVID")
            nudPDVP.Value = dt.Rows(0)("PDVStopa")
            nudAmbalaza.Value = dt.Rows(0)("Ambalaza")
            nudNC.Value = dt.Rows(0)("NC")
            nudMPC.Value = dt.Rows(0)("MPC")


            dt = Nothing
            ' Pushes focus to the next control in tab order, so a scanned item goes straight on to
            ' its quantity entry.
            SendKeys.Send(vbTab)
        Catch ex As Exception
            ' Errors such as a missing Artikli row (dt.Rows(0) on an empty table) end here with
            ' the message, and the EAN is reselected for another try.
            Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
            txtEAN.Select(0, Len(txtEAN.Text))
            txtEAN.Focus()
        End Try

    End Sub
    ''' <summary>
    ''' Selecting the whole text lets a typed quantity replace the old value instead of being
    ''' appended.
    ''' </summary>
    Private Sub nudKolicina_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudKolicina.GotFocus
        nudKolicina.Select(0, Len(nudKolicina.Text))
    End Sub
    Private Sub nudKolicina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudKolicina.KeyDown
        ' Enter acts as Tab on this and the other entry controls, so the form can be driven from
        ' the keyboard in tab order.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudKolicina_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudKolicina.LostFocus
    End Sub
    Private Sub nudKolicina_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKolicina.ValueChanged
    End Sub
    ''' <summary>
    ''' With an item in progress, Escape discards it and reloads the list; with an empty EAN, Escape
    ''' closes the form.
    ''' </summary>
    Private Sub frmPrerada_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If txtEAN.Text <> "" Then
                NovaStavka()
                PostaviGrid()
                txtEAN.Select()
            ElseIf txtEAN.Text = "" Then
                Me.Close()
            End If
        ElseIf e.KeyCode = Keys.F2 Then
            ' F2 jumps straight to the quantity field.
            nudKolicina.Focus()
        End If
    End Sub

    Private Sub frmPrerada_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Lists only the MTs linked to the current user in MTOper. When gUserID is 99999999, the
        ' OR term is true for every row, so all MTs appear; the GROUP BY removes duplicates from
        ' several MTOper rows.
        cboMT.DataSource = SelectResult("Select mt.MT,NazivMT from MT inner join MTOper on mt.mt = mtoper.MT where MTOper.IDOper = " & gUserID & " or " & gUserID & " = 99999999 group by mt.mt, nazivmt order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' Preselects the MT saved in the DefMT setting; Val makes a missing or non-numeric setting
        ' become 0.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        ' Without a value from ZBO_Z for the MT, loading stops here, leaving the year and date at
        ' their designer defaults.
        If ZBO_Z(cboMT.SelectedValue) = Nothing Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If
        Dim nadjevCjena As Date = ZBO_Datum(cboMT.SelectedValue)
        ' Setting the year fires nudGodina_ValueChanged, which proposes the next document number.
        ' Its prompts stay silent because mFormLoaded is still False until Shown.
        nudGodina.Value = nadjevCjena.Year
        dtpDatum.Value = Date.Now
    End Sub
    ''' <summary>
    ''' Returns the highest BrojProizvodnje for the selected MT and year among 'T' documents. No
    ''' documents (MAX gives NULL) returns 0, and so does a non-numeric MT or any query error, since
    ''' the function's default value is returned.
    ''' </summary>
    Private Function ZadnjaProizvodnja() As Int64
        If Not IsNumeric(cboMT.SelectedValue) Then Exit Function
        Try
            Dim dt As DataTable = Nothing
            dt = SelectResult("Select MAX(BrojProizvodnje) as Zadnji from ProizvodnjaG where VrstaSkladista='T' and MT=" & cboMT.SelectedValue & " and Godina = " & nudGodina.Value, Nothing, True)
            If IsDBNull(dt.Rows(0)("Zadnji")) Then
                ZadnjaProizvodnja = 0
            Else
                ZadnjaProizvodnja = dt.Rows(0)("Zadnji")
            End If

            dt = Nothing
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Resets the item entry area for a new line; PDV ID goes back to 1 rather than 0, and txtEAN
    ''' is re-enabled after dgvArtikli_Click disabled it.
    ''' </summary>
    Private Sub NovaStavka()
        txtEAN.Text = Nothing

        lblNazivArtikla.Text = Nothing
        nudIDArtikla.Value = 0
        nudKolicina.Value = 0
        nudMarza.Value = 0
        nudMarzaP.Value = 0
        nudMPC.Value = 0
        nudNC.Value = 0
        nudPDV.Value = 0
        nudPDVID.Value = 1
        nudPDVP.Value = 0
        nudAmbalaza.Value = 0
        txtEAN.Enabled = True
    End Sub
    ''' <summary>
    ''' Reloads the items of the header in nudIDProizvodnje and derives nudRB, the item number the
    ''' next save will use.
    ''' </summary>
    Public Sub PostaviGrid()
        Dim dt As DataTable = SelectResult("SELECT BrStavke,IDArtikla,NazivArtikla as Naziv,Kolicina from ProizvodnjaS where IDGlave=" & Me.nudIDProizvodnje.Value, Nothing, True)
        dgvArtikli.DataSource = dt
        ' Takes the last grid row's BrStavke plus one, e.g. items numbered 1, 2, 3 give nudRB 4;
        ' an empty grid gives 1. This relies on the rows arriving in BrStavke order, because the
        ' query has no ORDER BY.
        If dgvArtikli.RowCount > 0 Then
            nudRB.Value = dgvArtikli.Rows(dgvArtikli.RowCount - 1).Cells("BrStavke").Value + 1
        Else
            nudRB.Value = dgvArtikli.RowCount + 1
        End If
        ' Clearing CurrentCell leaves no row selected, so nothing is shown as being edited, and
        ' the view scrolls to the last item.
        dgvArtikli.CurrentCell = Nothing
        If dgvArtikli.RowCount > 1 Then
            dgvArtikli.FirstDisplayedScrollingRowIndex = dgvArtikli.RowCount - 1
        End If

        dt = Nothing
        ' The norm grid belongs to a single selected item, so it is emptied whenever the list is
        ' reloaded.
        dgvNormativiProizvodnja.DataSource = Nothing
    End Sub

    Private Sub nudBroj_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBroj.GotFocus
        nudBroj.Select(0, Len(nudBroj.Text))
        ' Entering the number field discards any half-entered item before another document is
        ' loaded.
        NovaStavka()
    End Sub
    Private Sub nudBroj_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudBroj.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub nudBroj_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBroj.LostFocus
        PostaviProizvodnju()
    End Sub

    ''' <summary>
    ''' Loads the document identified by year, MT and number, and sets the buttons and status label.
    ''' A number with no stored header leaves nudIDProizvodnje at 0, so the next save creates a new
    ''' header.
    ''' </summary>
    Private Sub PostaviProizvodnju()
        Dim dt As DataTable = SelectResult("SELECT * from ProizvodnjaG where VrstaSkladista='T' and " & _
                                           "Godina=" & nudGodina.Value & " AND MT=" & cboMT.SelectedValue & " AND BrojProizvodnje=" & _
                                           nudBroj.Value, Nothing, True)
        If dt.Rows.Count = 0 Then
            nudIDProizvodnje.Value = 0
            btnBrisi.Text = ml_string(296, "Briši")
            btnBrisi.Enabled = True
            btnZakljuci.Enabled = True
            btnSpremi.Enabled = True
            btnUpdateGlave.Enabled = True
            lblStatusDok.Visible = False
        Else
            ' Reads ID, date and note; Napomena must not be NULL, because assigning DBNull to Text
            ' throws.
            nudIDProizvodnje.Value = dt.Rows(0)("ID")
            dtpDatum.Value = dt.Rows(0)("Datum")

            txtDokument.Text = dt.Rows(0)("Napomena")

            LockPeriod = PostojiLock(dt.Rows(0)("Datum"), cboMT.SelectedValue)

            ' A closed document can only be reversed, so the delete button is relabelled to the
            ' storno text. btnBrisi_Click later compares this label to pick delete or storno mode.
            ' A reversed document allows neither.
            If dt.Rows(0)("Zakljuceno") = True Then
                btnUpdateGlave.Enabled = False
                btnSpremi.Enabled = False
                btnZakljuci.Enabled = False
                btnBrisi.Text = ml_string(3335, "STORNO")
                If dt.Rows(0)("Storno") = True Then
                    btnBrisi.Enabled = False
                    lblStatusDok.Text = ml_string(3336, "DOKUMENT STORNIRAN !")
                Else
                    lblStatusDok.Text = ml_string(3337, "DOKUMENT ZAKLJUČEN !")
                    btnBrisi.Enabled = True
                End If

                lblStatusDok.Visible = True
            Else
                btnUpdateGlave.Enabled = True
                btnSpremi.Enabled = True
                lblStatusDok.Text = ml_string(92, "DOKUMENT NIJE ZAKLJUČEN !")
                btnZakljuci.Enabled = True
                btnBrisi.Text = ml_string(296, "Briši")
                btnBrisi.Enabled = True
            End If
            ' A locked period overrides the states above: everything is disabled and the label
            ' goes back to the delete text, even for closed documents.
            If LockPeriod = True Then
                btnUpdateGlave.Enabled = False
                btnSpremi.Enabled = False
                lblStatusDok.Text = lblStatusDok.Text & ml_string(3338, " PERIOD JE ZAKLJUČAN !")
                btnZakljuci.Enabled = False
                btnBrisi.Text = ml_string(296, "Briši")
                btnBrisi.Enabled = False
            End If
            lblStatusDok.Visible = True
        End If
        PostaviGrid()
    End Sub

    Private Sub nudBroj_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudBroj.ValueChanged
        ' nudSpremanje is set by btnSpremi while it recomputes the number, so the document is not
        ' reloaded in the middle of a save.
        If nudSpremanje = True Then Exit Sub
        PostaviProizvodnju()
    End Sub
    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
    End Sub
    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
        ' Leaving the MT combo warns when SmijeDOK_NaBazi refuses "ULAZ" documents for that MT;
        ' the same check guards every write in this form.
        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
    End Sub
    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
    End Sub
    Private Sub nudGodina_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.GotFocus
        nudGodina.Select(0, Len(nudGodina.Text))
        NovaStavka()
    End Sub
    Private Sub nudGodina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudGodina.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub nudGodina_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.LostFocus
        PrikaziBrojDok()
    End Sub
    ''' <summary>
    ''' Any change to the year proposes the next free number for it. The checks below run only after
    ''' the form has been shown.
    ''' </summary>
    Private Sub nudGodina_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudGodina.ValueChanged
        PrikaziBrojDok()

        If mFormLoaded = False Then Exit Sub

        ' Choosing a year other than the current one needs confirmation. Answering No only returns
        ' focus to the year; the new year and the number already proposed stay.
        If nudGodina.Value <> Date.Now.Year Then
            If XtraMessageBox.Show(ml_string(3328, "Odabrana godina različita je od trenutne !!! ") & vbLf & ml_string(3329, "Želite li nastaviti ?"), ml_string(3330, "OPREZ"), MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                nudGodina.Select()
                Exit Sub
            End If
        End If

        ' A date outside the chosen year is reported as a notice and blocks nothing.
        If Year(dtpDatum.Value) <> nudGodina.Value Then
            XtraMessageBox.Show(ml_string(3331, "UPISANI DATUM NE ODGOVARA UPISANOJ GODINI!"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
    End Sub
    Private Sub dtpDatum_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatum.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub dtpDatum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatum.ValueChanged

    End Sub
    Private Sub txtDokument_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDokument.GotFocus
        txtDokument.Select(0, Len(txtDokument.Text))
    End Sub
    Private Sub txtDokument_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDokument.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub txtDokument_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDokument.LostFocus

    End Sub
    Private Sub txtDokument_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDokument.TextChanged

    End Sub
    Private Sub txtEAN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.GotFocus
        txtEAN.Select(0, Len(txtEAN.Text))
    End Sub
    ''' <summary>
    ''' Enter with text looks up the article by EAN, doubling single quotes so the text stays one
    ''' SQL literal. Enter with an empty field opens the frmFindPLU search instead.
    ''' </summary>
    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        Dim SQL As String = ""
        If e.KeyCode = Keys.Enter Then
            lblNazivArtikla.Text = ""
            If txtEAN.Text <> "" Then
                Try
                    Dim mEANdt As DataTable = SelectResult("Select * from EAN where EAN='" & Replace(txtEAN.Text, "'", "''") & "'", Nothing, True)

                    If mEANdt.Rows.Count = 0 Then
                        mEANdt = Nothing
                        Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                        Exit Sub
                    End If
                    ' When an EAN belongs to several rows, the first returned row's IDArtikla is
                    ' used.
                    nudIDArtikla.Value = mEANdt.Rows(0)("IDArtikla")
                    PostaviArtikl(nudIDArtikla.Value)


                Catch ex As Exception
                    Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
                End Try
            Else
                ' Sets the search form's filter fields before FindPLU runs. A result of 0 means no
                ' article was chosen, and the entry area is left as it is.
                frmFindPLU.nud0.Value = 93
                frmFindPLU.nud1.Value = 999
                frmFindPLU.nud2.Value = 999
                frmFindPLU.nud3.Value = 999
                frmFindPLU.nud4.Value = 999
                frmFindPLU.nud5.Value = 999
                nudIDArtikla.Value = frmFindPLU.FindPLU(93, 999, 999, 0, 999, 999, 999, 0, False, 999, Nothing)
                If nudIDArtikla.Value = 0 Then Exit Sub
                PostaviArtikl(nudIDArtikla.Value)
            End If
        End If
    End Sub
    Private Sub txtEAN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.LostFocus

    End Sub
    Private Sub txtEAN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged

    End Sub
    ''' <summary>
    ''' Saves the current item. A new document first gets its header, then the item line, then its
    ''' norm rows copied from NormG/NormS. An existing item only has its quantity changed. All
    ''' writes for one click share a single transaction.
    ''' </summary>
    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        ' Guards run before any write: an article chosen, non-zero MPC and quantity, permission
        ' 114 for a new header or 115 for an existing one, and an open day from ZBO_Z.
        If nudIDArtikla.Value = 0 Then
            Poruka(ml_string(3342, "ODABERITE ARTIKL"))
            txtEAN.Focus()
            Exit Sub
        End If
        If nudMPC.Value = 0 Then
            Poruka(ml_string(3343, "MPC NE MOŽE BITI NULA"))
            txtEAN.Focus()
            Exit Sub
        End If
        If nudKolicina.Value = 0 Then
            Poruka(ml_string(4546, "KOLIČINA NE MOŽE BITI NULA"))
            txtEAN.Focus()
            Exit Sub
        End If
        If nudIDProizvodnje.Value = 0 Then
            If Not DozvolaOK(114, gUserID, True) Then Exit Sub
        Else
            If Not DozvolaOK(115, gUserID, True) Then Exit Sub
        End If

        If ZBO_Z(cboMT.SelectedValue) = Nothing Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If

        ' The ZBO_Z value is stored in the new header's Z column.
        Dim TrenutniZ As Int64 = ZBO_Z(cboMT.SelectedValue)

        Dim SQL As String = Nothing


        Dim cmdMsSqlUp As New SqlClient.SqlCommand(SQL, myConnection)
        Dim tran As SqlTransaction = Nothing
        ' Remembers whether this save creates the header, so a failed save can drop the ID it
        ' assigned.
        Dim bioNovi As Boolean = (nudIDProizvodnje.Value = 0)
        Try

            If nudIDProizvodnje.Value = 0 Then
                nudSpremanje = True
                ' Recomputes the number just before the insert so it is MAX+1 at the moment of
                ' saving, not when the form proposed it. nudSpremanje keeps nudBroj_ValueChanged
                ' from reloading the document meanwhile.
                PrikaziBrojDok()
                nudSpremanje = False
                Dim accountno As String = cboMT.SelectedValue.ToString.PadLeft(5, "0")
                Dim moza As String = Mid(nudGodina.Value, 3, 2).PadLeft(2, "0")
                Dim instaca As String = "1"
                Dim brojdok As Decimal = nudBroj.Value
                Dim broj As String = brojdok.ToString.PadLeft(10, "0")
                ' The ID is built from digits rather than generated: MT padded to 5, two year
                ' digits, "1", and the number padded to 10. For example MT 12, year 2024, number 7
                ' gives "00012" & "24" & "1" & "0000000007" = 122410000000007. The same MT, year
                ' and number always give the same ID.
                Dim NoviID As Int64 = accountno & moza & instaca & broj

                tran = myConnection.BeginTransaction()
                cmdMsSqlUp.Transaction = tran
                ' IDENTITY_INSERT is switched on only for this batch so the composed ID can be
                ' written into the identity column, and switched off in the same batch.
                SQL = "SET IDENTITY_INSERT ProizvodnjaG ON; INSERT INTO ProizvodnjaG (ID,MT,Godina,BrojProizvodnje,Napomena,VrstaSkladista,UserOrg,DatumOrg,Z,Datum) " & _
                                  "VALUES (" & NoviID & "," & cboMT.SelectedValue & "," & nudGodina.Value & "," & _
                                  nudBroj.Value & ",'" & Replace(txtDokument.Text, "'", "''") & "','T','" & Replace(My.User.Name, "'", "''") & "','" & _
                                  Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & TrenutniZ & ",'" & Format(dtpDatum.Value, "yyyy-MM-dd") & "'); SET IDENTITY_INSERT ProizvodnjaG OFF"
                cmdMsSqlUp.CommandText = SQL
                cmdMsSqlUp.ExecuteNonQuery()
                ' From here on the document counts as saved, so the item and norm inserts below
                ' use the new ID.
                nudIDProizvodnje.Value = NoviID

                ' Decimal values have commas replaced by dots so they are valid SQL numbers when
                ' the decimal separator is a comma; text fields have quotes doubled.
                SQL = "INSERT INTO ProizvodnjaS (IDGlave,BrStavke,IDArtikla,Kolicina,NC,MarzaIznos,PDVID,PDVStopa,PDVIznos,Ambalaza,MPC,EAN,NazivArtikla,Marza) VALUES( " & _
                      nudIDProizvodnje.Value & "," & nudRB.Value & "," & nudIDArtikla.Value & "," & Replace(nudKolicina.Value, ",", ".") & "," & _
                      Replace(nudNC.Value, ",", ".") & "," & Replace(nudMarza.Value, ",", ".") & "," & _
                      nudPDVID.Value & "," & Replace(nudPDVP.Value, ",", ".") & "," & Replace(nudPDV.Value, ",", ".") & "," & _
                      Replace(nudAmbalaza.Value, ",", ".") & "," & Replace(nudMPC.Value, ",", ".") & ",'" & Replace(txtEAN.Text, "'", "''") & "','" & _
                      Replace(lblNazivArtikla.Text, "'", "''") & "'," & Replace(nudMarzaP.Value, ",", ".") & ")"
                cmdMsSqlUp.CommandText = SQL
                cmdMsSqlUp.ExecuteNonQuery()


                ' Copies the article's norm into ProizvodnjaN for this item alone. Norm rows for
                ' the document's MT (NormG.MT <> -1) are used first; the MT = -1 rows apply only
                ' when no NormG exists for that MT and article. NormativBrutto gets the net norm,
                ' prices are zero, and Keub fields default to 0. An article with no norm at all
                ' gets no rows, because the inner join to Artikli drops the NULL ingredient.
                SQL = "INSERT INTO ProizvodnjaN " & _
         "(ID,BrStavke,Kolicina,IDArtikla,IDSastojka,NormativNetto,NormativBrutto," & _
         " NC,MarzaIznos,PDVID,PDVIznos,PDVStopa,MPC,Ambalaza,NazivSastojka,Keub,GrupaKeub,PodgrupaKeub,IDArtiklaZaliha )" & _
         " select n.IDGlave,n.BrStavke,n.kolicina,n.IDArtikla,ISNULL(nmt.idsastojka,ndf.idsastojka) idSastojka," & _
         "ISNULL(nmt.NormativNeto,ndf.NormativNeto) NormativNeto,ISNULL(nmt.NormativNeto,ndf.NormativNeto) NormativBruto,0, " & _
         "0,0,0,0,0,0,0,Artikli.Naziv,isnull(Artikli_Dodatno.Keub,0) as Keub,isnull(Artikli_Dodatno.GrupaKeub,0) as grupakeub,isnull(Artikli_Dodatno.PodgrupaKeub,0) as PodGrupaKeub, 0" & _
         "from ProizvodnjaS n inner join ProizvodnjaG rg on n.IDGlave=rg.id left join " & _
         "(select ng.idartikla,ng.mt,ns.* from NormS ns inner join NormG ng on ns.idNorm=ng.idNorm where ng.MT<>-1)" & _
         " nmt on n.IDArtikla=nmt.idartikla and nmt.mt=rg.mt left join " & _
         "(select ng.idartikla,ng.mt,ns.* from NormS ns inner join NormG ng on ns.idNorm=ng.idNorm where ng.MT=-1) " & _
         "ndf on n.IDArtikla=ndf.idartikla and not " & _
         "exists (select * from NormG where MT=rg.mt and idartikla=n.idartikla) " & _
         "Left join Artikli_Dodatno on ISNULL(nmt.idsastojka,ndf.idsastojka)=Artikli_Dodatno.IDArtikla" & _
         " inner join Artikli on ISNULL(nmt.idsastojka,ndf.idsastojka)=Artikli.ID" & _
         " where n.IDGlave=" & nudIDProizvodnje.Value & " and n.BrStavke=" & nudRB.Value

                cmdMsSqlUp.CommandText = SQL
                cmdMsSqlUp.ExecuteNonQuery()

            Else 'imali smo zapis na BAZI update-amo zapis

                ' An existing header can still receive new items: a missing item number means an
                ' insert, and an existing one means only its quantity is updated.
                Dim dt As DataTable = SelectResult("Select * from ProizvodnjaS where IDGlave=" & nudIDProizvodnje.Value & " and BrStavke=" & nudRB.Value, Nothing, True)
                If dt.Rows.Count = 0 Then
                    tran = myConnection.BeginTransaction()
                    cmdMsSqlUp.Transaction = tran
                    'insert
                    SQL = "INSERT INTO ProizvodnjaS (IDGlave,BrStavke,IDArtikla,Kolicina,NC,MarzaIznos,PDVID,PDVStopa,PDVIznos,Ambalaza,MPC,EAN,NazivArtikla,Marza) VALUES( " & _
                   nudIDProizvodnje.Value & "," & nudRB.Value & "," & nudIDArtikla.Value & "," & Replace(nudKolicina.Value, ",", ".") & "," & _
                   Replace(nudNC.Value, ",", ".") & "," & Replace(nudMarza.Value, ",", ".") & "," & _
                   nudPDVID.Value & "," & Replace(nudPDVP.Value, ",", ".") & "," & Replace(nudPDV.Value, ",", ".") & "," & _
                   Replace(nudAmbalaza.Value, ",", ".") & "," & Replace(nudMPC.Value, ",", ".") & ",'" & Replace(txtEAN.Text, "'", "''") & "','" & _
                   Replace(lblNazivArtikla.Text, "'", "''") & "'," & Replace(nudMarzaP.Value, ",", ".") & ")"
                    cmdMsSqlUp.CommandText = SQL
                    cmdMsSqlUp.ExecuteNonQuery()

                    SQL = "INSERT INTO ProizvodnjaN " & _
            "(ID,BrStavke,Kolicina,IDArtikla,IDSastojka,NormativNetto,NormativBrutto," & _
            " NC,MarzaIznos,PDVID,PDVIznos,PDVStopa,MPC,Ambalaza,NazivSastojka,Keub,GrupaKeub,PodgrupaKeub,IDArtiklaZaliha )" & _
            " select n.IDGlave,n.BrStavke,n.kolicina,n.IDArtikla,ISNULL(nmt.idsastojka,ndf.idsastojka) idSastojka," & _
            "ISNULL(nmt.NormativNeto,ndf.NormativNeto) NormativNeto,ISNULL(nmt.NormativNeto,ndf.NormativNeto) NormativBruto,0, " & _
            "0,0,0,0,0,0,0,Artikli.Naziv,isnull(Artikli_Dodatno.Keub,0) as Keub,isnull(Artikli_Dodatno.GrupaKeub,0) as grupakeub,isnull(Artikli_Dodatno.PodgrupaKeub,0) as PodGrupaKeub, 0" & _
            "from ProizvodnjaS n inner join ProizvodnjaG rg on n.IDGlave=rg.id left join " & _
            "(select ng.idartikla,ng.mt,ns.* from NormS ns inner join NormG ng on ns.idNorm=ng.idNorm where ng.MT<>-1)" & _
            " nmt on n.IDArtikla=nmt.idartikla and nmt.mt=rg.mt left join " & _
            "(select ng.idartikla,ng.mt,ns.* from NormS ns inner join NormG ng on ns.idNorm=ng.idNorm where ng.MT=-1) " & _
            "ndf on n.IDArtikla=ndf.idartikla and not " & _
            "exists (select * from NormG where MT=rg.mt and idartikla=n.idartikla) " & _
            "Left join Artikli_Dodatno on ISNULL(nmt.idsastojka,ndf.idsastojka)=Artikli_Dodatno.IDArtikla" & _
            " inner join Artikli on ISNULL(nmt.idsastojka,ndf.idsastojka)=Artikli.ID" & _
            " where n.IDGlave=" & nudIDProizvodnje.Value & " and n.BrStavke=" & nudRB.Value

                    cmdMsSqlUp.CommandText = SQL
                    cmdMsSqlUp.ExecuteNonQuery()

                Else
                    tran = myConnection.BeginTransaction()
                    cmdMsSqlUp.Transaction = tran
                    'update kolicinu
                    SQL = "UPDATE ProizvodnjaS SET Kolicina=" & Replace(nudKolicina.Value, ",", ".") & " WHERE IDGlave=" & nudIDProizvodnje.Value & " AND BrStavke=" & nudRB.Value

                    cmdMsSqlUp.CommandText = SQL
                    cmdMsSqlUp.ExecuteNonQuery()
                    SQL = "UPDATE ProizvodnjaN SET Kolicina=" & Replace(nudKolicina.Value, ",", ".") & " WHERE ID=" & nudIDProizvodnje.Value & " AND BrStavke=" & nudRB.Value
                    cmdMsSqlUp.CommandText = SQL
                    cmdMsSqlUp.ExecuteNonQuery()
                End If

            End If
            ' Every branch above opened tran, so there is always one to commit. Refreshing the
            ' list also moves nudRB to the next item number.
            tran.Commit()
            PostaviGrid()
            NovaStavka()
            txtEAN.Select()

        Catch ex As Exception
            ' After Commit the transaction's Connection is Nothing, so a failure during the
            ' refresh does not try to roll back committed work. Only a real rollback of a new
            ' document resets the ID to 0, so the next save builds the header again.
            If tran IsNot Nothing AndAlso tran.Connection IsNot Nothing Then
                tran.Rollback()
                If bioNovi Then nudIDProizvodnje.Value = 0
            End If
            XtraMessageBox.Show(ml_string(4098, "Greška !") + vbCrLf + ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Closes the document through ZakljuciSastavnicu. The same permission, database,
    ''' empty-document and open-day checks apply as for saving, plus an optional stock check before
    ''' the user confirms.
    ''' </summary>
    Private Sub btnZakljuci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZakljuci.Click
        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        If Not DozvolaOK(116, gUserID, True) Then Exit Sub
        If dgvArtikli.RowCount = 0 Then
            XtraMessageBox.Show(ml_string(3356, "DOKUMENT KOJI NE SADRŽI STAVKE NIJE MOGUĆE ZAKLJUČITI."), ml_string(5274, "SASTAVNICA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If ZBO_Z(cboMT.SelectedValue) = Nothing Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If
        Dim nadjevCjena As Date = ZBO_Datum(cboMT.SelectedValue)
        Dim AzurirajCijenuSaZadnjimUlazom As Boolean

        If GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1" Then
            AzurirajCijenuSaZadnjimUlazom = True
        Else
            AzurirajCijenuSaZadnjimUlazom = False
        End If

        Dim dt As DataTable = SelectResult("select Datum from ProizvodnjaG where ID=" & Me.nudIDProizvodnje.Value, Nothing, True)

        If dt.Rows.Count = 0 Then
            XtraMessageBox.Show(ml_string(5275, "ID SASTAVNICE ") & nudIDProizvodnje.Value & ml_string(3358, " NE POSTOJI U BAZI."), ml_string(5276, "TRG SASTAVNICA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Builds the reference time as in PostaviArtikl, but takes the date from the stored header
        ' rather than from dtpDatum when FiskalniDan is not "1".
        Dim DatumVazRacunica As Date = IIf(AzurirajCijenuSaZadnjimUlazom = True, nadjevCjena & " " & Format(Date.Now, "HH:mm:ss"), Format(dt.Rows(0)("Datum"), "yyyy-MM-dd") & " " & Format(Date.Now, "HH:mm:ss"))

        ' With NedozvoljenOdlazakUminus set to "1", closing is refused while any ingredient would
        ' fall below zero, and the offending ones are shown in frmArtikliUMinusu.
        If GetSetting("Bratenex", "OM", "NedozvoljenOdlazakUminus", "0") = "1" Then
            Dim ZalihaTR As Decimal = 0
            Dim dt1, dt2 As DataTable
            dt2 = Nothing
            dt1 = New DataTable("dt")
            Dim EAN As DataColumn = New DataColumn("EAN", GetType(String))
            Dim Naziv As DataColumn = New DataColumn("Naziv", GetType(String))
            Dim Zaliha As DataColumn = New DataColumn("Zaliha", GetType(Decimal))
            Dim UnesenaKolicina As DataColumn = New DataColumn("UnesenaKolicina", GetType(Decimal))

            dt1.Columns.Add(EAN)
            dt1.Columns.Add(Naziv)
            dt1.Columns.Add(Zaliha)
            dt1.Columns.Add(UnesenaKolicina)

            ' Sums each ingredient's need as item quantity times net norm, e.g. 10 pieces × 0.25 =
            ' 2.5. Grouping also by EAN means an ingredient with several EANs appears once per
            ' EAN.
            dt2 = SelectResult(" Select Artikli.ID as IDArtikla,EAN.EAN, case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, SUM(ProizvodnjaN.Kolicina*ProizvodnjaN.NormativNetto) as Kolicina,ProizvodnjaN.IDSastojka from ProizvodnjaN inner join Artikli on Artikli.ID = ProizvodnjaN.IDSastojka left join EAN on EAN.IDArtikla = ProizvodnjaN.IDSastojka where ProizvodnjaN.ID = " & nudIDProizvodnje.Value & " group by Artikli.ID,EAN.EAN,Artikli.Naziv,ProizvodnjaN.IDSastojka,Artikli.Sifra order by Artikli.Naziv", Nothing, True)
            Dim rw As Integer

            For rw = 0 To dt2.Rows.Count - 1
                ZalihaTR = ZalihaArtikla(cboMT.SelectedValue, Format(DatumVazRacunica, "yyyy-MM-dd HH:mm:ss"), dt2.Rows(rw)("IDArtikla"))
                ' Stock minus need below zero lists the ingredient, e.g. stock 2 with a need of
                ' 2.5 leaves -0.5. Exactly zero is allowed.
                If (ZalihaTR - dt2.Rows(rw)("Kolicina")) < 0 Then
                    Dim narow As DataRow = dt1.NewRow
                    narow("EAN") = dt2.Rows(rw)("EAN")
                    narow("Naziv") = dt2.Rows(rw)("Naziv")
                    narow("Zaliha") = ZalihaTR
                    narow("UnesenaKolicina") = dt2.Rows(rw)("Kolicina")

                    dt1.Rows.Add(narow)
                End If
            Next

            If dt1.Rows.Count > 0 Then
                XtraMessageBox.Show(ml_string(4551, "NE MOŽETE ZAKLJUČITI DOKUMENT ZBOG ARTIKALA KOJI BI NAKON ZAKLJUČENJA MOGLI BITI U MINUSU."), ml_string(4212, "ZAKLJUČENJE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                frmArtikliUMinusu.lblMT.Text = cboMT.Text
                frmArtikliUMinusu.lblDatumDok.Text = Format(dtpDatum.Value, "dd.MM.yyyy HH:mm:ss")
                frmArtikliUMinusu.lblBrojDok.Text = nudBroj.Value
                frmArtikliUMinusu.lblVrstaDok.Text = ml_string(5277, "TRGOVAČKI OTPIS")
                frmArtikliUMinusu.dgv.DataSource = dt1
                frmArtikliUMinusu.ShowDialog()
                Exit Sub
            End If
        End If
        If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3359, "ZAKLJUČENJE DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        ' The call is wrapped in poruka_radim(False, …) and poruka_radim(True, …), with DoEvents
        ' so the form repaints. A successful close reloads the document so the buttons show the
        ' closed state.
        poruka_radim(False, "", "")
        Application.DoEvents()

        If ZakljuciSastavnicu(nudIDProizvodnje.Value, False, True, cboMT.SelectedValue) = True Then
            poruka_radim(True, "", "")
            Application.DoEvents()
            PostaviProizvodnju()
        Else
            poruka_radim(True, "", "")
            Application.DoEvents()
            XtraMessageBox.Show(ml_string(3360, "GREŠKA PRI ZAKLJUČENJU DOKUMENTA !"), ml_string(3359, "ZAKLJUČENJE DOKUMENTA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        txtEAN.Enabled = True

    End Sub

    ''' <summary>
    ''' The label set by PostaviProizvodnju picks the mode. The delete text removes an unclosed
    ''' document; anything else reverses a closed one through ZakljuciSastavnicu with True as its
    ''' second argument.
    ''' </summary>
    Private Sub btnBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisi.Click
        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        If ZBO_Z(cboMT.SelectedValue) = Nothing Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If
        If btnBrisi.Text = ml_string(296, "Briši") Then
            If Not DozvolaOK(115, gUserID, True) Then Exit Sub
            If XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(3350, "Brisanje dokumenta"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            Dim cmd As New SqlClient.SqlCommand()
            Try
                cmd.Connection = myConnection
                Dim tran As SqlTransaction = myConnection.BeginTransaction
                cmd.Transaction = tran
                ' Deletes norm rows, then items, then the header, all in one transaction, so the
                ' header is never removed while its children remain.
                cmd.CommandText = "Delete FROM ProizvodnjaN WHERE ID = " & nudIDProizvodnje.Value
                cmd.ExecuteNonQuery()
                cmd.CommandText = "Delete FROM ProizvodnjaS WHERE IDGlave = " & nudIDProizvodnje.Value
                cmd.ExecuteNonQuery()
                cmd.CommandText = "Delete FROM ProizvodnjaG WHERE ID = " & nudIDProizvodnje.Value
                cmd.ExecuteNonQuery()
                tran.Commit()
                ' Reloads by the unchanged year, MT and number; the header is gone, so the form
                ' falls back to the new-document state.
                PostaviProizvodnju()
                NovaStavka()
                cboMT.Select()
                Poruka(ml_string(5278, "SASTAVNICA USPJEŠNO OBRISANA"))
            Catch ex As Exception
                ' The same Connection check as in btnSpremi skips rollback when the transaction
                ' has already completed.
                If cmd.Transaction IsNot Nothing AndAlso cmd.Transaction.Connection IsNot Nothing Then cmd.Transaction.Rollback()
                XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !"), ml_string(5279, "BRISANJE SASTAVNICE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            'Storno
            If Not DozvolaOK(117, gUserID, True) Then Exit Sub
            If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If
            If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3353, "STORNO DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

            poruka_radim(False, "", "")
            Application.DoEvents()

            If ZakljuciSastavnicu(nudIDProizvodnje.Value, True, True, cboMT.SelectedValue) = True Then
                poruka_radim(True, "", "")
                Application.DoEvents()
                PostaviProizvodnju()
            Else
                poruka_radim(True, "", "")
                Application.DoEvents()
                XtraMessageBox.Show(ml_string(3354, "GREŠKA PRI STORNIRANJU DOKUMENTA !"), ml_string(3353, "STORNO DOKUMENTA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            txtEAN.Enabled = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Fills the report with one row per norm line joined to its item on header ID and item number;
    ''' items without norm rows therefore do not appear.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Try
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception
        End Try


        Try

            Dim dt As DataTable = SelectResult(" SELECT ProizvodnjaN.BrStavke, ProizvodnjaN.IDArtikla, " & _
                              " ProizvodnjaN.IDSastojka, ProizvodnjaS.NazivArtikla, ProizvodnjaN.NazivSastojka as Naziv, " & _
                              " ProizvodnjaN.NormativNetto as NormativNeto, ProizvodnjaN.Kolicina, " & _
                              " ProizvodnjaN.NormativBrutto as NormativBruto, ProizvodnjaS.NC, ProizvodnjaS.MarzaIznos, " & _
                              " ProizvodnjaS.PDVID, ProizvodnjaS.PDVStopa, ProizvodnjaS.PDVIznos, " & _
                              " ProizvodnjaS.Ambalaza, ProizvodnjaS.MPC, " & _
                              " ProizvodnjaN.MPC as MPCN, ProizvodnjaN.NC as NCN, ProizvodnjaN.PDVStopa as PDVStopaN, " & _
                              " ProizvodnjaN.Ambalaza as AmbalazaN " & _
                             " FROM ProizvodnjaN INNER JOIN " & _
                             " ProizvodnjaS ON ProizvodnjaN.Id = ProizvodnjaS.IDGlave and ProizvodnjaS.BrStavke=ProizvodnjaN.BrStavke " & _
                             " WHERE ProizvodnjaS.IDGlave = " & nudIDProizvodnje.Value, Nothing, True)


            ' Labels go in as report parameters through ml_string, and the company details come
            ' from the shared m* values.
            Dim rpt As New rptSastavnicaTrg()
            rpt.SetDataSource(dt)
            frmCR.CrystalReportViewer1.ReportSource = rpt

            rpt.SetParameterValue("NaslovDokumenta", ml_string(6742, "SASTAVNICA TRGOVAČKE ROBE"))
            rpt.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            rpt.SetParameterValue("mBrDok", ml_string(2434, "Broj dokumenta:"))
            rpt.SetParameterValue("mDatum", ml_string(96, "Datum:"))
            rpt.SetParameterValue("mDok", ml_string(2522, "Dokument:"))
            rpt.SetParameterValue("mNazivArtikla", ml_string(120, "Naziv artikla"))
            rpt.SetParameterValue("mNazivSastojka", ml_string(872, "Naziv sastojka"))
            rpt.SetParameterValue("mNormativNeto", ml_string(6743, "NormativNeto"))

            rpt.SetParameterValue("mKolicina", ml_string(446, "Količina"))
            rpt.SetParameterValue("mPDVStopa", ml_string(1477, "PDV Stopa"))
            rpt.SetParameterValue("mAmbalaza", ml_string(90, "Ambalaža"))
            rpt.SetParameterValue("mMPC", ml_string(118, "MPC"))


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
            rpt.SetParameterValue("MT", cboMT.Text)
            rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

            rpt.SetParameterValue("Datum", dtpDatum.Value)

            ' The printed number reads as number / year, e.g. "7 / 2024".
            rpt.SetParameterValue("Broj", nudBroj.Value.ToString & " / " & nudGodina.Value.ToString)
            rpt.SetParameterValue("Dokument", txtDokument.Text)

            ' Prints the current status text, including the locked-period suffix when it was
            ' added.
            rpt.SetParameterValue("StatusDokumenta", lblStatusDok.Text)

            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")

        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ml_string(4098, "Greška !") + vbCrLf + ex.Message)
        End Try

    End Sub

    Private Sub dgvArtikli_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvArtikli.CellContentClick

    End Sub

    ''' <summary>
    ''' Disabling the EAN box stops a scan from replacing the item being viewed; NovaStavka enables
    ''' it again. PrikaziStavku must run first because PrikaziNormative reads nudIDArtikla and nudRB
    ''' from it.
    ''' </summary>
    Private Sub dgvArtikli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvArtikli.Click
        txtEAN.Enabled = False
        PrikaziStavku()
        PrikaziNormative()
    End Sub
    ''' <summary>
    ''' Loads the selected row's stored item into the entry fields, so saving again with a new
    ''' quantity takes the update branch of btnSpremi. Any failure, such as no selected row, clears
    ''' the entry area instead.
    ''' </summary>
    Private Sub PrikaziStavku()
        Try
            Dim dt As DataTable = SelectResult("Select * From ProizvodnjaS where IDGlave = " & Me.nudIDProizvodnje.Value & " and BrStavke = " & dgvArtikli.SelectedRows(0).Cells("BrStavke").Value, Nothing, True)
            If dt.Rows.Count > 0 Then

                nudRB.Value = dgvArtikli.SelectedRows(0).Cells("BrStavke").Value
                txtEAN.Text = dt.Rows(0)("EAN")
                lblNazivArtikla.Text = dgvArtikli.SelectedRows(0).Cells("Naziv").Value
                nudKolicina.Value = dgvArtikli.SelectedRows(0).Cells("Kolicina").Value

                nudIDArtikla.Value = dt.Rows(0)("IDArtikla")
                nudNC.Value = dt.Rows(0)("NC")
                nudMarzaP.Value = dt.Rows(0)("Marza")
                nudMarza.Value = dt.Rows(0)("MarzaIznos")
                nudPDVID.Value = dt.Rows(0)("PDVID")
                nudPDVP.Value = dt.Rows(0)("PDVStopa")
                nudPDV.Value = dt.Rows(0)("PDVIznos")
                nudAmbalaza.Value = dt.Rows(0)("Ambalaza")
                nudMPC.Value = dt.Rows(0)("MPC")
            End If
        Catch ex As Exception
            NovaStavka()
        End Try
    End Sub
    ''' <summary>
    ''' Shows the norm rows saved with this item, matched on header, article and item number.
    ''' </summary>
    Private Sub PrikaziNormative()
        Dim SQL As String = " SELECT ProizvodnjaN.IDArtikla as IDArtiklaSast, " & _
                              " ProizvodnjaN.IDSastojka, ProizvodnjaN.NazivSastojka as Naziv, " & _
                              " ProizvodnjaN.NormativNetto as NormativNeto, " & _
                              " ProizvodnjaN.NormativBrutto as NormativBruto " & _
                             " FROM ProizvodnjaN " & _
                             " WHERE ProizvodnjaN.ID =" & Me.nudIDProizvodnje.Value & " and ProizvodnjaN.IDArtikla = " & Me.nudIDArtikla.Value & " and ProizvodnjaN.BrStavke = " & nudRB.Value
        Dim dt As DataTable = SelectResult(SQL, Nothing, True)
        dgvNormativiProizvodnja.DataSource = dt
    End Sub
    Private Sub dgvNormativiProizvodnja_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvNormativiProizvodnja.CellContentClick

    End Sub

    Private Sub cboMT_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedValueChanged

    End Sub

    Private Sub nudNC_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudNC.ValueChanged

    End Sub

    Private Sub nudMarzaP_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudMarzaP.ValueChanged

    End Sub

    ''' <summary>
    ''' Proposes the next number as the highest stored one plus one; errors are ignored and the
    ''' number stays unchanged.
    ''' </summary>
    Private Sub PrikaziBrojDok()


        Try
            nudBroj.Value = ZadnjaProizvodnja() + 1

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Writes only the date and note back to the header identified by nudIDProizvodnje; items and
    ''' norm rows stay as they are.
    ''' </summary>
    Private Sub btnUpdateGlave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateGlave.Click
        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        If Not DozvolaOK(115, gUserID, True) Then Exit Sub

        Dim SQL As String = Nothing

        Try
            SQL = ""
            Dim cmdMsSqlUp As New SqlClient.SqlCommand(SQL, myConnection)

            SQL = "Update ProizvodnjaG SET Datum='" & Format(dtpDatum.Value, "yyyy-MM-dd") & "' , Napomena='" & Replace(txtDokument.Text, "'", "''") & "' where ID=" & Me.nudIDProizvodnje.Value
            cmdMsSqlUp.CommandText = SQL
            cmdMsSqlUp.ExecuteNonQuery()
            cboMT.Focus()
            Poruka(ml_string(3364, "ZAGLAVLJE DOKUMENTA USPJEŠNO AŽURIRANO"))
        Catch ex As Exception

            XtraMessageBox.Show(ml_string(4565, "Greška pri ažuriranju zaglavlja dokumenta."), ml_string(5280, "Trgovački dokument proizvodnje"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Delete removes the selected item and its norm rows, then shifts the higher item numbers down
    ''' by one so they stay consecutive. For example, deleting item 2 of 4 turns items 3 and 4 into
    ''' 2 and 3. Closed or locked documents (btnZakljuci disabled) and empty lists are skipped.
    ''' </summary>
    Private Sub dgvArtikli_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvArtikli.KeyDown

        If e.KeyCode = Keys.Delete AndAlso Not SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        If e.KeyCode = Keys.Delete Then
            If btnZakljuci.Enabled = False Or dgvArtikli.RowCount = 0 Then Exit Sub
            If Not DozvolaOK(115, gUserID, True) Then Exit Sub
            If XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(4183, "Brisanje stavke"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            Dim SQL As String = Nothing
            Dim tran As SqlTransaction = Nothing
            Try
                SQL = ""
                Dim cmdMsSqlUp2 As New SqlClient.SqlCommand(SQL, myConnection)
                tran = myConnection.BeginTransaction()
                cmdMsSqlUp2.Transaction = tran

                ' Each batch deletes the item and renumbers in one command; both batches share the
                ' transaction, so ProizvodnjaS and ProizvodnjaN end with the same numbering or
                ' neither changes.
                SQL = "DELETE FROM ProizvodnjaS where IDGlave=" & nudIDProizvodnje.Value & " and BrStavke=" & dgvArtikli.SelectedRows(0).Cells("BrStavke").Value & ";" & _
                      "UPDATE ProizvodnjaS set BrStavke=BrStavke-1 where IDGlave=" & nudIDProizvodnje.Value & " and BrStavke >" & dgvArtikli.SelectedRows(0).Cells("BrStavke").Value

                cmdMsSqlUp2.CommandText = SQL
                cmdMsSqlUp2.ExecuteNonQuery()

                SQL = "DELETE FROM ProizvodnjaN where ID=" & nudIDProizvodnje.Value & _
                " and IDArtikla=" & dgvArtikli.SelectedRows(0).Cells("IDArtiklaProiz").Value & _
                " and BrStavke=" & dgvArtikli.SelectedRows(0).Cells("BrStavke").Value & _
                ";" & _
                "UPDATE ProizvodnjaN set BrStavke=BrStavke-1 where ID=" & nudIDProizvodnje.Value & _
                " and BrStavke >" & dgvArtikli.SelectedRows(0).Cells("BrStavke").Value

                cmdMsSqlUp2.CommandText = SQL
                cmdMsSqlUp2.ExecuteNonQuery()
                tran.Commit()

                ' Reloading recomputes nudRB from the renumbered items.
                PostaviGrid()
                NovaStavka()
                txtEAN.Focus()
            Catch ex As Exception
                If tran IsNot Nothing AndAlso tran.Connection IsNot Nothing Then tran.Rollback()
                Poruka(ml_string(3362, "GREŠKA PRI BRISANJU ! (") & ex.Message & ")")
            End Try


        End If
    End Sub
    ''' <summary>
    ''' Checks the entered date when focus leaves it: a year mismatch only warns, while a locked
    ''' period or a closed inventory resets the date to today and returns focus to the field.
    ''' Documents whose save and close buttons are disabled skip all checks.
    ''' </summary>
    Private Sub dtpDatum_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDatum.LostFocus
        If btnZakljuci.Enabled = False Then Exit Sub

        If Year(dtpDatum.Value) <> nudGodina.Value Then
            XtraMessageBox.Show(ml_string(3331, "UPISANI DATUM NE ODGOVARA UPISANOJ GODINI!"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            'nista ne saljemo na bazu nego samo korisnika svjesno upozoravamo na neslaganje godine i datuma, pa ga i pustamo dalje
        End If


        LockPeriod = PostojiLock(dtpDatum.Value, cboMT.SelectedValue)

        If LockPeriod = True Then
            XtraMessageBox.Show(ml_string(3574, "Datum je u zaključanom periodu"), ml_string(3575, "Provjera zaključanog perioda"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            dtpDatum.Value = Date.Now
            dtpDatum.Focus()
            Exit Sub
        End If

        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        ' Reaching this point means the date passed the lock and database checks, so the header
        ' update is allowed again.
        btnUpdateGlave.Enabled = True
        mPostojiInventura = PostojiInventura(dtpDatum.Value, cboMT.SelectedValue, "T")

        If mPostojiInventura = True Then
            XtraMessageBox.Show(ml_string(4167, "Datum zaključenja dokumenta ne može biti prije već zaključene inventure!"), ml_string(4168, "Provjera da li postoji zaključena inventura"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            dtpDatum.Value = Date.Now
            dtpDatum.Focus()
            Exit Sub

        Else
        End If
    End Sub
    ''' <summary>
    ''' Becomes True in Shown, after Load has set the year, so nudGodina_ValueChanged only prompts
    ''' for changes the user makes.
    ''' </summary>
    Private mFormLoaded As Boolean = False
    ''' <summary>
    ''' Holds the last PostojiInventura result for the chosen date, MT and "T".
    ''' </summary>
    Dim mPostojiInventura As Boolean = False
    Private Sub frmPrerada_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        mFormLoaded = True
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The colour from mod_style.postavi_boje is applied after InitializeComponent, so it
        ' replaces the designer value; MsgBoxLocalizer becomes the active DevExpress localizer for
        ' the message boxes this form shows.
        Me.BackColor = mod_style.postavi_boje(Me)
        Localizer.Active = New MsgBoxLocalizer()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class
