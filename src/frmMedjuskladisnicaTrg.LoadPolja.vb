' Runs the header and item-entry part of a warehouse-to-warehouse transfer form. On load it fills
' the sending and receiving warehouse lists from the MT table, picks a default MT from saved
' settings and shows or hides fields according to setting flags. chkUlaz sets the direction: the
' side the user works for lists only the MT rows linked to gUserID through MTOper, and the other
' side lists every MT. Changing the year proposes the next number through PrikaziBrojDok. Changing
' or leaving the number reloads the header and items through PrikaziMedjuSkl and PrikaziStavke,
' and items are chosen by EAN or through a search dialog.
Imports DevExpress.XtraEditors

Partial Public Class frmMedjuskladisnicaTrg
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Procedure"
    ''' <summary>
    ''' Escape works in two steps: with an EAN typed it resets the item entry, redraws the items and
    ''' returns to the EAN box, and with the box empty it closes the form. F2 jumps straight to the
    ''' quantity field.
    ''' </summary>
    Private Sub frmMedjuskladisnicaTrg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If txtEAN.Text <> "" Then                                   'Omogućava brisanje do koda samo na EAN polju, inače odustane od dokumenta
                NovaStavka()
                PrikaziStavke()
                txtEAN.Select()
            ElseIf txtEAN.Text = "" Then
                Close()
            End If
        ElseIf e.KeyCode = Keys.F2 Then
            nudKolicina.Focus()
        End If
    End Sub

    Private Sub frmMedjuskladisnicaTrg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting the year here raises nudGodina_ValueChanged, which proposes a number but skips
        ' its prompts until mFormLoaded is set. The year is set again below from ZBO_Datum for the
        ' chosen MT.
        nudGodina.Value = CDec(Date.Now.Year)
        ' When chkUlaz is checked, the receiving side (cboDopremno) belongs to the user and is
        ' limited to their MT rows. Otherwise the sending side is. The other combo lists every MT.
        If chkUlaz.Checked = True Then                              'Povlačimo podatke za padajuće izbornike skladišta
            cboOtpremno.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
            cboOtpremno.DisplayMember = "NazivMT"
            cboOtpremno.ValueMember = "MT"

            ' Rows come from MT joined to MTOper for gUserID. When gUserID is 99999999 the OR
            ' clause is true for every row, so all MT appear, and GROUP BY merges the duplicates
            ' an MT gets from several MTOper rows.
            cboDopremno.DataSource = SelectResult("Select mt.MT,NazivMT from MT inner join MTOper on mt.mt = mtoper.MT where MTOper.IDOper = " & gUserID & " or " & gUserID & " = " & "99999999 group by mt.mt, nazivmt order by NazivMT", Nothing, True)
            cboDopremno.DisplayMember = "NazivMT"
            cboDopremno.ValueMember = "MT"

            cboDopremno.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))         'Defaultno mjesto troška koje želimo u maticnoj
            ' With the Lorraren setting at "0", ZBO_Z for the user's MT must not be zero, because
            ' CInt(...) = Nothing compares against 0. If it is zero, Load stops here after the
            ' message, so the rest of the setup and PrikaziMedjuSkl do not run.
            If GetSetting("Bratenex", "OM", "Lorraren", "0") = "0" Then
                If CInt(ZBO_Z(CInt(cboDopremno.SelectedValue))) = Nothing Then
                    Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                    Exit Sub
                End If
            End If

            ' The counterpart side is set to 0. The year is taken from the date ZBO_Datum returns
            ' for the user's MT, which replaces the current year set at the top.
            cboOtpremno.SelectedValue = 0
            Dim datum As Date
            datum = ZBO_Datum(cboDopremno.SelectedValue)
            nudGodina.Value = datum.Year
            ' These stock labels are set again by the TrenutnaZalihaDok setting further down, and
            ' that later setting decides their final visibility.
            lblZaliha.Visible = False
            lblZalihaTXT.Visible = False
            btnUcitaj.Visible = False

        Else
            ' Mirror of the entry branch: here the sending side is the user's restricted list and
            ' the receiving side lists all MT.
            cboOtpremno.DataSource = SelectResult("Select mt.MT,NazivMT from MT inner join MTOper on mt.mt = mtoper.MT where MTOper.IDOper = " & gUserID & " or " & gUserID & " = " & "99999999 group by mt.mt, nazivmt order by NazivMT", Nothing, True)
            cboOtpremno.DisplayMember = "NazivMT"
            cboOtpremno.ValueMember = "MT"
            cboDopremno.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
            cboDopremno.DisplayMember = "NazivMT"
            cboDopremno.ValueMember = "MT"

            cboOtpremno.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))         'Defaultno mjesto troška koje želimo u maticnoj
            If GetSetting("Bratenex", "OM", "Lorraren", "0") = "0" Then
                If CInt(ZBO_Z(CInt(cboOtpremno.SelectedValue))) = Nothing Then
                    Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                    Exit Sub
                End If
            End If

            cboDopremno.SelectedValue = 0
            Dim datum As Date
            datum = ZBO_Datum(cboOtpremno.SelectedValue)
            nudGodina.Value = datum.Year

            lblZaliha.Visible = True
            lblZalihaTXT.Visible = True
        End If

        dtpDatum.Value = Date.Now
        ' The closing date starts at 1 January 1900. It passes through a "dd.MM.yyyy" string,
        ' which is converted back to a date on assignment.
        dtpDatumZaklj.Value = Format(Convert.ToDateTime("1900-01-01 00:00:00.000"), "dd.MM.yyyy")

        ' A KalkVidNaDok value of "1" shows the cost price and margin inputs plus the NC grid
        ' column, and any other value hides them.
        If GetSetting("Bratenex", "OM", "KalkVidNaDok", "0") = "1" Then
            nudNC.Visible = True
            nudMarza.Visible = True
            nudMarzaP.Visible = True
            lblNC.Visible = True
            lblMarza.Visible = True
            lblmarzakn.Visible = True
            dgvMedjuskl.Columns("NC").Visible = True
        Else
            nudNC.Visible = False
            nudMarza.Visible = False
            nudMarzaP.Visible = False
            lblNC.Visible = False
            lblMarza.Visible = False
            lblmarzakn.Visible = False
            dgvMedjuskl.Columns("NC").Visible = False
        End If
        If GetSetting("Bratenex", "OM", "AutoGeneriranjeMedjuskladisniceTRG", "0") = "1" Then
            btnGenerirajUlaz.Visible = True
        Else
            btnGenerirajUlaz.Visible = False
        End If
        If GetSetting("Bratenex", "OM", "TrenutnaZalihaDok", "0") = "1" Then
            lblZalihaTXT.Visible = True
            lblZaliha.Visible = True
        Else
            lblZalihaTXT.Visible = False
            lblZaliha.Visible = False
        End If

        ' Loads the document matching the year and number now in the fields. On the paths above
        ' the year comes from ZBO_Datum.
        PrikaziMedjuSkl()
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Close()
    End Sub

    Private Sub nudMPC_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudMPC.ValueChanged

    End Sub
#End Region

#Region "Cijeli račun"

    Private Sub cboOtpremno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboOtpremno.KeyDown
        ' Enter is turned into Tab so the user can step through the header fields with Enter. The
        ' same pattern repeats on the other header and item fields.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboOtpremno_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOtpremno.GotFocus
        ' Selecting all text on focus lets typing replace the whole value.
        cboOtpremno.Select(0, Len(cboOtpremno.Text))
        NovaStavka()

    End Sub

    Private Sub cboOtpremno_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOtpremno.LostFocus
        ' Checks whether the user's MT may carry this document type on the current database:
        ' cboDopremno with "ULAZ" on entry, cboOtpremno with "IZLAZ" otherwise. A refusal only
        ' shows a message, and focus still moves on with the value kept.
        If Not SmijeDOK_NaBazi(CLng(IIf(chkUlaz.Checked, cboDopremno.SelectedValue, cboOtpremno.SelectedValue)), IIf(chkUlaz.Checked, "ULAZ", "IZLAZ")) Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

    End Sub


    Private Sub nudGodina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudGodina.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudGodina_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudGodina.GotFocus
        nudGodina.Select(0, Len(nudGodina.Text))
        NovaStavka()


    End Sub

    Private Sub nudGodina_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudGodina.LostFocus

        ' Numbering errors are ignored here. After that, both warehouses must be chosen and must
        ' differ, and each failed check sends focus back to the field to correct.
        Try
            PrikaziBrojDok()
        Catch ex As Exception
        End Try

        If cboOtpremno.Text = "" Then
            XtraMessageBox.Show(ml_string(4538, "Odaberite otpremno skladište."), ml_string(4539, "Međuskladišnica"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            cboOtpremno.Focus()
            Exit Sub
        End If

        If cboDopremno.Text = "" Then
            XtraMessageBox.Show(ml_string(4540, "Odaberite dopremno skladište."), ml_string(4539, "Međuskladišnica"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            cboDopremno.Focus()
            Exit Sub
        End If

        If cboDopremno.SelectedValue = cboOtpremno.SelectedValue Then
            XtraMessageBox.Show(ml_string(4541, "Otpremno i dopremno mjesto troška ne mogu biti isti."), ml_string(4539, "Međuskladišnica"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Focus goes to the combo that lists every MT, since the other one holds the user's
            ' own MT.
            If chkUlaz.Checked Then
                cboOtpremno.Focus()
            Else
                cboDopremno.Focus()
            End If
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Next number = last number + 1, e.g. last 41 gives 42. If ZadnjaMeduskl fails or the result
    ''' is outside nudBroj's range, the number stays as it was; once the form is shown the error is
    ''' reported (while it loads, the warehouse lists are not filled yet and the lookup fails).
    ''' </summary>
    Private Sub PrikaziBrojDok()
        Try
            'Uzimamo zadnji purani dokument i dodajemo mu jedinicu
            nudBroj.Value = ZadnjaMeduskl() + 1
        Catch ex As Exception
            If mFormLoaded Then Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try
    End Sub
    Private Sub nudGodina_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.ValueChanged
        Try
            PrikaziBrojDok()
        Catch ex As Exception
        End Try

        ' Before mFormLoaded is set only the number is refreshed, so the year assignments made
        ' during Load raise no prompts.
        If Not mFormLoaded Then Exit Sub


        ' Answering No returns focus to the year but keeps the new value and skips the date check.
        ' Answering Yes goes on to compare the year of dtpDatum, which only warns.
        If nudGodina.Value <> CDec(DateTime.Now.Year) Then
            If XtraMessageBox.Show(ml_string(3328, "Odabrana godina različita je od trenutne !!! ") & vbLf & ml_string(3329, "Želite li nastaviti ?"), ml_string(3330, "OPREZ"), MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                nudGodina.Select()
                Exit Sub
            End If
        End If

        If Year(dtpDatum.Value) <> nudGodina.Value Then
            XtraMessageBox.Show(ml_string(3331, "UPISANI DATUM NE ODGOVARA UPISANOJ GODINI!"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub nudBroj_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudBroj.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudBroj_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudBroj.GotFocus
        nudBroj.Select(0, Len(nudBroj.Text))
        NovaStavka()


    End Sub


    Private Sub nudBroj_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudBroj.LostFocus
        ' Leaving the number field reloads the header and items for the year and number, and any
        ' error is reported.
        Try
            PrikaziMedjuSkl()
            PrikaziStavke()
        Catch ex As Exception
            Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try

    End Sub

    Private Sub nudBroj_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBroj.ValueChanged
        Try
            ' While nudSpremanje is True, a number change leaves the header and items as they are.
            ' Otherwise they reload, and errors here are dropped without a message.
            If Not nudSpremanje Then
                PrikaziMedjuSkl()
                PrikaziStavke()
            End If
        Catch ex As Exception
        End Try


    End Sub
#End Region

#Region "Račun"

    Private Sub txtDokument_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNapomena.GotFocus
        ' Despite the handler name this handles txtNapomena, and selecting all lets typing
        ' overwrite the remark.
        txtNapomena.Select(0, Len(txtNapomena.Text))
    End Sub

    Private Sub txtNapomena_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNapomena.KeyDown
    End Sub

    Private Sub txtDokument_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNapomena.LostFocus
    End Sub

    Private Sub txtDokument_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNapomena.TextChanged
    End Sub
#End Region

#Region "Stavka"


    Private Sub txtEAN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.GotFocus
        txtEAN.Select(0, Len(txtEAN.Text))
    End Sub

    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The article name is cleared first, so a failed lookup leaves no old name on screen.
            lblNazivArtikla.Text = ""
            If txtEAN.Text <> "" Then
                Dim RS As DataTable
                Try
                    ' Single quotes are doubled so the EAN stays inside the SQL string literal.
                    ' Only the first matching row's IDArtikla is used.
                    RS = SelectResult("Select * from EAN where EAN='" & Replace(txtEAN.Text, "'", "''") & "'", Nothing, True)
                    If RS.Rows.Count = 0 Then
                        RS = Nothing
                        Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                        Exit Sub
                    End If
                    nudIDArtikla.Value = CDec(RS.Rows(0)("IDArtikla"))
                    PostaviArtikl(nudIDArtikla.Value)
                Catch ex As Exception
                    Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
                End Try
            Else                    '=  ZA TRAŽENJE ARTKLA PO NAZIVU..  = 
                ' An empty EAN opens the search dialog with these preset values. A result of 0
                ' exits without loading an article, and any other ID is passed to PostaviArtikl.
                frmFindPLU.nud0.Value = 9
                frmFindPLU.nud1.Value = 96
                frmFindPLU.nud2.Value = 93
                frmFindPLU.nud3.Value = 999
                frmFindPLU.nud4.Value = 999
                frmFindPLU.nud5.Value = 999
                nudIDArtikla.Value = frmFindPLU.FindPLU(9, 96, 93, 0L, 999, 999, 999, 0L, False, 999, Nothing)
                If nudIDArtikla.Value = 0 Then
                    Exit Sub
                Else
                    PostaviArtikl(nudIDArtikla.Value)
                End If
            End If
        End If
    End Sub
    Private Sub nudKolicina_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudKolicina.GotFocus
        ' Quantity can also be reached with F2 from the form. The whole text is selected so a
        ' typed number replaces it.
        nudKolicina.Select(0, Len(nudKolicina.Text))
    End Sub

    Private Sub nudKolicina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudKolicina.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudKolicina_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKolicina.LostFocus
    End Sub

    Private Sub nudKolicina_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKolicina.ValueChanged
    End Sub

    Private Sub nudNC_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudNC.GotFocus
        nudNC.Select(0, Len(nudNC.Text))
    End Sub

    Private Sub nudNC_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudNC.ValueChanged
    End Sub


    Private Sub dtpDatum_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatum.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub
#End Region

End Class
