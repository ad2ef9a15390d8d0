' Handles the form's shortcut keys, fills lookup combos and shows or hides fields on load, updates
' the header of a saved document, and recalculates one line's discount, VAT and margin. Load stops
' early when ZBO_Z gives Nothing for the chosen cost centre, leaving the year, dates and
' visibility unset. The chkOtpremnica check box splits the form into two modes. Invoice mode shows
' price and tax fields and updates VPRGlava plus its linked OtpremnicaG row. Delivery-note mode
' hides them and updates only OtpremnicaG. All SQL runs on the shared myConnection.
Imports System.Math
Imports DevExpress.XtraEditors
Imports Infragistics.Shared
Imports Infragistics.Win.UltraWinGrid
Imports DevExpress.XtraEditors.Controls
Partial Public Class frmRacun_Virman
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Escape with text in the EAN box starts a fresh item through NovaStavka and returns focus to
    ''' the EAN box. Only an empty EAN box lets Escape close the form. F2 jumps to quantity. Any
    ''' exception is swallowed.
    ''' </summary>
    Private Sub frmRacun_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                If txtEAN.TextLength > 0 Then
                    NovaStavka()
                    txtEAN.Select()
                Else
                    Me.Close()
                End If
            Else
                If e.KeyCode = Keys.F2 Then
                    nudKolicina.Focus()
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmRacun_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Operators see only cost centres linked to them in MTOper, unless gUserID is
            ' 99999999, which matches all rows. The GROUP BY collapses duplicate links. The
            ' default comes from the DefMT registry setting, or 0 when it is absent.
            cboMT.DataSource = SelectResult("Select mt.MT,NazivMT from MT inner join MTOper on mt.mt = mtoper.MT where MTOper.IDOper = " & gUserID & " or " & gUserID & " = 99999999 group by mt.mt, nazivmt order by NazivMT", Nothing, True)
            cboMT.DisplayMember = "NazivMT"
            cboMT.ValueMember = "MT"
            cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
            ' The UNION adds a row with id 0, so SelectedValue 0 means no exemption and matches
            ' the value written back by the header update.
            cboOslobodjenja.DataSource = SelectResult("Select 0 id, 'Nema oslobođenja' Naziv union all Select id,naziv from PDVOslobodjenja ", Nothing, True)
            cboOslobodjenja.DisplayMember = "Naziv"
            cboOslobodjenja.ValueMember = "ID"
            cboOslobodjenja.SelectedValue = 0
            cboValuta.DataSource = SelectResult("Select * from Drzave order by ID ", Nothing, True)
            cboValuta.DisplayMember = "Moneta"
            cboValuta.ValueMember = "ID"
            cboValuta.SelectedValue = 0
            ' The year and dates below depend on ZBO_Datum for this cost centre, so nothing
            ' further is set up when ZBO_Z returns Nothing.
            If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                Poruka(MLString.ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If
            Dim fd As Date = ZBO_Datum(cboMT.SelectedValue)
            nudGodina.Value = fd.Year
            dtpDatum.Value = DateTime.Now
            ' The date becomes the string "01.01.1900" and is converted back to a date on
            ' assignment.
            dtpDatumZaklj.Value = Format(Convert.ToDateTime("1900-01-01 00:00:00.000"), "dd.MM.yyyy")
            lblFakturaIzOtpremnice.Text = "0"
            lblAuto.Text = "0"
            ' Invoice mode shows the price, discount, VAT, packaging and totals fields.
            ' Delivery-note mode hides the due date and print button and shows btnUcitaj. It
            ' allows editing VPC only when the DozvoljenUnosVPCOtpremnica setting is "1".
            If chkOtpremnica.Checked = False Then
                lblDospijece.Visible = True
                dtpDospijece.Visible = True
                nudVPC.Visible = True
                lblVPC.Visible = True
                nudRabatIznos.Visible = True
                lblRabatIznos.Visible = True
                nudRabatPosto.Visible = True
                lblRabatPosto.Visible = True
                nudStopa.Visible = True
                lblStopa.Visible = True
                nudIznosPDV.Visible = True
                lblIznosPDV.Visible = True
                nudAmbalaza.Visible = True
                lblAmbalaza.Visible = True
                nudFakturna.Visible = True
                lblFakturna.Visible = True
                pnlUkupno.Visible = True
            Else
                btnUcitaj.Visible = True
                lblDospijece.Visible = False
                dtpDospijece.Visible = False
                If GetSetting("Bratenex", "OM", "DozvoljenUnosVPCOtpremnica", "0") = "1" Then
                    nudVPC.Enabled = True
                Else
                    nudVPC.Enabled = False
                End If
                btnIspis.Visible = False
            End If
            If GetSetting("Bratenex", "OM", "TrenutnaZalihaDok", "0") = "1" Then
                lblZalihaTXT.Visible = True
                lblZaliha.Visible = True
            Else
                lblZalihaTXT.Visible = False
                lblZaliha.Visible = False
            End If
            cboValuta.SelectedIndex = 0
            lblIsporuka.Visible = False
            cboIsporuka.Visible = False
            lblMTDrugeDrzave.Visible = False
            cboMTDrugeDrzave.Visible = False
            ' With chkTrg checked, the extra-tax panel is hidden, myPDV is set to 1 and myPP to
            ' False. In delivery-note mode the panel is always hidden.
            If chkOtpremnica.Checked = False Then
                If chkTrg.Checked Then
                    pnlDodatniPorezi.Visible = False
                    myPDV = 1
                    myPP = False
                Else
                    pnlDodatniPorezi.Visible = True
                End If
            Else
                pnlDodatniPorezi.Visible = False
            End If

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnUpdateGlave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateGlave.Click
        ' The database check runs first, so an update on a disallowed database never reaches the
        ' confirmation prompt.
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") = False Then
            Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        ' An ID of 0 means no header row exists yet, so there is nothing to update.
        If nudID.Value = 0 Then Exit Sub
        If XtraMessageBox.Show(MLString.ml_string(3349, "Jeste li sigurni ?"), MLString.ml_string(5516, "Ažuriranje glave računa"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If
        Dim com As New SqlClient.SqlCommand("", myConnection)
        Try
            ' Only the two notes go in as parameters. Every other value is concatenated into the
            ' SQL text.
            com.Parameters.AddWithValue("@Napomena", txtNapomena.Text)
            com.Parameters.AddWithValue("@Napomena2", txtNapomena2.Text)
            If chkOtpremnica.Checked = False Then
                ' The exchange rate has commas replaced by dots so the SQL literal parses, e.g.
                ' 7,5345 becomes 7.5345. Dates are written as yyyy-MM-dd. An empty exemption or
                ' delivery selection is stored as 0.
                Dim cmd As String = "Update VPRGlava set PartnerID=" & nudIDPartner.Value & " , Napomena=@Napomena , Datum='" & Format(dtpDatum.Value, "yyyy-MM-dd") & "', Dospijece='" & Format(dtpDospijece.Value, "yyyy-MM-dd") & "' , Napomena2=@Napomena2 , PDVOslID=" & IIf(cboOslobodjenja.SelectedValue = Nothing, 0, cboOslobodjenja.SelectedValue) & ",valuta=" & cboValuta.SelectedValue & ",tecaj=" & Replace(nudTecaj.Value.ToString, ",", ".") & ",IDIsporuke=" & If(cboIsporuka.SelectedValue IsNot Nothing, cboIsporuka.SelectedValue, 0) & " where ID=" & nudID.Value
                com.CommandText = cmd
                com.ExecuteNonQuery()

                ' The linked delivery note is addressed by nudIDOtpremnice, not nudID. It receives
                ' the same partner, date and notes so both headers agree.
                cmd = "Update OtpremnicaG set PartnerID=" & nudIDPartner.Value & " , Napomena=@Napomena , Datum='" & _
                    Format(dtpDatum.Value, "yyyy-MM-dd") & "' , Napomena2=@Napomena2 where ID=" & nudIDOtpremnice.Value
                com.CommandText = cmd
                com.ExecuteNonQuery()
            Else

                Dim centralnoMT As Int64 = 0
                ' Takes centralnomt from the first matching PovezanaPoduzeca row for the partner,
                ' or keeps 0 when the partner has none.
                Dim dtPP As DataTable = SelectResult("select * from PovezanaPoduzeca where idKupac=" & nudIDPartner.Value, Nothing, True)
                If dtPP.Rows.Count > 0 Then centralnoMT = dtPP.Rows(0)("centralnomt")

                ' In this mode nudID itself is the OtpremnicaG ID. An unselected delivery or
                ' foreign cost centre is written as 0.
                Dim cmd As String = "Update OtpremnicaG set PartnerID=" & nudIDPartner.Value & " , Napomena=@Napomena , Datum='" & _
                    Format(dtpDatum.Value, "yyyy-MM-dd") & "' , Napomena2=@Napomena2," & " IDIsporuke=" & IIf(Not IsNothing(cboIsporuka.SelectedValue), (cboIsporuka.SelectedValue), 0) & "," & " CentralnoMTIsporuke=" & centralnoMT & "," & " MTIsporuke=" & IIf(Not IsNothing(cboMTDrugeDrzave.SelectedValue), (cboMTDrugeDrzave.SelectedValue), 0) & " where ID=" & nudID.Value
                com.CommandText = cmd
                com.ExecuteNonQuery()
            End If
            nudBroj.Focus()
            Poruka(MLString.ml_string(3364, "ZAGLAVLJE DOKUMENTA USPJEŠNO AŽURIRANO"))
        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(4830, "GREŠKA KOD AŽURIRANJA ZAGLAVLJA !"), MLString.ml_string(4831, "UPDATE ZAGLAVLJA"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub nudPopust_posto_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRabatPosto.GotFocus
        ' Selecting all text on focus lets typing replace the old percentage.
        nudRabatPosto.Select(0, Len(nudRabatPosto.Text))
    End Sub
    Private Sub nudPopust_posto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudRabatPosto.KeyDown
        ' Enter moves to the next control as Tab would.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    ''' <summary>
    ''' Example: VPC 100, discount 10%, VAT 25%, NC 60 gives discount 10, VAT 22.5, invoice price
    ''' 90, margin 30 and 50%. When NC is 0 the margin percent division throws. The catch leaves
    ''' that field unchanged while earlier fields keep their new values.
    ''' </summary>
    Private Sub IzracunajStavku()
        Try
            nudRabatIznos.Value = nudVPC.Value * nudRabatPosto.Value / 100
            nudIznosPDV.Value = (nudVPC.Value - nudRabatIznos.Value) * nudStopa.Value / 100
            nudIznosPP.Value = (nudVPC.Value - nudRabatIznos.Value) * nudPPStopa.Value / 100
            nudFakturna.Value = nudVPC.Value - nudRabatIznos.Value
            nudMarzaKn.Value = nudFakturna.Value - nudNC.Value
            nudMarzaP.Value = nudMarzaKn.Value / nudNC.Value * 100
        Catch ex As Exception
        End Try
    End Sub
End Class
