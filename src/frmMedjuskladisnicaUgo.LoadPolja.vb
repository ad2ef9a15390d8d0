' Runs the inter-warehouse transfer form's setup and data-entry keyboard flow. Loading picks the
' sending and receiving cost centers according to the chkUlaz direction, checks that the fiscal
' day is open, sets the year and button states, and then shows the current document. During entry,
' Enter moves focus on by sending Tab. An EAN or scale barcode resolves an article through
' PostaviArtikl. Leaving the year field proposes the next document number and validates the two
' sites, and leaving the number field redisplays that document. Quantity, price and unit-share
' edits rerun Izracunaj.
Option Explicit On
Imports System.Data.SqlClient

Partial Public Class frmMedjuskladisnicaUgo
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The operator's own side is limited to cost centers linked to gUserID in MTOper, and the
    ''' other side lists every MT. When chkUlaz is checked the receiving combo is the operator's
    ''' side, otherwise the sending combo is. A gUserID of 99999999 makes the OR condition true for
    ''' every row, so that user sees all cost centers.
    ''' </summary>
    Private Sub frmMedjuskladisnicaUgo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If chkUlaz.Checked = True Then

            cboOtpremno.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
            cboOtpremno.DisplayMember = "NazivMT"
            cboOtpremno.ValueMember = "MT"

            cboDopremno.DataSource = SelectResult("Select mt.MT,NazivMT from MT inner join MTOper on mt.mt = mtoper.MT where MTOper.IDOper = " & gUserID & " or " & gUserID & " = 99999999 group by mt.mt, nazivmt order by NazivMT", Nothing, True)
            cboDopremno.DisplayMember = "NazivMT"
            cboDopremno.ValueMember = "MT"


            ' The default cost center comes from the DefMT setting, and a missing setting gives 0.
            ' The counterpart is set to 0, so nothing is preselected there unless a cost center
            ' numbered 0 exists.
            cboDopremno.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
            cboOtpremno.SelectedValue = 0

            ' Price can be edited only for the incoming direction.
            nudCijena.Enabled = True

            ' If the fiscal day is not open, the form warns and leaves the handler, so the button
            ' permissions, date and PrikaziMedjuskl steps below are skipped.
            If ZBO_Z(cboDopremno.SelectedValue) = Nothing Then Poruka(MLString.ml_string(2954, "FISKALNI DAN NIJE OTVOREN !")) : Exit Sub
            ' The document year follows the fiscal day's date, not the system clock.
            Dim dat As Date = ZBO_Datum(cboDopremno.SelectedValue)
            nudGodina.Value = dat.Year

            ' btn_izprometa is shown only for the outgoing direction.
            btn_izprometa.Visible = False

        Else

            cboOtpremno.DataSource = SelectResult("Select mt.MT,NazivMT from MT inner join MTOper on mt.mt = mtoper.MT where MTOper.IDOper = " & gUserID & " or " & gUserID & " = 99999999 group by mt.mt, nazivmt order by NazivMT", Nothing, True)
            cboOtpremno.DisplayMember = "NazivMT"
            cboOtpremno.ValueMember = "MT"

            cboDopremno.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
            cboDopremno.DisplayMember = "NazivMT"
            cboDopremno.ValueMember = "MT"


            cboOtpremno.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
            cboDopremno.SelectedValue = 0

            nudCijena.Enabled = False

            If ZBO_Z(cboOtpremno.SelectedValue) = Nothing Then Poruka(MLString.ml_string(2954, "FISKALNI DAN NIJE OTVOREN !")) : Exit Sub
            Dim dat As Date = ZBO_Datum(cboOtpremno.SelectedValue)
            nudGodina.Value = dat.Year

            btn_izprometa.Visible = True

        End If


        ' Editing buttons are disabled only when both Aplikacija and KreiranjeDok are "0".
        ' Aplikacija defaults to "1", so it must be set explicitly for this to happen.
        If GetSetting("Bratenex", "OM", "Aplikacija", "1") = "0" And GetSetting("Bratenex", "OM", "KreiranjeDok", "0") = "0" Then
            btnBrisi.Enabled = False
            btnSpremi.Enabled = False
            btnZakljuci.Enabled = False
            btnUpdateGlave.Enabled = False
            btnUcitaj.Enabled = False
            btn_izprometa.Enabled = False
        Else
            btnBrisi.Enabled = True
            btnSpremi.Enabled = True
            btnZakljuci.Enabled = True
            btnUpdateGlave.Enabled = True
            btnUcitaj.Enabled = True
            btn_izprometa.Enabled = True

        End If

        ' With the default Aplikacija of "1", the generate-receipt button stays hidden.
        If GetSetting("Bratenex", "OM", "Aplikacija", "1") = "0" Or GetSetting("Bratenex", "OM", "Aplikacija", "1") = "2" Then
            btnGenerirajUlaz.Visible = True
        Else
            btnGenerirajUlaz.Visible = False
        End If


        ' The date field starts at today, independent of the fiscal date that set the year.
        dtpDatum.Value = Date.Now


        PrikaziMedjuskl()

    End Sub
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub txtEAN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.GotFocus

    End Sub

    ''' <summary>
    ''' On Enter with text, the code first tries scale-barcode parsing and then looks the code up in
    ''' the EAN table. Unknown codes warn and stop, and any exception is shown with its message. An
    ''' empty field opens the PLU search instead.
    ''' </summary>
    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        If e.KeyCode = Keys.Enter Then
            lblNazivArtikla.Text = ""
            If txtEAN.Text <> "" Then
                Try
                    NađiArtikl_Vaga()

                    ' txtEAN.Text may already have been replaced by the article code taken from a
                    ' scale barcode. Doubling apostrophes keeps the literal inside its quotes.
                    Dim objTable As DataTable = SelectResult("Select * from EAN where EAN='" & txtEAN.Text.Replace("'", "''") & "'", Nothing, True)
                    If objTable.Rows.Count = 0 Then
                        objTable = Nothing
                        Poruka(MLString.ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!")) : Exit Sub
                    Else
                        nudIDArtikla.Value = objTable.Rows(0).Item("IDArtikla")
                    End If

                    PostaviArtikl()
                Catch ex As Exception
                    Poruka(MLString.ml_string(3334, "GREŠKA - ") & ex.Message)
                End Try
            Else
                ' The same values are set on frmFindPLU's fields and also passed to FindPLU.
                frmFindPLU.nud0.Value = 2
                frmFindPLU.nud1.Value = 3
                frmFindPLU.nud2.Value = 5
                frmFindPLU.nud3.Value = 999
                frmFindPLU.nud4.Value = 999
                frmFindPLU.nud5.Value = 999
                nudIDArtikla.Value = frmFindPLU.FindPLU(2, 3, 5, 0, 999, 999, 999, 0, False, 999, Nothing)

                ' A result of 0 stops here without calling PostaviArtikl.
                If nudIDArtikla.Value = 0 Then Exit Sub

                PostaviArtikl()

            End If

        End If
    End Sub
    ''' <summary>
    ''' Applies only to 13-character codes. Vaga rows are scanned in Flag-descending order, and the
    ''' first Flag that is a prefix of the code wins, so for text flags "21" is tried before "2".
    ''' </summary>
    Private Sub NađiArtikl_Vaga()
        If Len(txtEAN.Text) <> 13 Then Exit Sub

        Dim objTable As DataTable
        Dim StartPosition As Integer
        Dim ZnamSifreLength As Integer

        objTable = SelectResult("Select * from Vaga order by Flag DESC", Nothing, True)
        If objTable.Rows.Count > 0 Then
            For i As Integer = 0 To objTable.Rows.Count - 1
                If objTable.Rows(i).Item("Flag") = Mid(txtEAN.Text, 1, Len(objTable.Rows(i).Item("Flag"))) Then
                    StartPosition = Len(objTable.Rows(i).Item("Flag"))
                    ZnamSifreLength = objTable.Rows(i).Item("ZnamSifre")
                    ' The digits after the prefix and the article code, up to position 12, become
                    ' the quantity in thousandths, and the 13th digit is ignored. For example,
                    ' Flag "21" and ZnamSifre 5 on "2112345012340" take Mid(8,5) = "01234", giving
                    ' 1.234, and then the field becomes "12345".
                    nudKolicinaJMJ.Value = Convert.ToInt64((Mid(txtEAN.Text, (StartPosition + ZnamSifreLength + 1), 12 - StartPosition - ZnamSifreLength))) / 1000
                    txtEAN.Text = Mid(txtEAN.Text, StartPosition + 1, ZnamSifreLength)
                    Exit For
                End If
            Next
        End If
    End Sub

    Private Sub txtEAN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.LostFocus

    End Sub

    Private Sub cboOtpremno_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOtpremno.GotFocus

    End Sub

    ''' <summary>
    ''' Enter sends Tab, which moves focus to the next control in tab order. The other KeyDown
    ''' handlers here do the same.
    ''' </summary>
    Private Sub cboOtpremno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboOtpremno.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)

        End If
    End Sub

    ''' <summary>
    ''' Checks the operator-side cost center against the direction ("ULAZ" or "IZLAZ"). A refusal
    ''' shows a message but does not return focus or clear the selection.
    ''' </summary>
    Private Sub cboOtpremno_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOtpremno.LostFocus

        If SmijeDOK_NaBazi(IIf(chkUlaz.Checked = True, cboDopremno.SelectedValue, cboOtpremno.SelectedValue), IIf(chkUlaz.Checked = True, "ULAZ", "IZLAZ")) = False Then
            Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            System.Windows.Forms.Application.DoEvents()
        Else
            Exit Sub
        End If

    End Sub

    Private Sub cboDopremno_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDopremno.GotFocus

    End Sub

    Private Sub cboDopremno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboDopremno.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)

        End If
    End Sub

    ''' <summary>
    ''' Uses the same check as the sending combo, so leaving either combo validates the
    ''' operator-side cost center.
    ''' </summary>
    Private Sub cboDopremno_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDopremno.LostFocus
        If SmijeDOK_NaBazi(IIf(chkUlaz.Checked = True, cboDopremno.SelectedValue, cboOtpremno.SelectedValue), IIf(chkUlaz.Checked = True, "ULAZ", "IZLAZ")) = False Then
            Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            System.Windows.Forms.Application.DoEvents()
        Else
            If chkUlaz.Checked = False Then

                Exit Sub
            End If
        End If

    End Sub

    ''' <summary>
    ''' Entering the year selects its text for overtyping and starts a new item through NovaStavka.
    ''' nudBroj does the same.
    ''' </summary>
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

        Try
            ' Proposes the number after the last transfer. Any error is swallowed and leaves
            ' nudBroj unchanged.
            nudBroj.Value = ZadnjaMedjuskladisnica(False) + 1
        Catch ex As Exception
        End Try

        ' Both sites must be chosen and must differ. Each failure shows a message and returns
        ' focus to the field to correct.
        If cboOtpremno.Text = "" Then
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4538, "Odaberite otpremno skladište."), MLString.ml_string(4539, "Međuskladišnica"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            cboOtpremno.Focus()
        ElseIf cboDopremno.Text = "" Then
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4540, "Odaberite dopremno skladište."), MLString.ml_string(4539, "Međuskladišnica"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            cboDopremno.Focus()
        ElseIf cboDopremno.SelectedValue = cboOtpremno.SelectedValue Then
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4541, "Otpremno i dopremno mjesto troška ne mogu biti isti."), MLString.ml_string(4539, "Međuskladišnica"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' When the sites are equal, focus goes to the counterpart combo, not the operator's
            ' own side.
            If chkUlaz.Checked = True Then
                cboOtpremno.Focus()
            Else
                cboDopremno.Focus()
            End If
        Else
            Exit Sub
        End If

    End Sub

    Private Sub nudBroj_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBroj.GotFocus
        nudBroj.Select(0, Len(nudBroj.Text))
        NovaStavka()
    End Sub

    Private Sub nudBroj_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudBroj.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)

        End If
    End Sub

    Private Sub nudBroj_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBroj.LostFocus
        ' Leaving the number field displays the document for the entered year and number.
        PrikaziMedjuskl()
    End Sub

    Private Sub dtpDatum_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDatum.GotFocus

    End Sub

    Private Sub dtpDatum_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatum.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)

        End If
    End Sub

    Private Sub txtNapomena_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNapomena.GotFocus

    End Sub

    Private Sub txtNapomena_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNapomena.LostFocus


    End Sub

    Private Sub nudKolicina_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudKolicina.GotFocus

        ' Selecting all text lets the next keystroke replace the value. The price and unit-share
        ' fields do the same.
        nudKolicina.Select(0, Len(nudKolicina.Text))
    End Sub

    Private Sub nudKolicina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudKolicina.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudKolicina_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudKolicina.LostFocus

        ' Quantity, price and unit-share changes all call Izracunaj when focus leaves, so totals
        ' update only after focus moves on.
        Izracunaj()

    End Sub

    Private Sub nudCijena_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudCijena.GotFocus
        nudCijena.Select(0, Len(nudCijena.Text))
    End Sub

    Private Sub nudCijena_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudCijena.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudCijena_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudCijena.LostFocus
        Izracunaj()
    End Sub

    Private Sub nudUdioJMJ_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudUdioJMJ.GotFocus
        nudUdioJMJ.Select(0, Len(nudUdioJMJ.Text))
    End Sub

    Private Sub nudUdioJMJ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudUdioJMJ.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudUdioJMJ_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudUdioJMJ.LostFocus
        Izracunaj()
    End Sub

End Class
