' Drives the entry form for a warehouse receipt with 'U' as its VrstaSkladista: load fills the
' cost-centre and supplier lists, picks the default cost centre and takes the year from its fiscal
' date. Each field selects its whole text on focus, and Enter sends Tab so the next control gets
' focus. Leaving a field fires its LostFocus handler, which reloads the document or recalculates
' the line. An article chosen by barcode or search runs through PostaviArtikl, which fills name,
' VAT rate, main barcode and optionally stock. Izracunaj turns currency price, rate, unit share,
' quantity and discount into the line amount and VAT.
Imports DevExpress.XtraEditors

Partial Public Class frmPrimkaUGO_DEV
    Inherits DevExpress.XtraEditors.XtraForm


    Private Sub frmPrimkaUGO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The OR makes the filter true for every row when gUserID equals 99999999, so that
        ' operator sees all cost centres; the GROUP BY keeps one row per centre when it has
        ' several MTOper links.
        cboMT.DataSource = SelectResult("Select mt.MT,NazivMT from MT inner join MTOper on mt.mt = mtoper.MT where MTOper.IDOper = " & gUserID & " or " & gUserID & " = 99999999 group by mt.mt, nazivmt order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        cboDobavljac.DataSource = SelectResult("Select ID,NazivTvrtke from Adresar WHERE Dobavljac=1 order by NazivTvrtke", Nothing, True)
        cboDobavljac.DisplayMember = "NazivTvrtke"
        cboDobavljac.ValueMember = "ID"

        ' Val turns a missing or non-numeric setting into 0 instead of throwing.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        Dim dtFisk As Date

        ' When this check fails the sub returns here, so the year, date and optional label
        ' visibility set below are skipped and keep their designer values.
        If ZBO_Z(cboMT.SelectedValue) = Nothing Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        Else
            dtFisk = ZBO_Datum(cboMT.SelectedValue)
        End If

        ' Setting the year raises nudGodina_ValueChanged, which calls PrikaziBrojDok during load
        ' as well.
        nudGodina.Value = dtFisk.Year
        dtpDatum.Value = Date.Now

        ' The stock labels are shown only when the setting is "1"; PostaviArtikl reads the same
        ' setting before filling lblZaliha.
        If GetSetting("Bratenex", "OM", "TrenutnaZalihaDok", "0") = "1" Then
            lblZalihaTXT.Visible = True
            lblZaliha.Visible = True
        Else
            lblZalihaTXT.Visible = False
            lblZaliha.Visible = False
        End If

        If GetSetting("Bratenex", "OM", "UnosBrutoCijeneUGOPrimka", "0") = "1" Then
            lblCijenaSPDV.Visible = True
            nudCijenaSPDV.Visible = True
        Else
            lblCijenaSPDV.Visible = False
            nudCijenaSPDV.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Returns the highest receipt number for the selected cost centre and year, or 0 when there is
    ''' none.
    ''' </summary>
    Private Function ZadnjaUGOPrimka() As Long
        ' Exit Function returns the Long default of 0, the same value as a cost centre with no
        ' receipts.
        If Not IsNumeric(cboMT.SelectedValue) Then Exit Function

        Dim dt As DataTable
        Dim Count As Long

        Try
            dt = SelectResult("Select Max(BrojPrimke) as Br from PrimkeG where VrstaSkladista='U' and MT=" & cboMT.SelectedValue & " And Godina = " & nudGodina.Value, Nothing, True)

            ' MAX over no matching rows yields DBNull rather than no row, so this is the empty
            ' case.
            If IsDBNull(dt.Rows(0).Item("Br")) Then
                Count = 0
            Else
                Count = dt.Rows(0).Item("Br")
            End If

            dt = Nothing

        Catch ex As Exception

            ' On any query error the result is also 0, so callers cannot tell an error from an
            ' empty year.
            Exit Function

        End Try

        Return Count
    End Function


    Private Sub txtDokument_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDokument.GotFocus
        ' Selecting the whole text on focus lets a typed value replace the old one; the other
        ' GotFocus handlers below do the same for their controls.
        txtDokument.Select(0, Len(txtDokument.Text))
    End Sub

    Private Sub txtPLUID_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.GotFocus
        txtEAN.Select(0, Len(txtEAN.Text))
    End Sub

    Private Sub nudKolicina_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudKolicina.GotFocus
        nudKolicina.Select(0, Len(nudKolicina.Text))
    End Sub

    Private Sub nudCijena_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudCijena.GotFocus
        nudCijena.Select(0, Len(nudCijena.Text))
    End Sub

    Private Sub nudUdioJMJ_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudUdioJMJ.GotFocus
        nudUdioJMJ.Select(0, Len(nudUdioJMJ.Text))
    End Sub

    Private Sub nudRabat_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRabat.GotFocus
        nudRabat.Select(0, Len(nudRabat.Text))
    End Sub

    Private Sub nudRabat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudRabat.KeyDown
        ' Enter on the discount skips the Tab chain and goes straight to the save button; the
        ' LostFocus below still recalculates first.
        If e.KeyCode = Keys.Enter Then btnSpremi.Focus()
    End Sub

    Private Sub nudRabat_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRabat.LostFocus
        Izracunaj()
    End Sub

    Private Sub nudGodina_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.GotFocus
        nudGodina.Select(0, Len(nudGodina.Text))
    End Sub

    Private Sub nudBroj_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBroj.GotFocus
        nudBroj.Select(0, Len(nudBroj.Text))
    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
        cboMT.Select(0, Len(cboMT.Text))
    End Sub

    Private Sub cboDobavljač_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDobavljac.GotFocus
        cboDobavljac.Select(0, Len(cboDobavljac.Text))
    End Sub

    Private Sub cboDobavljač_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboDobavljac.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' SendKeys Tab moves to the next control in tab order, which raises this control's
            ' LostFocus handler.
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboDobavljač_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDobavljac.LostFocus

    End Sub

    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
        ' The warning does not return focus or clear the selection, so the user can carry on past
        ' it.
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            System.Windows.Forms.Application.DoEvents()
            Exit Sub
        End If
    End Sub

    Private Sub nudGodina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudGodina.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudGodina_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.LostFocus
        ' PrikaziBrojDok also runs from nudGodina_ValueChanged, so a changed year runs it twice.
        PrikaziBrojDok()
    End Sub

    Private Sub nudBroj_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudBroj.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudBroj_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBroj.LostFocus

        Try
            ' Header before items; any failure in either is shown as a message and the form stays
            ' as it was at that point.
            PrikaziPrimku()
            PrikaziStavke()

        Catch ex As Exception
            Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try

    End Sub

    Private Sub txtDokument_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDokument.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtDokument_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDokument.LostFocus

    End Sub

    Private Sub txtPLUID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The name is cleared first, so a failed lookup leaves no stale article name showing.
            lblNazivArtikla.Text = ""
            If txtEAN.Text <> "" Then
                Dim dt As DataTable

                Try
                    ' Single quotes are doubled so a barcode containing one stays inside the SQL
                    ' string literal.
                    dt = SelectResult("Select * from EAN where EAN='" & Replace(txtEAN.Text, "'", "''") & "'", Nothing, True)
                    If dt.Rows.Count = 0 Then
                        dt = Nothing
                        Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                        Exit Sub
                    End If

                    ' If the barcode matches several rows, the first returned row decides the
                    ' article.
                    nudIDArtikla.Value = dt.Rows(0).Item("IDArtikla")
                    PostaviArtikl(nudIDArtikla.Value)

                Catch ex As Exception
                    Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
                End Try
            Else
                ' An empty barcode opens the search form; nud0 to nud5 are set to the same values
                ' passed as the first FindPLU arguments.
                frmFindPLU.nud0.Value = 2
                frmFindPLU.nud1.Value = 5
                frmFindPLU.nud2.Value = 999
                frmFindPLU.nud3.Value = 999
                frmFindPLU.nud4.Value = 999
                frmFindPLU.nud5.Value = 999

                ' With ArtikliDobavDok set to "1" the selected supplier is passed as the fourth
                ' argument; otherwise 0 is passed there.
                If GetSetting("Bratenex", "OM", "ArtikliDobavDok", "0") = "1" Then
                    nudIDArtikla.Value = frmFindPLU.FindPLU(2, 5, 999, cboDobavljac.SelectedValue, 999, 999, 999, 0L, False, 999, Nothing)
                Else
                    nudIDArtikla.Value = frmFindPLU.FindPLU(2, 5, 999, 0, 999, 999, 999, 0L, False, 999, Nothing)
                End If

                ' A result of 0 leaves the article unset and skips PostaviArtikl.
                If nudIDArtikla.Value = 0 Then
                    Exit Sub
                End If

                PostaviArtikl(nudIDArtikla.Value)
            End If
        End If
    End Sub

    Private Sub txtPLUID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.LostFocus

    End Sub

    Private Sub nudKolicina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudKolicina.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudKolicina_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudKolicina.LostFocus
        Izracunaj()
    End Sub

    Private Sub nudCijena_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudCijena.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudCijena_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudCijena.LostFocus
        ' Izracunaj rewrites nudCijena from nudCijena_Valuta times nudTecaj, so the gross price
        ' below follows that recomputed value. For example 10.00 at a 25% rate gives 12.50.
        Izracunaj()

        If nudCijena.Value > 0 Then
            nudCijenaSPDV.Value = nudCijena.Value * (1 + (nudPDVP.Value / 100))
        End If
    End Sub

    Private Sub nudUdioJMJ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudUdioJMJ.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudUdioJMJ_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudUdioJMJ.LostFocus
        Izracunaj()
    End Sub

    ''' <summary>
    ''' Reads the article from nudIDArtikla.Value, which both callers set before the call, and fills
    ''' name, tax ID, VAT rate and barcode.
    ''' </summary>
    Private Sub PostaviArtikl(ByVal ID As Long)
        Dim dt, dtEAN As DataTable
        Dim Pronadjen As Boolean

        Try
            dt = SelectResult("Select * From Artikli where ID=" & nudIDArtikla.Value, Nothing, True)
            ' A missing article makes Rows(0) throw, which lands in the Catch below with a
            ' message.
            lblNazivArtikla.Text = dt.Rows(0).Item("Naziv")
            nudPDVID.Value = dt.Rows(0).Item("Porez")
            dt = SelectResult("Select * from PoreziPDV where ID=" & nudPDVID.Value, Nothing, True)

            ' If the tax rate is missing, the method returns with focus left on the barcode.
            If dt.Rows.Count = 0 Then
                XtraMessageBox.Show(ml_string(4147, "PDV nije definiran !!!"), ml_string(4148, "Pretraga poreza"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtEAN.Select(0, Len(txtEAN.Text))
                txtEAN.Focus()
                Exit Sub
            Else
                nudPDVP.Value = dt.Rows(0).Item("Stopa")
            End If

            Pronadjen = False
            'POSTAVI ŠIFRU
            dtEAN = SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value, Nothing, True)

            If dtEAN.Rows.Count > 0 Then

                For i As Integer = 0 To dtEAN.Rows.Count - 1

                    ' The first row flagged GlavniEAN wins; with no flagged row the first row is
                    ' used, and with no rows txtEAN keeps its text.
                    If dtEAN.Rows(i).Item("GlavniEAN") = True Then
                        txtEAN.Text = dtEAN.Rows(i).Item("EAN")
                        Pronadjen = True
                        Exit For
                    Else
                        Pronadjen = False
                    End If

                Next

                If Not Pronadjen Then
                    txtEAN.Text = dtEAN.Rows(0).Item("EAN")
                End If

            End If

            dtEAN = Nothing
            dt = Nothing
        Catch ex As Exception
            Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
            Exit Sub
        End Try

        If GetSetting("Bratenex", "OM", "TrenutnaZalihaDok", "0") = "1" Then
            Dim zal As Decimal = Nothing
            ' The 23:59:59 time makes the stock figure include everything up to the end of the
            ' document date.
            zal = ZalihaArtikla(cboMT.SelectedValue, CDate(Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59")), nudIDArtikla.Value)
            lblZaliha.Text = zal
        End If

        ' Tab moves on from the barcode field once the article is filled in.
        SendKeys.Send(vbTab)
    End Sub

    Private Sub nudGodina_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudGodina.ValueChanged
        ' This runs before the mFormLoaded check, so the number is refreshed even while the form
        ' is loading.
        PrikaziBrojDok()

        ' The warnings below are skipped until mFormLoaded is set, so setting the year in Load
        ' raises no dialogs.
        If Not mFormLoaded Then
            Exit Sub
        End If

        If nudGodina.Value <> Date.Now.Year Then
            ' Answering No returns focus to the year and skips the date check; Yes goes on to it.
            If XtraMessageBox.Show(ml_string(3328, "Odabrana godina različita je od trenutne !!! ") & vbLf & ml_string(3329, "Želite li nastaviti ?"), ml_string(3330, "OPREZ"), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                nudGodina.Select()
                Exit Sub
            End If
        End If

        If Year(dtpDatum.Value) <> nudGodina.Value Then
            ' This mismatch only informs the user; neither field is changed.
            XtraMessageBox.Show(ml_string(3331, "UPISANI DATUM NE ODGOVARA UPISANOJ GODINI!"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub nudBroj_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudBroj.ValueChanged
        Try
            ' While nudSpremanje is set, number changes do not reload the header and items.
            If Not nudSpremanje Then
                PrikaziPrimku()
                PrikaziStavke()
            End If

        Catch ex As Exception
            Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try

    End Sub

    Private Sub dtpDatum_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatum.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub Izracunaj()
        'Calculate
        If nudUdioJMJ.Value = Nothing Then
            Poruka(ml_string(4150, "UPIŠITE UDIO U JMJ"))
            nudUdioJMJ.Focus()
            Exit Sub
        Else
            nudCijena.Value = nudCijena_Valuta.Value * nudTecaj.Value
            nudCijenaJMJ.Value = nudCijena.Value / nudUdioJMJ.Value
            nudKolicinaJMJ.Value = nudKolicina.Value * nudUdioJMJ.Value
            ' For example Cijena_Valuta 10 × Tecaj 7.5 gives Cijena 75; share 0.5 gives CijenaJMJ
            ' 150; Kolicina 2 gives KolicinaJMJ 1; 10% discount gives 150 × 1 × 0.9 = 135.00.
            nudIznos.Value = (nudCijenaJMJ.Value * (nudKolicinaJMJ.Value) * (1 - (nudRabat.Value / 100)))
            ' VAT is taken on the discounted line amount. For example, 25% of 135.00 = 33.75.
            nudPDV.Value = (nudKolicinaJMJ.Value * nudPDVP.Value * nudCijenaJMJ.Value * (1 - (nudRabat.Value / 100))) / 100
        End If
    End Sub

End Class
