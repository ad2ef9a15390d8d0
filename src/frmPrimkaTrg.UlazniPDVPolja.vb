' Partial code for the goods receipt form: it handles entry keys and checks in the header and
' quantity fields, opens the input VAT dialog, and saves packaging rows. nudIDPrimke.Value is the
' shared key: zero means no PrimkeG header is stored yet. The packaging save can insert that
' header and its packaging rows in one transaction, then write the new ID back.
' btnZakljuci.Enabled acts as the "document editable" gate for the date, supplier and packaging
' handlers. LockPeriod and mPostojiInventura keep the results of the last date check.
Imports DevExpress.XtraEditors
Imports DevExpress.Utils.Localization
Imports DevExpress.XtraEditors.Controls
Imports System.Data.SqlClient
Partial Public Class frmPrimkaTrg
    Inherits DevExpress.XtraEditors.XtraForm

    Dim LockPeriod As Boolean = False
    Dim mFormLoaded As Boolean = False 'zasto? zato sto se dogadjaji koji rade provjeru datuma i mt sprecavaju kod ucitavanja
    Dim mPostojiInventura As Boolean = False

    ''' <summary>
    ''' Runs three checks before the dialog opens: the cost centre must accept ULAZ documents on
    ''' this database, the header must already be saved, and the header must be neither locked nor
    ''' cancelled. After that it passes the document type PS, the ID, gross amount, date and
    ''' supplier to frmUlazniPDV.UlazniPDV.
    ''' </summary>
    Private Sub btnUlazniPDV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUlazniPDV.Click
        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            System.Windows.Forms.Application.DoEvents()
            Return
        End If
        If nudIDPrimke.Value = 0 Then
            Return
        End If
        Dim t As DataTable = Nothing
        ' Rows(0) assumes a PrimkeG row exists for the ID in nudIDPrimke.
        t = modSmartOffice.SelectResult("Select Zakljuceno,Storno from PrimkeG where ID=" & nudIDPrimke.Value, Nothing, True)
        If t.Rows(0)("Zakljuceno") = True Then
            XtraMessageBox.Show(ml_string(4196, "DOKUMENT JE ZAKLJUČEN") & vbNewLine & vbNewLine & ml_string(4307, "ZA IZMJENE, OTKLJUČAJTE DOKUMENT"), ml_string(4308, "ULAZNI PDV"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If t.Rows(0)("Storno") = True Then
            XtraMessageBox.Show(ml_string(4309, "DOKUMENT JE STORNIRAN, NE MOŽETE MJENJATI DOKUMENT"), ml_string(4308, "ULAZNI PDV"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        t = frmUlazniPDV.UlazniPDV(ev_IDDOK.PS, nudIDPrimke.Value, nudBruttoIznosDokumenta.Value, dtpDatum.Value, cboDobavljac.SelectedValue)
        If IsNothing(t) Then

        End If
    End Sub

    Private Sub nudBruttoIznosDokumenta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBruttoIznosDokumenta.GotFocus
        ' Selecting the whole text lets the first keystroke replace the value instead of inserting
        ' into it.
        nudBruttoIznosDokumenta.Select(0, Len(nudBruttoIznosDokumenta.Text))
    End Sub

    Private Sub nudBruttoIznosDokumenta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudBruttoIznosDokumenta.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter is turned into a Tab so the user moves to the next field.
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudBruttoIznosDokumenta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBruttoIznosDokumenta.LostFocus
    End Sub

    Private Sub nudBruttoIznosDokumenta_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudBruttoIznosDokumenta.ValueChanged

    End Sub

    Private Sub btnUpdateGlave_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnUpdateGlave.KeyDown

    End Sub

    Private Sub txtEAN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged

    End Sub

    Private Sub dgvPrimke_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPrimke.CellContentClick

    End Sub

    ''' <summary>
    ''' Does nothing unless the document is editable. A year mismatch only warns and lets the checks
    ''' go on. A locked period or a closed inventory resets the date to today and puts focus back on
    ''' the picker.
    ''' </summary>
    Private Sub dtpDatum_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDatum.LostFocus
        If Not btnZakljuci.Enabled Then
            Exit Sub
        End If
        If Year(dtpDatum.Value) <> nudGodina.Value Then
            XtraMessageBox.Show(ml_string(3331, "UPISANI DATUM NE ODGOVARA UPISANOJ GODINI!"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' The result stays in LockPeriod after this handler ends.
        LockPeriod = modSmartOffice.PostojiLock(dtpDatum.Value, cboMT.SelectedValue)
        If LockPeriod Then
            XtraMessageBox.Show(ml_string(3574, "Datum je u zaključanom periodu"), ml_string(3575, "Provjera zaključanog perioda"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            dtpDatum.Value = Date.Now
            dtpDatum.Focus()
            Exit Sub
        End If
        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            System.Windows.Forms.Application.DoEvents()
            Return
        End If
        ' Enabled before the inventory check, so it stays enabled even when that check resets the
        ' date.
        btnUpdateGlave.Enabled = True
        mPostojiInventura = modSmartOffice.PostojiInventura(dtpDatum.Value, cboMT.SelectedValue, "U")
        If mPostojiInventura Then
            XtraMessageBox.Show(ml_string(4167, "Datum zaključenja dokumenta ne može biti prije već zaključene inventure!"), ml_string(4168, "Provjera da li postoji zaključena inventura"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            dtpDatum.Value = Date.Now
            dtpDatum.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub frmPrimkaTrg_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        mFormLoaded = True
    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    Private Sub dtpDatum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatum.ValueChanged

    End Sub

    Private Sub dtpDatumZaklj_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatumZaklj.ValueChanged

    End Sub

    Private Sub nudUnesenaKolicina_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudUnesenaKolicina.GotFocus
        nudUnesenaKolicina.Select(0, Len(nudUnesenaKolicina.Text))
    End Sub

    Private Sub nudUnesenaKolicina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudUnesenaKolicina.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudUnesenaKolicina_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudUnesenaKolicina.LostFocus
        ' Recalculates when leaving either of its two input fields, so the order of entry does not
        ' matter.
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

    ''' <summary>
    ''' Stored quantity = entered quantity × unit share, for example 3 × 12 = 36. A zero share shows
    ''' a message, returns focus and leaves nudKolicina as it was.
    ''' </summary>
    Private Sub Izracunaj()
        If nudUdioJMJ.Value = 0 Then
            Poruka(ml_string(4150, "UPIŠITE UDIO U JMJ"))
            nudUdioJMJ.Focus()
            Exit Sub
        End If
        nudKolicina.Value = nudUnesenaKolicina.Value * nudUdioJMJ.Value
    End Sub

    Private Sub nudUnesenaKolicina_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudUnesenaKolicina.ValueChanged

    End Sub

    ''' <summary>
    ''' The check runs only when SelectedValue holds an Int64 key; other value types skip it. An
    ''' inactive supplier is cleared to 0 and focus returns to the combo.
    ''' </summary>
    Private Sub cboDobavljac_Losfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDobavljac.LostFocus
        If TypeOf (cboDobavljac.SelectedValue) Is Int64 Then
            If btnZakljuci.Enabled And cboDobavljac.SelectedValue <> 0 Then
                If Not modSmartOffice.ProvjeriPartnera(cboDobavljac.SelectedValue, True) Then
                    XtraMessageBox.Show(ml_string(4279, "Odabrani dobavljač nije aktivan!"), ml_string(4280, "Provjera dobavljača"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    cboDobavljac.SelectedValue = 0
                    cboDobavljac.Focus()
                End If
            End If
        End If
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a static DevExpress setting, so this localizer applies to all
        ' DevExpress editors in the process, not only this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    ''' <summary>
    ''' Stores the packaging chosen in the dialog for document type 1. Prices are looked up first,
    ''' outside any transaction. If no header exists yet, one is created. Then all existing
    ''' packaging rows for the document are replaced inside one transaction.
    ''' </summary>
    Private Sub btn_ambalaza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ambalaza.Click
        Dim t As DataTable
        ' The dialog runs even on a locked document; its result is discarded when btnZakljuci is
        ' disabled.
        t = frm_odabir_ambalaze.odabir_ambalaze(1, 1, nudIDPrimke.Value)
        If IsNothing(t) Or Not btnZakljuci.Enabled Then
            Exit Sub
        End If
        Dim cmd As SqlCommand
        Dim Sql As String
        Dim trans As SqlTransaction
        Dim ulaz As Long
        Dim VrstaUnosa As Integer
        Dim tcj As DataTable
        Dim j As Integer
        Dim cijeneNC() As Decimal
        Dim cijeneMPC() As Decimal
        ' The busy indicator opened here is closed on every exit path below: success, a rejected
        ' supplier and any exception.
        poruka_radim(False, "", "")
        cmd = New SqlCommand("", myConnection)
        Sql = ""
        trans = Nothing
        Dim tabela1 As New DataTable
        Dim noviUlaz As Boolean = False
        Try
            ReDim cijeneNC(0)
            ReDim cijeneMPC(0)
            ' The arrays grow with the loop, so cijeneNC(j) and cijeneMPC(j) line up with row j of
            ' t.
            For j = 0 To t.Rows.Count - 1
                'provjera cijene
                ReDim Preserve cijeneNC(j)
                ReDim Preserve cijeneMPC(j)
                tcj = Daj_trg_cijene(cboMT.SelectedValue, t.Rows(j)("id"), Date.MinValue)
                If tcj Is Nothing Then
                    ' Assigning Nothing to a Decimal stores 0, so an item with no price record is
                    ' saved with NC and MPC of 0.
                    cijeneNC(j) = Nothing
                    cijeneMPC(j) = Nothing
                Else
                    cijeneNC(j) = tcj.Rows(0)("NC")
                    cijeneMPC(j) = tcj.Rows(0)("MPC")
                End If
            Next
            ' No header yet: the supplier is checked again, a document number is fetched and the
            ' header is inserted under an ID built here.
            If nudIDPrimke.Value = 0 Then

                If TypeOf (cboDobavljac.SelectedValue) Is Int64 Then
                    If btnZakljuci.Enabled And cboDobavljac.SelectedValue <> 0 Then
                        If Not modSmartOffice.ProvjeriPartnera(cboDobavljac.SelectedValue, True) Then
                            XtraMessageBox.Show(ml_string(4279, "Odabrani dobavljač nije aktivan!"), ml_string(4280, "Provjera dobavljača"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                            cboDobavljac.SelectedValue = 0
                            cboDobavljac.Focus()
                            poruka_radim(True, "", "")
                            ' Leaves before any transaction has started, so nothing needs rolling
                            ' back.
                            Exit Sub
                        End If
                    End If
                End If

                nudSpremanje = True
                ' nudSpremanje is True only while PrikaziBrojDok runs; nudBroj is read right
                ' after.
                PrikaziBrojDok()
                nudSpremanje = False
                If chkKonsignacija.Checked Then
                    VrstaUnosa = 2
                Else
                    VrstaUnosa = 1
                End If
                ' The ID joins the cost centre padded to 5 digits, the last 2 year digits, the
                ' entry kind and the number padded to 10 digits. For example, MT 12, year 2024,
                ' non-consignment, number 345 gives "00012"+"24"+"1"+"0000000345" =
                ' 122410000000345.
                ulaz = (cboMT.SelectedValue.ToString.PadLeft(5, "0") & Mid(nudGodina.Value, 3, 2).PadLeft(2, "0") & VrstaUnosa & nudBroj.Value.ToString.PadLeft(10, "0"))
                ' IDENTITY_INSERT is switched on and off inside the same batch because the ID is
                ' supplied explicitly. Otpremnica and Racun both receive txtDokument.
                ' VrstaSkladista is K for consignment and T otherwise.
                Sql = "SET IDENTITY_INSERT PrimkeG ON; INSERT INTO PrimkeG (ID, MT, Godina, BrojPrimke, Datum, PartnerID, Otpremnica,Racun, Zakljuceno, Storno, VrstaSkladista, UserOrg, DatumOrg, Z, ExportZaklj, ExportStorno)  VALUES (" & ulaz & "," & _
                cboMT.SelectedValue & "," & nudGodina.Value & "," & nudBroj.Value & ",'" & Format(dtpDatum.Value, "yyyy-MM-dd") & "'," & _
                cboDobavljac.SelectedValue & ",@Dokument,@Dokument,0,0,'" & IIf(chkKonsignacija.Checked = True, "K", "T") & "',@UserOrg,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & ZBO_Z(cboMT.SelectedValue) & ",0,0); SET IDENTITY_INSERT PrimkeG OFF"

                trans = myConnection.BeginTransaction()
                cmd.Transaction = trans
                cmd.CommandText = Sql
                cmd.Parameters.AddWithValue("@Dokument", txtDokument.Text)
                cmd.Parameters.AddWithValue("@UserOrg", If(My.User.Name, ""))
                cmd.ExecuteNonQuery()
                ' Clearing the parameters keeps them off the later commands that reuse cmd.
                cmd.Parameters.Clear()
                ' The ID is written back before commit; noviUlaz lets the catch block reset it to
                ' 0 if the transaction is rolled back.
                nudIDPrimke.Value = ulaz
                noviUlaz = True
            Else
                trans = myConnection.BeginTransaction()
                cmd.Transaction = trans
            End If

            ' Deleting first makes the dialog's table the complete set, so rows the user removed
            ' disappear and repeated saves do not duplicate rows.
            cmd.CommandText = "Delete from ambalaza_inventar where vrsta_dokumenta=1 and id_dokumenta=" & nudIDPrimke.Value
            cmd.ExecuteNonQuery()
            For j = 0 To t.Rows.Count - 1
                ' Commas are replaced with dots so values formatted with a comma decimal separator
                ' become valid SQL literals, for example 2,5 becomes 2.5.
                cmd.CommandText = "Insert into ambalaza_inventar(vrsta_dokumenta,id_dokumenta,id_artikla, vrsta_artikla,ulaz,izlaz,nc,pdv_id,pdv_stopa,mpc) values (1," & _
                nudIDPrimke.Value & "," & t.Rows(j)("id") & ",1," & Replace(t.Rows(j)("ulaz"), ",", ".") & "," & Replace(t.Rows(j)("izlaz"), ",", ".") & "," & Replace(cijeneNC(j), ",", ".") & "," & Replace(t.Rows(j)("pdv_id"), ",", ".") & "," & Replace(t.Rows(j)("pdv_stopa"), ",", ".") & "," & Replace(cijeneMPC(j), ",", ".") & ")"
                cmd.ExecuteNonQuery()
            Next
            cmd.Transaction.Commit()
            poruka_radim(True, "", "")
            ' The red button signals that packaging has been stored for this document.
            btn_ambalaza.BackColor = Color.Red
        Catch ex As Exception
            poruka_radim(True, "", "")
            ' trans is still Nothing when the failure happens before BeginTransaction, for example
            ' during the price lookup. The Rollback error that follows is swallowed so the
            ' original message is shown.
            Try
                trans.Rollback()
            Catch ex1 As Exception
            End Try
            If noviUlaz Then
                nudIDPrimke.Value = 0
            End If
            Poruka(ex.Message)
        End Try
    End Sub
End Class
