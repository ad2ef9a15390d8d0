' Loads and edits production documents of storage type 'U' for a chosen MT, year and number, and
' prepares one item line at a time for them. On load the MT list is limited to the user's MTs and
' the year is taken from the fiscal-day date. Changing or leaving the number runs
' PostaviProizvodnju, which reads the header, sets the buttons and status label from its
' Zakljuceno and Storno flags and the period lock, then clears the item fields with NovaStavka and
' refills the line grid with PostaviGrid. PostaviArtikl fills the item fields from the item
' record, its EAN codes and the latest closed, non-cancelled production costing. Enter in most
' inputs is turned into Tab so the user moves on by keyboard, and Escape abandons a started item
' or closes the form.
Imports System.Data.SqlClient
Partial Public Class frmPreradaUGO
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns True when DajNorm, for the selected MT and the given item, yields at least one row;
    ''' an empty table gives False.
    ''' </summary>
    Private Function ProvjeriArtikl(ByVal IDArtikla As Long) As Boolean
        Dim tblNorm As DataTable
        Dim bOK As Boolean = False
        tblNorm = DajNorm(cboMT.SelectedValue, IDArtikla)
        If tblNorm.Rows.Count > 0 Then
            bOK = True
        End If

        tblNorm = Nothing

        ProvjeriArtikl = bOK

    End Function

    ''' <summary>
    ''' Works from the item ID in nudIDArtikla. Returns True only when the item, its costing and
    ''' every value copy succeed. A missing costing shows a warning, selects the EAN text for
    ''' retyping and exits with the default False. Any exception is reported and also returns False.
    ''' </summary>
    Private Function PostaviArtikl(ByVal ID As Long) As Boolean
        Try

            Dim dt As DataTable
            Dim IDPretvaranja As Long
            Dim Err As String = ""

            Dim atPoc As Date
            Dim bInsert As Boolean
            Dim IDSasByte As DataTable

            Dim jeSas As Boolean
            Dim dtNorm As DataTable, dtNAV As DataTable
            Dim Komanda As SqlCommand = New SqlCommand("", myConnection)
            Dim rowCount As Integer

            Dim dtCjH As DataTable

            ' The Keub fields are reset first so that a failed lookup below cannot leave the
            ' previous item's values on screen.
            chkKeub.Checked = False
            nudGrupaKeub.Value = 0
            nudPodgrupaKeub.Value = 0

            dt = SelectResult("Select Artikli.Naziv,Artikli_Dodatno.Keub,Artikli_Dodatno.GrupaKeub, " & _
                              "Artikli_Dodatno.PodgrupaKeub From Artikli left join Artikli_Dodatno on " & _
                              "Artikli.ID=Artikli_Dodatno.IDArtikla where " & _
                              "Artikli.ID = " & nudIDArtikla.Value)
            ' Row 0 is read directly. An unknown ID gives no rows and throws, and a DBNull Keub
            ' value from the left join cannot convert to Boolean and throws too; both land in the
            ' Catch.
            lblNazivArtikla.Text = dt.Rows(0)("Naziv")
            chkKeub.Checked = dt.Rows(0)("Keub")
            nudGrupaKeub.Value = dt.Rows(0)("GrupaKeub")
            nudPodgrupaKeub.Value = dt.Rows(0)("PodgrupaKeub")

            Dim upisanGlavniEan As Boolean = False

            'uzimanje trenutnog eana
            'mora uzimati default ean
            dt = SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value)

            ' The loop stops at the first row flagged GlavniEAN. For rows [A unflagged, B
            ' flagged], B is shown. With no flagged row the first row's EAN is used, and with no
            ' rows txtEAN is left as it was.
            If dt.Rows.Count > 0 Then
                For a As Integer = 0 To dt.Rows.Count - 1
                    If dt.Rows(a)("GlavniEAN") = True Then
                        txtEAN.Text = dt.Rows(a)("EAN")
                        upisanGlavniEan = True
                        Exit For
                    Else
                        upisanGlavniEan = False
                    End If
                Next
                'ako nema glavnog eana uzima se prvi
                If upisanGlavniEan = False Then
                    txtEAN.Text = dt.Rows(0)("EAN")

                End If

            End If
            dt = Nothing


            Dim frdn As Boolean = False
            Dim datumZBO As Date = ZBO_Datum(cboMT.SelectedValue)
            ' FiskalniDan defaults to "1" when the setting is absent, so by default the price
            ' lookup is dated by the fiscal day.
            If GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1" Then frdn = True Else frdn = False

            ' The lookup moment is a date plus the current clock time. With frdn it is the
            ' fiscal-day date from ZBO_Datum, otherwise the date in dtpDatum, e.g. that date
            ' followed by 14:05:30.
            Dim datCjH As Date = IIf(frdn, datumZBO & " " & Format(Date.Now, "HH:mm:ss"), Format(dtpDatum.Value, "yyyy-MM-dd") & " " & Format(Date.Now, "HH:mm:ss"))

            dtCjH = Nothing


            ' The returned row names the source document through VrstaDok, Broj and Godina. Only a
            ' "Kalk" document is accepted below, and any other kind, or no row at all, gets the
            ' same warning.
            dtCjH = ZadnjaMpcTRG(cboMT.SelectedValue, Format(datCjH, "yyyy-MM-dd HH:mm:ss"), nudIDArtikla.Value)

            If dtCjH.Rows.Count > 0 Then
                If dtCjH.Rows(0)("VrstaDok") = "Kalk" Then
                    ' Fetches this item's line from that costing header for the selected MT, but
                    ' only if the header is closed (Zakljuceno = 1) and not cancelled (Storno =
                    ' 0).
                    dt = SelectResult("select KalkulacijeProizvG.ID,KalkulacijeProizvG.Datum,KalkulacijeProizvS.NC,KalkulacijeProizvS.MarzaP, " &
                        " KalkulacijeProizvS.MarzaKn,KalkulacijeProizvS.VPCInterna,KalkulacijeProizvS.VPC,KalkulacijeProizvS.PDVID, " &
                        " KalkulacijeProizvS.PDVStopa,KalkulacijeProizvS.PDVKn,KalkulacijeProizvS.Ambalaza,KalkulacijeProizvS.Trosak " &
                        " from KalkulacijeProizvS inner join KalkulacijeProizvG on KalkulacijeProizvS.ID=KalkulacijeProizvG.ID " &
                        " where KalkulacijeProizvG.MT =" & cboMT.SelectedValue & " and KalkulacijeProizvG.Broj=" & dtCjH.Rows(0)("Broj") & " and KalkulacijeProizvG.Godina=" & dtCjH.Rows(0)("Godina") &
                        " And KalkulacijeProizvG.Zakljuceno = 1 " &
                        " and KalkulacijeProizvG.Storno=0 and KalkulacijeProizvS.IDArtikla=" & nudIDArtikla.Value)

                Else
                    XtraMessageBox.Show(ml_string(5272, "ARTIKL NEMA DEFINIRANU PROIZVODNU KALKULACIJU"), ml_string(5273, "UGOSTITELJSKA SASTAVNICA"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    txtEAN.Select(0, Len(txtEAN.Text))
                    txtEAN.Focus()
                    Exit Function

                End If
            Else

                XtraMessageBox.Show(ml_string(5272, "ARTIKL NEMA DEFINIRANU PROIZVODNU KALKULACIJU"), ml_string(5273, "UGOSTITELJSKA SASTAVNICA"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtEAN.Select(0, Len(txtEAN.Text))
                txtEAN.Focus()
                Exit Function
            End If

            ' dt here is always the costing query result, because both other branches have already
            ' exited. Zero rows means the costing exists but is open, cancelled or lacks this
            ' item.
            If dt.Rows.Count = 0 Then
                dt = Nothing
                XtraMessageBox.Show(ml_string(5272, "ARTIKL NEMA DEFINIRANU PROIZVODNU KALKULACIJU"), ml_string(5273, "UGOSTITELJSKA SASTAVNICA"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtEAN.Select(0, Len(txtEAN.Text))
                txtEAN.Focus()
                Exit Function
            End If

            ' Copies the costing's purchase, margin, VAT and cost values into the price fields.
            ' MPC is set to 0 rather than taken from the costing.
            nudVPCInterna.Value = dt.Rows(0)("VPCInterna")
            nudVPC.Value = dt.Rows(0)("VPC")
            nudMarzaP.Value = dt.Rows(0)("MarzaP")
            nudMarza.Value = dt.Rows(0)("MarzaKn")
            nudPDV.Value = dt.Rows(0)("PDVKn")
            nudPDVID.Value = dt.Rows(0)("PDVID")
            nudPDVP.Value = dt.Rows(0)("PDVStopa")
            nudAmbalaza.Value = dt.Rows(0)("Ambalaza")
            nudTrosak.Value = dt.Rows(0)("Trosak")
            nudNC.Value = dt.Rows(0)("NC")
            nudMPC.Value = 0

            dt = Nothing

            ' Once the item is accepted, a Tab moves focus on from the EAN box.
            SendKeys.Send(ChrW(Keys.Tab))
            PostaviArtikl = True

        Catch ex As Exception
            ' The error path leaves focus in the EAN box with its text selected, so the user can
            ' retype the code at once.
            Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
            txtEAN.Select(0, Len(txtEAN.Text))
            txtEAN.Focus()
            PostaviArtikl = False
        End Try


    End Function

    ''' <summary>
    ''' Selects the whole value so that typing replaces it.
    ''' </summary>
    Private Sub nudKolicina_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudKolicina.GotFocus
        nudKolicina.Select(0, Len(nudKolicina.Text))
    End Sub

    Private Sub nudKolicina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudKolicina.KeyDown
        ' Enter is turned into Tab, the same keyboard pattern used by the other inputs.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub nudKolicina_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudKolicina.LostFocus

    End Sub



    Private Sub nudKolicina_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudKolicina.ValueChanged

    End Sub

    ''' <summary>
    ''' Escape with text in the EAN box abandons the current item. It clears the fields, reloads the
    ''' grid and puts focus back on EAN. Escape with an empty EAN box closes the form.
    ''' </summary>
    Private Sub frmPreradaUGO_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If txtEAN.Text <> "" Then
                NovaStavka()
                PostaviGrid()
                txtEAN.Clear()
                txtEAN.Select()
            Else
                If txtEAN.Text = "" Then
                    Me.Close()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows only the MTs linked to the user in MTOper, except user ID 99999999, which sees every
    ''' MT. The group by removes duplicates produced by the join.
    ''' </summary>
    Private Sub frmPrerada_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboMT.DataSource = SelectResult("Select mt.MT,NazivMT from MT inner join MTOper on mt.mt = mtoper.MT where " & _
                                        "MTOper.IDOper = " & gUserID & " or " & gUserID & " = 99999999 group by mt.mt, nazivmt" & _
                                        " order by NazivMT")
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The default MT comes from the DefMT setting, or 0 when it is absent.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        ' When ZBO_Z returns an empty string, the load stops after the message, so the year and
        ' date keep their designer values.
        If ZBO_Z(cboMT.SelectedValue) = vbNullString Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If
        ' The year follows the fiscal-day date, while the date picker gets the current moment.
        ' Setting nudGodina raises nudGodina_ValueChanged, whose prompts run only when mFormLoaded
        ' is set.
        Dim datumzbo As Date = ZBO_Datum(cboMT.SelectedValue)
        nudGodina.Value = datumzbo.Year
        dtpDatum.Value = Date.Now

    End Sub

    ''' <summary>
    ''' Returns the highest BrojProizvodnje of type 'U' for the MT and year, or 0 when none exists,
    ''' because MAX yields NULL there. It also returns the default 0 when the MT is not numeric or
    ''' the query fails, since the exception is swallowed.
    ''' </summary>
    Private Function ZadnjaProizvodnja() As Long
        Dim dtZadnji As DataTable

        If Not IsNumeric(cboMT.SelectedValue) Then Exit Function

        Try
            dtZadnji = Nothing
            dtZadnji = SelectResult("Select MAX(BrojProizvodnje) as Zadnji from ProizvodnjaG where VrstaSkladista='U' and " & _
                                    "MT=" & cboMT.SelectedValue & " and Godina = " & nudGodina.Value)
            If IsDBNull(dtZadnji.Rows(0)("Zadnji")) Then
                ZadnjaProizvodnja = 0
            Else
                ZadnjaProizvodnja = dtZadnji.Rows(0)("Zadnji")
            End If

            dtZadnji = Nothing

        Catch ex As Exception

        End Try


    End Function
    ''' <summary>
    ''' Resets every item field to its empty state, with PDVID set to 1 rather than 0, and
    ''' re-enables the EAN box for the next item.
    ''' </summary>
    Private Sub NovaStavka()
        txtEAN.Text = Nothing
        lblNazivArtikla.Text = Nothing
        nudIDArtikla.Value = Nothing
        nudKolicina.Value = 0.0
        nudMarza.Value = 0.0
        nudMarzaP.Value = 0.0
        nudMPC.Value = 0.0
        nudNC.Value = 0.0
        nudPDV.Value = 0.0
        nudPDVID.Value = 1.0
        nudPDVP.Value = 0.0
        nudAmbalaza.Value = 0
        nudTrosak.Value = 0
        nudVPCInterna.Value = 0
        nudVPC.Value = 0
        chkKeub.Checked = False
        nudGrupaKeub.Value = 0
        nudPodgrupaKeub.Value = 0

        txtEAN.Enabled = True
    End Sub

    ''' <summary>
    ''' Loads the lines of the document whose header ID is in nudIDProizvodnje and works out the
    ''' next line number.
    ''' </summary>
    Sub PostaviGrid()

        Dim dt As DataTable
        dt = SelectResult("SELECT BrStavke,IDArtikla,NazivArtikla as Naziv,Kolicina from ProizvodnjaS where IDGlave=" & nudIDProizvodnje.Value)


        dgvArtikli.DataSource = dt
        ' Clearing CurrentCell leaves no line selected after binding.
        dgvArtikli.CurrentCell = Nothing


        ' The next line number is the last grid row's BrStavke plus 1, e.g. last BrStavke 7 gives
        ' 8; an empty grid gives 1.
        If dgvArtikli.RowCount > 0 Then
            nudRB.Value = dgvArtikli.Rows(dgvArtikli.RowCount - 1).Cells("BrStavke").Value + 1
        Else
            nudRB.Value = dgvArtikli.RowCount + 1
        End If

        ' Scrolls so that the newest line is visible.
        If dgvArtikli.RowCount > 1 Then
            dgvArtikli.FirstDisplayedScrollingRowIndex = dgvArtikli.RowCount - 1
        End If

        dt = Nothing

        ' The norm grid is emptied whenever the line grid is reloaded.
        dgvNormativiProizvodnja.DataSource = Nothing

    End Sub

    ''' <summary>
    ''' Entering the number field clears any half-entered item, since the document about to load may
    ''' differ.
    ''' </summary>
    Private Sub nudBroj_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBroj.GotFocus
        nudBroj.Select(0, Len(nudBroj.Text))
        NovaStavka()

    End Sub

    Private Sub nudBroj_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudBroj.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(ChrW(Keys.Tab))

        End If

    End Sub

    ''' <summary>
    ''' The header reloads both here and in nudBroj_ValueChanged, so it can load twice. This is
    ''' harmless because PostaviProizvodnju only reads data and sets controls.
    ''' </summary>
    Private Sub nudBroj_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBroj.LostFocus
        PostaviProizvodnju()
    End Sub

    ''' <summary>
    ''' Loads the header for outlet, year and number, then sets the buttons from its state. On an
    ''' error once the form is shown, every action is disabled and the item list is cleared.
    ''' </summary>
    Private Sub PostaviProizvodnju()
        Dim dt As DataTable

        Try
            dt = SelectResult("SELECT * from ProizvodnjaG where VrstaSkladista='U' and Godina=" & nudGodina.Value & " AND MT=" & cboMT.SelectedValue & " AND BrojProizvodnje=" & nudBroj.Value)


            ' No header found means a new document: ID 0, date set to the fiscal day, and every
            ' action enabled.
            If dt.Rows.Count = 0 Then
                nudIDProizvodnje.Value = 0
                txtDokument.Text = ""
                dtpDatum.Value = ZBO_Datum(cboMT.SelectedValue)
                btnBrisi.Text = "Briši"

                btnBrisi.Enabled = True

                btnZakljuci.Enabled = True
                btnSpremi.Enabled = True
                btnUpdateGlave.Enabled = True
                lblStatusDok.Visible = False
            Else
                nudIDProizvodnje.Value = dt.Rows(0)("ID")
                dtpDatum.Value = dt.Rows(0)("Datum")
                txtDokument.Text = dt.Rows(0)("Napomena").ToString()
                ' LockPeriod, from PostojiLock for the header's date and MT, is checked after the
                ' status block so that a lock overrides what the status enabled.
                LockPeriod = PostojiLock(dt.Rows(0)("Datum"), cboMT.SelectedValue)

                ' A closed document cannot be edited or closed again. Its delete button becomes
                ' STORNO and stays enabled unless the document is already cancelled.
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

                ' For a closed, locked document the label reads the closed text followed by the
                ' period-locked text, and every action is disabled.
                If LockPeriod Then
                    btnUpdateGlave.Enabled = False
                    btnSpremi.Enabled = False
                    lblStatusDok.Text = lblStatusDok.Text & ml_string(3338, " PERIOD JE ZAKLJUČAN !")
                    btnZakljuci.Enabled = False
                    btnBrisi.Text = ml_string(296, "Briši")
                    btnBrisi.Enabled = False
                End If

                lblStatusDok.Visible = True
            End If

            ' Runs for both found and new headers, so the item fields and grid always match the
            ' loaded number.
            NovaStavka()
            PostaviGrid()

        Catch ex As Exception
            ' While the form opens (its fields are set before the outlet list is bound) there is no
            ' previous document on screen, and the error stays silent.
            If mFormLoaded Then
                btnUpdateGlave.Enabled = False
                btnSpremi.Enabled = False
                btnZakljuci.Enabled = False
                btnBrisi.Enabled = False
                dgvArtikli.DataSource = Nothing
                Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
            End If
        End Try

    End Sub

    Private Sub nudBroj_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBroj.ValueChanged
        ' While nudSpremanje is True, a number change does not reload the header.
        If nudSpremanje = False Then
            PostaviProizvodnju()

        End If

    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus

    End Sub

    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(ChrW(Keys.Tab))

        End If

    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
        'Dokument se ne radi na ovoj bazi ako nije definiran objekt
        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
        End If

    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Same as the number field: selects the value and clears any half-entered item.
    ''' </summary>
    Private Sub nudGodina_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.GotFocus
        nudGodina.Select(0, Len(nudGodina.Text))
        NovaStavka()
    End Sub

    Private Sub nudGodina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudGodina.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(ChrW(Keys.Tab))

        End If

    End Sub

    Private Sub nudGodina_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.LostFocus
        ' The document number display is refreshed both here and on every value change.
        PrikaziBrojDok()
    End Sub

    Private Sub nudGodina_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.ValueChanged
        PrikaziBrojDok()

        'provjera i potvrda dok u slucju da je datum za upis promijenjen 
        If Not mFormLoaded Then Exit Sub

        ' Compared with the current calendar year. Answering No returns focus to the year field
        ' but keeps the new value, and PrikaziBrojDok has already run.
        If nudGodina.Value <> Date.Now.Year Then
            If XtraMessageBox.Show(ml_string(3328, "Odabrana godina različita je od trenutne !!! ") & vbLf & _
                                     ml_string(3329, "Želite li nastaviti ?"), ml_string(3330, "OPREZ"), MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then

                nudGodina.Select()
                Exit Sub
            End If
        End If

        ' Only informs the user; dtpDatum is not adjusted to the new year.
        If Year(dtpDatum.Value) <> nudGodina.Value Then
            XtraMessageBox.Show(ml_string(3331, "UPISANI DATUM NE ODGOVARA UPISANOJ GODINI!"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub dtpDatum_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatum.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(ChrW(Keys.Tab))

        End If

    End Sub

    Private Sub dtpDatum_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDatum.ValueChanged

    End Sub

    Private Sub txtDokument_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDokument.GotFocus
        txtDokument.Select(0, Len(txtDokument.Text))
    End Sub

    Private Sub txtDokument_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDokument.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(ChrW(Keys.Tab))

        End If
    End Sub

    Private Sub txtDokument_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDokument.LostFocus

    End Sub

    Private Sub txtDokument_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDokument.TextChanged

    End Sub

    ''' <summary>
    ''' Selects the whole code so that a scanned or typed EAN replaces the old one.
    ''' </summary>
    Private Sub txtEAN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.GotFocus
        txtEAN.Select(0, Len(txtEAN.Text))

    End Sub

End Class
