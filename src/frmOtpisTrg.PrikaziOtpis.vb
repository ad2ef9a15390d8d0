' Loads a write-off document header and its line items for storage type 'T' into this form, and
' keeps the form's buttons in step with the document's state. The location, year and number
' controls together identify a header row in OtpisG. PrikaziOtpis reads that row, stores its ID in
' nudIDOtp, and enables or disables the editing buttons from the Zakljuceno and Storno flags and
' from PostojiLock. PrikaziStavku then uses nudIDOtp and the selected dgvOtpis row to fill the
' item fields. The shared fields LockPeriod, mFormLoaded and nudSpremanje link the event handlers,
' so the location and year must be set before a number is entered.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports Microsoft.Office.Interop
Imports SmartSRVConector
Imports DevExpress.XtraEditors


Partial Public Class frmOtpisTrg
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub nudMPC_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudMPC.ValueChanged

    End Sub

    ''' <summary>
    ''' This handler is shared by cboMT and ComboBox1, but it always selects the whole text of
    ''' cboMT, whichever control raised the event.
    ''' </summary>
    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus, ComboBox1.GotFocus
        cboMT.Select(0, Len(cboMT.Text))
    End Sub
    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown, ComboBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter is turned into a Tab keystroke, so focus moves to the next control in tab
            ' order and fires that field's LostFocus logic.
            Windows.Forms.SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub
    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus, ComboBox1.LostFocus
        ' Only a message is shown when SmijeDOK_NaBazi rejects the location for "IZLAZ"; the
        ' selection stays as it is and focus is not moved.
        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged, ComboBox1.SelectedIndexChanged
    End Sub
    Private Sub nudGodina_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.GotFocus
        nudGodina.Select(0, Len(nudGodina.Text))
        ' Entering the year or the number calls NovaStavka; the document itself is reloaded only
        ' when focus leaves the number field.
        NovaStavka()
    End Sub

    Private Sub nudGodina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudGodina.KeyDown
        If e.KeyCode = Keys.Enter Then
            Windows.Forms.SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub

    Private Sub nudGodina_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.LostFocus
        PrikaziBrojDok()
    End Sub

    Private Sub nudGodina_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.ValueChanged
        PrikaziBrojDok()
        ' PrikaziBrojDok runs even while the form is still loading, but the year and date warnings
        ' below are skipped until mFormLoaded is set.
        If Not mFormLoaded Then Exit Sub
        ' If the year differs from the current one, a Yes/No warning appears. Choosing No sets
        ' _Odg, sends focus back to the year and skips the date check. Choosing Yes goes on to the
        ' date check.
        If (nudGodina.Value = Now.Year) = False Then
            Dim _Odg As Boolean = _
   XtraMessageBox.Show(ml_string(3328, "Odabrana godina različita je od trenutne !!! ") & vbLf & _
    ml_string(3329, "Želite li nastaviti ?"), ml_string(3330, "OPREZ"), _
   MessageBoxButtons.YesNo, _
   MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No
            If _Odg Then
                nudGodina.Select()
                Exit Sub

            End If


        End If
        ' This is only informational; neither the date nor the year is changed.
        If Year(dtpDatum.Value) <> nudGodina.Value Then XtraMessageBox.Show(ml_string(3331, "UPISANI DATUM NE ODGOVARA UPISANOJ GODINI!"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub nudBroj_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBroj.GotFocus
        nudBroj.Select(0, Len(nudBroj.Text))
        NovaStavka()
    End Sub

    Private Sub nudBroj_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudBroj.KeyDown
        If e.KeyCode = Keys.Enter Then
            Windows.Forms.SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub

    Private Sub nudBroj_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBroj.LostFocus
        ' The header is loaded first because it sets nudIDOtp, which the item query needs.
        PrikaziOtpis()
        PrikaziStavke()
    End Sub

    Private Sub nudBroj_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBroj.ValueChanged
        ' While nudSpremanje is set, a change of number does not reload anything; leaving the
        ' field still reloads.
        If nudSpremanje Then Exit Sub
        PrikaziOtpis()
        PrikaziStavke()
    End Sub

    Private Sub txtDokument_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNapomena.GotFocus
        txtNapomena.Select(0, Len(txtNapomena.Text))
    End Sub
    Private Sub txtDokument_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNapomena.LostFocus
        Exit Sub
    End Sub

    Private Sub txtDokument_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNapomena.TextChanged

    End Sub

    Private Sub txtEAN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.GotFocus
        txtEAN.Select(0, Len(txtEAN.Text))
    End Sub

    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The article name is cleared first, so a failed lookup leaves it blank instead of
            ' showing the previous article.
            lblNazivArtikla.Text = ""

            If txtEAN.Text <> "" Then
                Try
                    ' Doubling single quotes keeps an apostrophe in the typed code inside the SQL
                    ' literal. When several rows match, only the first is used.
                    Dim dt As DataTable = SelectResult("Select * from EAN where EAN='" & Replace(txtEAN.Text, "'", "''") & "'", Nothing, True)

                    ' With no match, nudIDArtikla keeps its previous value and PostaviArtikl is
                    ' not called.
                    If dt.Rows.Count = 0 Then
                        dt = Nothing
                        Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))

                        Exit Sub
                    End If
                    nudIDArtikla.Value = dt.Rows(0)("IDArtikla")

                    PostaviArtikl(nudIDArtikla.Value)
                Catch ex As Exception
                    Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
                End Try
            Else
                ' An empty code opens the search dialog instead. The values are written into its
                ' fields and also passed to FindPLU.
                frmFindPLU.nud0.Value = 9
                frmFindPLU.nud1.Value = 96
                frmFindPLU.nud2.Value = 93
                frmFindPLU.nud3.Value = 999
                frmFindPLU.nud4.Value = 999
                frmFindPLU.nud5.Value = 999
                nudIDArtikla.Value = frmFindPLU.FindPLU(9, 96, 93, 0, 999, 999, 999, 0, False, 999, Nothing)
                ' A result of 0 stops here without calling PostaviArtikl.
                If nudIDArtikla.Value = 0 Then Exit Sub
                PostaviArtikl(nudIDArtikla.Value)

            End If


        End If
    End Sub

    Private Sub txtEAN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.LostFocus

        Exit Sub
    End Sub

    Private Sub txtEAN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged

    End Sub
    Private Sub nudKolicina_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudKolicina.GotFocus
        nudKolicina.Select(0, Len(nudKolicina.Text))
    End Sub

    Private Sub nudKolicina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudKolicina.KeyDown
        If e.KeyCode = Keys.Enter Then
            Windows.Forms.SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub

    Private Sub nudKolicina_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudKolicina.LostFocus

        Exit Sub


    End Sub


    Private Sub nudKolicina_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudKolicina.ValueChanged

    End Sub

    Private Sub nudNC_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudNC.GotFocus
        nudNC.Select(0, Len(nudNC.Text))

    End Sub


    Private Sub nudNC_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudNC.ValueChanged

    End Sub


    Private Sub dtpDatum_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatum.KeyDown
        If e.KeyCode = Keys.Enter Then
            Windows.Forms.SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub

    Private Sub dtpDatum_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDatum.LostFocus

        ' The date is checked only while btnZakljuci is enabled, which PrikaziOtpis allows only
        ' for a document that is not closed and not in a locked period.
        If Not btnZakljuci.Enabled Then Exit Sub

        If Year(dtpDatum.Value) <> nudGodina.Value Then XtraMessageBox.Show(ml_string(3331, "UPISANI DATUM NE ODGOVARA UPISANOJ GODINI!"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' LockPeriod is shared with PrikaziOtpis; here it is overwritten with the result for the
        ' newly entered date.
        LockPeriod = PostojiLock(dtpDatum.Value, cboMT.SelectedValue)
        If LockPeriod Then
            XtraMessageBox.Show(ml_string(3574, "Datum je u zaključanom periodu"), ml_string(3575, "Provjera zaključanog perioda"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' After a reset to the current time and a return of focus, the inventory check below
            ' is skipped for this pass and runs the next time focus leaves the field.
            dtpDatum.Value = Now
            dtpDatum.Focus()
            Exit Sub
        End If
        ' "T" matches the VrstaSkladista='T' filter that the header queries use.
        mPostojiInventura = PostojiInventura(dtpDatum.Value, cboMT.SelectedValue, "T")
        If mPostojiInventura Then
            XtraMessageBox.Show(ml_string(4167, "Datum zaključenja dokumenta ne može biti prije već zaključene inventure!"), ml_string(4168, "Provjera da li postoji zaključena inventura"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            dtpDatum.Value = Now
            dtpDatum.Focus()
            Exit Sub
        End If

        Exit Sub
    End Sub

    ''' <summary>
    ''' Returns the highest BrojOtpisa for the selected location and year. Max over no rows gives
    ''' NULL, which is returned as 0. If an exception occurs, the function falls out of the Try
    ''' without a Return and yields the Long default of 0.
    ''' </summary>
    Private Function ZadnjiOtpis() As Long
        Try
            Dim dt As DataTable
            dt = SelectResult("Select Max(BrojOtpisa) as Br from OtpisG where VrstaSkladista='T' and MT=" & cboMT.SelectedValue & " And Godina = " & nudGodina.Value, Nothing, True)

            If IsDBNull(dt.Rows(0)("Br")) Then
                Return 0
            Else
                Return dt.Rows(0)("Br")
            End If

        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Loads the item that matches the header ID in nudIDOtp and the BrStavke and IDArtikla cells
    ''' of the first selected grid row. If no row is selected, or the query returns nothing, the
    ''' exception is swallowed and no field changes.
    ''' </summary>
    Private Sub PrikaziStavku()
        Try
            Dim dt As DataTable = Nothing
            dt = SelectResult("SELECT OtpisS.IDGlave, OtpisS.BrStavke, OtpisS.IDArtikla, case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, OtpisS.Kolicina, OtpisS.NC, OtpisS.Marza, OtpisS.MarzaIznos, OtpisS.PDVID, OtpisS.PDVStopa, OtpisS.PDVIznos, OtpisS.Ambalaza, OtpisS.MPC, OtpisS.EAN FROM Artikli INNER JOIN OtpisS ON Artikli.ID = OtpisS.IDArtikla WHERE OtpisS.IDGlave = " & nudIDOtp.Value & " AND OtpisS.BrStavke=" & dgvOtpis.SelectedRows(0).Cells("BrStavke").Value & " and OtpisS.IDArtikla=" & dgvOtpis.SelectedRows(0).Cells("IDArtikla").Value & " ORDER BY OtpisS.BrStavke", Nothing, True)
            For Each c As DataColumn In dt.Columns
                ' Every column except EAN must be non-NULL. The first NULL one is named in a
                ' message and stops the method before any control is filled.
                If c.ColumnName <> "EAN" AndAlso IsDBNull(dt.Rows(0)(c)) Then
                    Poruka(ml_string(3334, "GREŠKA - ") & c.ColumnName)
                    Exit Sub
                End If
            Next
            nudRB.Value = dt.Rows(0)("BrStavke")
            txtEAN.Text = dt.Rows(0)("EAN").ToString
            lblNazivArtikla.Text = dt.Rows(0)("Naziv")
            nudKolicina.Value = dt.Rows(0)("Kolicina")
            nudIDArtikla.Value = dt.Rows(0)("IDArtikla")
            nudNC.Value = dt.Rows(0)("NC")
            nudMarzaP.Value = dt.Rows(0)("Marza")
            nudMarza.Value = dt.Rows(0)("MarzaIznos")
            nudPDVID.Value = dt.Rows(0)("PDVID")
            nudPDVP.Value = dt.Rows(0)("PDVStopa")
            nudPDV.Value = dt.Rows(0)("PDVIznos")
            nudAmbalaza.Value = dt.Rows(0)("Ambalaza")
            nudMPC.Value = dt.Rows(0)("MPC")

            ' Stock is shown only when the TrenutnaZalihaDok setting is "1". It is computed up to
            ' 23:59:59 on the document's date, so movements later that same day are included.
            If GetSetting("Bratenex", "OM", "TrenutnaZalihaDok", "0") = "1" Then
                Dim dZaliha As Decimal = 0
                dZaliha = ZalihaArtikla(cboMT.SelectedValue, Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59"), nudIDArtikla.Value)
                lblZaliha.Text = dZaliha
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub PrikaziOtpis()
        Try
            Dim dt As New DataTable
            ' Header rows are keyed by location, year, number and storage type 'T'.
            dt = SelectResult("Select * from OtpisG where VrstaSkladista='T' and MT=" & cboMT.SelectedValue & " and Godina=" & nudGodina.Value & " and BrojOtpisa=" & nudBroj.Value, Nothing, True)
            If dt.Rows.Count > 0 Then
                dtpDatum.Value = dt.Rows(0)("Datum")
                dtpDatumZaklj.Value = dt.Rows(0)("DatumZaklj")
                ' If this changes the year, nudGodina_ValueChanged runs as well, which calls
                ' PrikaziBrojDok and may show its warnings.
                nudGodina.Value = dt.Rows(0)("Godina")
                nudIDOtp.Value = dt.Rows(0)("ID")

                txtNapomena.Text = dt.Rows(0)("Napomena").ToString
                ' A NULL donacija value is shown as unchecked.
                chkDonacija.Checked = Not IsDBNull(dt.Rows(0)("donacija")) AndAlso dt.Rows(0)("donacija")

                ' The lock is taken from the stored document date, not from the date in the
                ' picker.
                LockPeriod = PostojiLock(dt.Rows(0)("Datum"), cboMT.SelectedValue)
                ' A closed document blocks all editing and turns the delete button into a cancel
                ' button. A cancelled document also disables that button.
                If dt.Rows(0)("Zakljuceno") = True Then
                    btnUpdateGlave.Enabled = False
                    btnSpremi.Enabled = False
                    btnUcitaj.Enabled = False
                    btnZakljuci.Enabled = False
                    btnBriši.Text = ml_string(3335, "STORNO")

                    If dt.Rows(0)("Storno") = True Then
                        btnBriši.Enabled = False
                        lblStatusDok.Text = ml_string(3336, "DOKUMENT STORNIRAN !")
                    Else

                        lblStatusDok.Text = ml_string(3337, "DOKUMENT ZAKLJUČEN !")

                        btnBriši.Enabled = True

                    End If
                Else
                    btnUpdateGlave.Enabled = True
                    btnSpremi.Enabled = True
                    btnUcitaj.Enabled = True
                    lblStatusDok.Text = ml_string(92, "DOKUMENT NIJE ZAKLJUČEN !")
                    btnZakljuci.Enabled = True
                    btnBriši.Text = ml_string(296, "Briši")
                    btnBriši.Enabled = True

                End If
                ' This check runs after the closed/open branch and overrides it: in a locked
                ' period, even cancelling is disabled, and the lock notice is appended to the
                ' status text.
                If LockPeriod Then
                    btnUpdateGlave.Enabled = False
                    btnSpremi.Enabled = False
                    lblStatusDok.Text = lblStatusDok.Text & ml_string(3338, " PERIOD JE ZAKLJUČAN !")
                    btnZakljuci.Enabled = False
                    btnBriši.Text = ml_string(296, "Briši")
                    btnBriši.Enabled = False
                End If
                lblStatusDok.Visible = True
            Else
                ' When no header exists, nudIDOtp is set to 0 to mark a new document, and the
                ' header fields are reset for entry.
                lblStatusDok.Visible = False
                nudIDOtp.Value = 0
                btnSpremi.Enabled = True
                btnUcitaj.Enabled = True
                lblStatusDok.Text = ""
                btnZakljuci.Enabled = True
                btnBriši.Text = ml_string(296, "Briši")
                btnBriši.Enabled = True

                dtpDatum.Value = Now

                ' The closing date is reset to 1900-01-01 through a dd.MM.yyyy string, which the
                ' assignment converts back to a date.
                dtpDatumZaklj.Value = Format(Convert.ToDateTime("1900-01-01 00:00:00.000"), "dd.MM.yyyy")
                btnUpdateGlave.Enabled = True
                txtNapomena.Clear()
                chkDonacija.Checked = False
            End If
            ' The button turns red when ambalaza_inventar has any rows with vrsta_dokumenta 3 for
            ' this ID; otherwise it takes btnIspis's colour. For a new document the query runs
            ' with ID 0.
            dt = SelectResult("select count(id) uk from ambalaza_inventar where vrsta_dokumenta=3 and id_dokumenta=" & nudIDOtp.Value, Nothing, True)
            If dt.Rows(0)("uk") = 0 Then
                btn_ambalaza.BackColor = btnIspis.BackColor
            Else
                btn_ambalaza.BackColor = Color.Red
            End If
            dt = Nothing
        Catch ex As Exception
            ' While the form is built there is no location yet and the query fails as a matter
            ' of course; the buttons keep their start state until the form is shown.
            If mFormLoaded Then
                ' After loading, any failure disables every editing button, so nothing can be
                ' saved against a header that was not read.
                btnUpdateGlave.Enabled = False
                btnSpremi.Enabled = False
                btnUcitaj.Enabled = False
                btnZakljuci.Enabled = False
                btnBriši.Enabled = False
                Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
            End If
        End Try

    End Sub
End Class
