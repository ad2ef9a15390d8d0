' Backs the offer form: it loads a partner's data by ID, proposes the next offer number for the
' selected location and year, ties the exchange-rate field to the currency choice, derives
' wholesale price and margin from the retail price, and unlocks a closed offer. In many fields,
' Enter is turned into a Tab keystroke, so focus moves on and the LostFocus handlers do the actual
' work. mFormLoaded stays False until the form is shown, which keeps the year warnings quiet while
' values are set during loading. Unlocking checks the offer's state, updates its header row and
' then calls PostaviRacun.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI


Partial Public Class frmPonuda
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Set to True only in frmPonuda_Shown. nudGodina_ValueChanged still recalculates the number
    ''' before that, but it skips its warning dialogs until the flag is set.
    ''' </summary>
    Private mFormLoaded As Boolean = False
    Private Devizni As Boolean = False

    ''' <summary>
    ''' Colours are set after InitializeComponent so the controls already exist. Localizer.Active is
    ''' a static DevExpress setting, so the new localizer applies to every DevExpress editor in the
    ''' application, not only this form.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    ''' <summary>
    ''' Looks up the partner row whose ID is typed in txtPartnerID and fills the name, discount
    ''' percent, payment delay, valid-until date and taxpayer type. Empty text does nothing. An
    ''' unknown ID only returns focus and keeps the previous values. Non-numeric text makes
    ''' Long.Parse throw, which shows the warning. Fields are filled in order, so a failure part way
    ''' leaves the earlier ones updated.
    ''' </summary>
    Private Sub PostaviPartnera()
        Try
            If txtPartnerID.Text <> "" Then

                Dim Adresar_c As DataTable = SelectResult("Select * from Adresar where ID=" & Long.Parse(txtPartnerID.Text), Nothing, True)
                If (Adresar_c.Rows.Count = 0) Then
                    txtPartnerID.Focus()
                    Exit Sub
                End If

                lblKupac.Text = Adresar_c.Rows(0)("NazivTvrtke")

                nudRabatPosto.Value = Adresar_c.Rows(0)("Rabat")

                nudOdgoda.Value = Adresar_c.Rows(0)("Odgoda")
                ' Valid-until is the document date plus the partner's delay in days. For example,
                ' a date of the 10th with Odgoda 15 gives the 25th.
                dtpVrijediDo.Value = dtpDatum.Value.AddDays(Adresar_c.Rows(0)("Odgoda"))

                nudVrstaKupca.Value = Adresar_c.Rows(0)("VrstaObveznika")

            End If
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(4855, "GREŠKA PRI UČITAVANJU PODATAKA PARTNERA"), ml_string(4833, "PONUDA"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

  
    ''' <summary>
    ''' Selects the whole year so typing replaces it instead of inserting digits.
    ''' </summary>
    Private Sub nudGodina_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.GotFocus
        nudGodina.Select(0, Len(nudGodina.Text))
    End Sub

    ''' <summary>
    ''' Sending Tab moves focus to the next control, which raises LostFocus here and recalculates
    ''' the offer number.
    ''' </summary>
    Private Sub nudGodina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudGodina.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub

    Private Sub nudGodina_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.LostFocus
        PrikaziBrojDokRacun()
    End Sub


    ''' <summary>
    ''' The number is recalculated on every change, including during loading. Answering No returns
    ''' focus to the year but does not undo the new value. After a Yes, or when the year is current,
    ''' a date/year mismatch is still reported.
    ''' </summary>
    Private Sub nudGodina_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.ValueChanged
        PrikaziBrojDokRacun()

        If mFormLoaded = False Then Exit Sub

        If nudGodina.Value <> Date.Now.Year Then
            If XtraMessageBox.Show(ml_string(3328, "Odabrana godina različita je od trenutne !!! ") + vbLf + ml_string(3329, "Želite li nastaviti ?"), ml_string(3330, "OPREZ"), MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then
                nudGodina.Select()
                Exit Sub
            End If
        End If

        If Year(dtpDatum.Value) <> nudGodina.Value Then XtraMessageBox.Show(ml_string(3331, "UPISANI DATUM NE ODGOVARA UPISANOJ GODINI!"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub PrikaziBrojDokRacun()
        Try
            ' The next number is the highest number for this location and year plus one. If the
            ' lookup exits early, ZadnjaPonuda returns 0, so the number shows as 1. If it fails,
            ' the error is shown and the number is not changed.
            nudBroj.Value = ZadnjaPonuda() + 1

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, ml_string(4833, "PONUDA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the highest Broj in PonudaG for the selected location and year. With offers 1 to 7
    ''' for that pair it returns 7, so the form shows 8. Query errors are rethrown, and
    ''' PrikaziBrojDokRacun displays them.
    ''' </summary>
    Private Function ZadnjaPonuda() As Long
        'provjerava zadnji broj ponude
        Dim Zadnja As DataTable

        ' The location value is concatenated into the SQL text, so only a numeric value is let
        ' through.
        If Not IsNumeric(cboMT.SelectedValue) Then Exit Function

        Try
            Zadnja = SelectResult("Select max(Broj) as Broj from PonudaG where mt=" & cboMT.SelectedValue & " and Godina=" & nudGodina.Value, Nothing, True)

            ' MAX over no matching rows still returns one row, holding DBNull, which is mapped to
            ' 0 here.
            If IsDBNull(Zadnja.Rows(0)("Broj")) = True Then
                ZadnjaPonuda = 0
            Else
                ZadnjaPonuda = Zadnja.Rows(0)("Broj")
            End If

            Zadnja = Nothing
        Catch ex As Exception
            Throw
        End Try

    End Function
   

    Private Sub nudRabatIznos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudRabatIznos.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub

    ''' <summary>
    ''' Leaving the discount amount recalculates the item through IzracunajStavku1.
    ''' </summary>
    Private Sub nudRabatIznos_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRabatIznos.LostFocus
        IzracunajStavku1()
    End Sub

    Private Sub cboValuta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboValuta.GotFocus
 
    End Sub


    Private Sub cboValuta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboValuta.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub

    Private Sub cboValuta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboValuta.LostFocus

    End Sub

    ''' <summary>
    ''' The first list entry locks the rate at 1 and disables editing. Any other entry lets the user
    ''' type a rate. Exceptions are ignored.
    ''' </summary>
    Private Sub cboValuta_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboValuta.SelectedValueChanged
        Try

            If cboValuta.SelectedIndex = 0 Then
                nudTecaj.Enabled = False
                nudTecaj.Value = 1
            Else
                nudTecaj.Enabled = True
            End If

        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Both branches reset the currency to the first entry, which through
    ''' cboValuta_SelectedValueChanged fixes the rate at 1. Checking also shows gbIzvoz and ticks
    ''' chkBezPoreza. Unchecking hides the group but leaves chkBezPoreza as it was.
    ''' </summary>
    Private Sub chkDevizni_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDevizni.CheckedChanged
        If chkDevizni.Checked = True Then
            cboValuta.SelectedIndex = 0
            gbIzvoz.Visible = True
            chkBezPoreza.Checked = True
        Else
            cboValuta.SelectedIndex = 0
            gbIzvoz.Visible = False
        End If
    End Sub

    Private Sub chkDevizni_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkDevizni.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub

    Private Sub chk_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkBezPoreza.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub

   


    Private Sub nudTecaj_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudTecaj.GotFocus
        nudTecaj.Select(0, Len(nudTecaj.Text))
    End Sub

    Private Sub nudTecaj_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudTecaj.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub

    Private Sub nudTecaj_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudTecaj.LostFocus

    End Sub

    Private Sub txtNapomena2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNapomena2.GotFocus

    End Sub

    Private Sub txtNapomena2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNapomena2.LostFocus

    End Sub
   

    ''' <summary>
    ''' Selecting 200 characters from the start covers the whole text, so typing replaces the price.
    ''' </summary>
    Private Sub nudMPC_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudMPC.GotFocus
        nudMPC.Select(0, 200)
    End Sub


    Private Sub nudMPC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudMPC.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub

    ''' <summary>
    ''' Derives the wholesale price back from retail. koef is 1 plus the VAT and PP rates over 100,
    ''' and packaging is subtracted before dividing. Example: MPC 130, packaging 5, VAT 25, PP 0
    ''' gives koef 1.25 and VPC 100. With NC 80 that gives a margin of 20, or 25 percent.
    ''' </summary>
    Private Sub nudMPC_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudMPC.LostFocus
        Dim koef As Decimal = 1 + (PDVStopa(nudPDVID.Value) + PPStopa(PPID(nudIDArtikla.Value), cboMT.SelectedValue)) / 100

        nudVPC.Value = (nudMPC.Value - nudAmbalaza.Value) / koef

        nudMarzaKn.Value = nudVPC.Value - nudNC.Value

        ' A zero purchase price would divide by zero, so the margin percent is set to 0 instead.
        If nudNC.Value = 0 Then
            nudMarzaP.Value = 0
        Else
            nudMarzaP.Value = (nudMarzaKn.Value / nudNC.Value) * 100
        End If

        IzracunajStavku()
    End Sub

    Private Sub nudMPC_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudMPC.ValueChanged

    End Sub

    Private Sub txtPartnerID_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPartnerID.GotFocus
        ' Selecting 18 characters from the start selects the typed ID so a new one overwrites it.
        txtPartnerID.Select(0, 18)
    End Sub

    ''' <summary>
    ''' Enter on an empty ID opens the partner search for the current location. If an ID comes back,
    ''' Tab moves on and txtPartnerID_LostFocus loads the partner. If not, focus stays in the field.
    ''' </summary>
    Private Sub txtPartnerID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPartnerID.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtPartnerID.Text = "" Then
                txtPartnerID.Text = frmFindKupac.FindPartner(cboMT.SelectedValue, True, True, True, False)
            End If

            If txtPartnerID.Text <> "" Then
                SendKeys.Send(Chr(Keys.Tab))
            Else
                txtPartnerID.Focus()
            End If
        End If
    End Sub

    Private Sub txtPartnerID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPartnerID.LostFocus
        PostaviPartnera()
    End Sub

    Private Sub txtPartnerID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPartnerID.TextChanged

    End Sub

    ''' <summary>
    ''' Only informs the user; the date and year are left as entered.
    ''' </summary>
    Private Sub dtpDatum_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDatum.LostFocus
        If Year(dtpDatum.Value) <> nudGodina.Value Then XtraMessageBox.Show(ml_string(3331, "UPISANI DATUM NE ODGOVARA UPISANOJ GODINI!"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    Private Sub frmPonuda_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        mFormLoaded = True
    End Sub

   
    Private Sub txtEAN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged

    End Sub

   

 
    Private Sub cboMT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
    End Sub


    Private Sub dgvRacuni_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRacuni.CellContentClick
    End Sub

   
    ''' <summary>
    ''' Checks run in a fixed order, and any failing check stops the unlock. The document must be
    ''' allowed on this database for the location, permission 262 must be granted to gUserID, and
    ''' the fiscal day must be open unless the stored setting says otherwise. The offer must also
    ''' exist, be closed and not be cancelled, and the user must confirm. Any exception shows the
    ''' generic unlock error.
    ''' </summary>
    Private Sub btnOtkljucaj_Click(sender As System.Object, e As System.EventArgs) Handles btnOtkljucaj.Click
        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
   
        Try
            If Not DozvolaOK(262, gUserID, True) Then Exit Sub

            ' The fiscal-day check runs only when the stored setting is "0", which is also the
            ' default when nothing is stored.
            If Microsoft.VisualBasic.GetSetting("Bratenex", "OM", "Lorraren", "0") = "0" Then
                If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                    Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                    Exit Sub
                End If
            End If


            Dim vRacun As String
            Dim MT_naBazi As Long = 0

            Dim Ponuda As DataTable = SelectResult("Select Zakljuceno, Storno, DatumZaklj from PonudaG where ID=" & nudID.Value, Nothing, True)
            Dim BEZ_arr As DataTable
            Dim dokStavke As DataTable

            If Ponuda.Rows.Count = 0 Then
                XtraMessageBox.Show(ml_string(4856, "PONUDA NE POSTOJI"), ml_string(4857, "OTKLJUČAVANJE PONUDE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' A DBNull in Zakljuceno or Storno makes the comparison throw, which ends in the catch
            ' block.
            If Ponuda.Rows(0)("Zakljuceno") = False Then
                XtraMessageBox.Show(ml_string(4858, "NE ZAKLJUČENU PONUDU NE MOŽETE OTKLJUČATI"), ml_string(4857, "OTKLJUČAVANJE PONUDE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If Ponuda.Rows(0)("Storno") = True Then
                XtraMessageBox.Show(ml_string(4859, "STORNIRANU PONUDU NE MOŽETE OTKLJUČATI"), ml_string(4857, "OTKLJUČAVANJE PONUDE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3367, "OTKLJUČAVANJE DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

            vRacun = ""
            Dim o As SqlCommand

            ' ExecuteNonQuery needs myConnection to be open already; nothing here opens it.
            o = New SqlCommand("", myConnection)

            ' One statement clears the closed flag and sets SmartCommStatus to 1 for this offer
            ' ID.
            vRacun = " UPDATE PonudaG SET Zakljuceno = 0, SmartCommStatus=1 where ID = " & nudID.Value
            o.CommandText = vRacun
            o.ExecuteNonQuery()

            Poruka(ml_string(4860, "PONUDA USPJEŠNO OTKLJUČANA"))
            Application.DoEvents()

            Ponuda = Nothing
            BEZ_arr = Nothing
            dokStavke = Nothing
            ' PostaviRacun is reached only after the update and its message succeed.
            PostaviRacun()


        Catch ex As Exception
            XtraMessageBox.Show(ml_string(4861, "GREŠKA PRI OTKLJUČAVANJU PONUDE"), ml_string(4833, "PONUDA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub dtpDatum_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDatum.ValueChanged

    End Sub

    Private Sub dtpVrijediDo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpVrijediDo.ValueChanged

    End Sub

    Private Sub nudVPC_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudVPC.ValueChanged

    End Sub

    Private Sub nudRabatPosto_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRabatPosto.ValueChanged

    End Sub
End Class
