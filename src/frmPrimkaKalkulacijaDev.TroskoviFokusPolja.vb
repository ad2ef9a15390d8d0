' Drives data entry on the combined goods receipt and price calculation form: Enter moves focus
' like Tab, and entering a numeric field selects its text so typing replaces it. Leaving a price
' field recalculates the dependent per-unit values and their totals, then calls Prikaz with a code
' for the field that changed. The costs button first saves both header rows under one shared key
' when nudIDKalk is still 0, then hands that key, the currency and the rate to the costs dialog.
' The delete button removes both documents with all their rows in one transaction. nudIDKalk is
' the key that links both headers, and each save and delete uses it.
Imports SmartOffice.modVI_Postavke
Imports SmartOffice.modSmartOffice
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Selection
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports SmartOffice.Primka_NC

Partial Public Class frmPrimkaKalkulacijaDev
    Inherits DevExpress.XtraEditors.XtraForm

#Region "TAB KOMERCIJALA"
    ''' <summary>
    ''' Opens the costs dialog for the current document. A new document (nudIDKalk = 0) has no
    ''' header rows yet, so both headers are saved first, because the dialog gets only the key. An
    ''' existing document goes straight to the dialog.
    ''' </summary>
    Private Sub btnTroskovi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTroskovi.Click

        ' Documents of this kind may not be made on every database for the chosen location. A
        ' refusal ends the click before anything is written.
        If (Not SmijeDOK_NaBazi(cboMT.SelectedValue, "KALK_TRG")) Then
            Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        Dim SQLUpit As String = ""
        ' One command object carries both inserts and the transaction. The parameters added below
        ' are therefore available to both statements.
        Dim myCMD As New SqlClient.SqlCommand(SQLUpit, myConnection)

        If nudIDKalk.Value = 0 Then

            Try
                Dim myTR = myConnection.BeginTransaction()
                myCMD.Transaction = myTR

                ' PrikaziBrojDok runs before the key is built, so the key and both inserts use the
                ' number it leaves in nudBroj.
                PrikaziBrojDok()

                Dim vrstaSkladista As Integer = 1
                ' The key joins the location padded to 5 digits, the last two digits of the year,
                ' the store kind and the number padded to 10 digits. Example: location 12, year
                ' 2024 and number 345 give "00012" & "24" & "1" & "0000000345", which CLng turns
                ' into 122410000000345.
                Dim Kljuc As Long = CLng(cboMT.SelectedValue.ToString.PadLeft(5, "0") & Mid(CStr(nudGodina.Value), 3, 2).PadLeft(2, "0") & CStr(vrstaSkladista) & nudBroj.Value.ToString.PadLeft(10, "0"))

                ' Only the note and the currency are passed as parameters. The other values are
                ' written into the SQL text as literals.
                myCMD.Parameters.AddWithValue("@Napomena", txtNapomena.Text)
                myCMD.Parameters.AddWithValue("@Valuta", txtValuta.Text)

                ' IDENTITY_INSERT is switched on for the table so the explicit key can go into its
                ' identity column, and switched off again in the same batch. Both validity dates
                ' take dtpVrijediOd. The six empty strings and the two zeros fill the columns for
                ' last change, closing, cancellation and export.
                SQLUpit = "SET IDENTITY_INSERT KalkulacijeG ON ; INSERT INTO KalkulacijeG " & _
                "(ID,MT,Godina,Broj,Datum,Dobavljac,VrijediOd,Napomena,Zakljuceno,Storno,UserOrg,DatumOrg," & _
                "UserLast,DatumLast,UserZaklj,DatumZaklj,UserStorno,DatumStorno,ExportZaklj,ExportStorno," & _
                "Aktivna,UserAktiviranja,DatumAktiviranja,Valuta,Tecaj,IznosRn,VrijediDo,DeviznaKalk) " & _
                "VALUES (" & CStr(Kljuc) & "," & "" & cboMT.SelectedValue & "," & _
                "" & nudGodina.Value & "," & _
                "" & nudBroj.Value & "," & _
                "'" & Format(dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") & "'," & _
                "" & cboDobavljac.SelectedValue & "," & _
                "'" & Format(dtpVrijediOd.Value, "yyyy-MM-dd") & "'," & _
                "@Napomena," & _
                "0,0," & _
                "'" & My.User.Name & "'," & _
                "'" & Format(Date.Now, "yyyy-MM-dd") & "'," & _
                "'','','','','','',0,0," & _
                "1,'" & My.User.Name & "'," & _
                "'" & Format(Date.Now, "yyyy-MM-dd") & "'," & _
                "@Valuta," & _
                Replace(CStr(nudTecaj.Value), ",", ".") & "," & Replace(CStr(nudIznosRacuna.Value), ",", ".") & ",'" & Format(dtpVrijediOd.Value, "yyyy-MM-dd") & "',1" & _
                "); " & _
                "SET IDENTITY_INSERT KalkulacijeG OFF"

                myCMD.CommandText = SQLUpit
                myCMD.ExecuteNonQuery()

                ' The key is stored before the second insert because that insert reads it from
                ' nudIDKalk. The receipt header therefore gets the same ID as the calculation
                ' header.
                nudIDKalk.Value = Kljuc

                ' This is the receipt header under the same key. The note text fills the
                ' Otpremnica column, the store kind is 'T', and Z comes from ZBO_Z for the
                ' location.
                SQLUpit = "SET IDENTITY_INSERT PrimkeG ON " & _
                ";INSERT INTO PrimkeG " & _
                "(ID, MT, Godina, BrojPrimke, Datum, PartnerID, " & _
                "Otpremnica, Zakljuceno, Storno, VrstaSkladista, UserOrg, DatumOrg, Z, ExportZaklj, ExportStorno) " & _
                " VALUES " & _
                "(" & nudIDKalk.Value & "," & cboMT.SelectedValue & "," & _
                "" & nudGodina.Value & "," & _
                "" & nudBroj.Value & "," & _
                "'" & Format(dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") & "'," & _
                "" & cboDobavljac.SelectedValue & "," & _
                "@Napomena," & _
                "0,0,'T','" & My.User.Name & "'," & _
                "'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & _
                "" & ZBO_Z(cboMT.SelectedValue) & ",0,0); " & _
                "SET IDENTITY_INSERT PrimkeG OFF "

                myCMD.CommandText = SQLUpit
                myCMD.ExecuteNonQuery()
                ' The commit happens only after both inserts succeed, so either both headers exist
                ' or neither does.
                myCMD.Transaction.Commit()
            Catch ex As Exception
                ' The check covers a failure inside BeginTransaction itself, when no transaction
                ' was ever attached.
                If myCMD.Transaction IsNot Nothing Then myCMD.Transaction.Rollback()
                ' Setting the key back to 0 means the next click tries the full save again instead
                ' of opening the dialog for rows that were rolled back.
                nudIDKalk.Value = 0
                XtraMessageBox.Show(MLString.ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbNewLine & ex.Message, MLString.ml_string(5354, "SPREMANJE PRIMKE I KALKULACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        End If

        ' The dialog is the form's default instance. It gets the key, the currency and the rate
        ' set here before it is shown modally.
        frmPrimkaKalkulacijaDev_Troskovi.nudIDKalk.Value = nudIDKalk.Value
        frmPrimkaKalkulacijaDev_Troskovi.txtValuta.Text = txtValuta.Text
        frmPrimkaKalkulacijaDev_Troskovi.nudTecaj.Value = nudTecaj.Value

        frmPrimkaKalkulacijaDev_Troskovi.ShowDialog()
    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
    End Sub

    Private Sub nudGodina_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudGodina.GotFocus
        ' Selecting the whole text on entry lets a typed value replace the old one instead of
        ' being inserted into it.
        nudGodina.Select(0, Len(nudGodina.Text))
    End Sub

    Private Sub nudBroj_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudBroj.GotFocus
        nudBroj.Select(0, Len(nudBroj.Text))
    End Sub

    Private Sub dtpDatum_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatum.GotFocus
        ' Sets the calendar title to a pale yellow (RGB 255, 255, 192) while the date picker has
        ' focus.
        dtpDatum.CalendarTitleBackColor = Color.FromArgb(255, 255, 192)
    End Sub

    Private Sub cboDobavljac_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDobavljac.GotFocus
    End Sub

    Private Sub txtValuta_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtValuta.GotFocus
        ' Selects only the first three characters, the length of a currency code.
        txtValuta.Select(0, 3)
    End Sub

    Private Sub nudTecaj_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudTecaj.GotFocus
        nudTecaj.Select(0, Len(nudTecaj.Text))
    End Sub

    Private Sub txtNapomena_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNapomena.GotFocus
    End Sub

    Private Sub txtEAN_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEAN.GotFocus
        txtEAN.Select(0, Len(txtEAN.Text))
    End Sub

    Private Sub nudFakturnaValuta_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudFakturnaValuta.GotFocus
        nudFakturnaValuta.Select(0, Len(nudFakturnaValuta.Text))
    End Sub

    Private Sub nudFakturna_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudFakturna.GotFocus
    End Sub

    Private Sub nudFakturna_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudFakturna.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter is turned into a Tab keystroke, so focus moves on and this field's LostFocus
            ' recalculation runs. The same pattern repeats for the other fields below.
            SendKeys.Send(ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub nudFakturna_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudFakturna.LostFocus
    End Sub

    Private Sub nudRabatP_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudRabatP.Enter
        ' tu nemam sto praviti
    End Sub

    Private Sub nudRbtPosto_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudRabatP.GotFocus
        ' The handler is named for another control but is attached to nudRabatP.GotFocus through
        ' its Handles clause.
        nudRabatP.Select(0, Len(nudRabatP.Text))
    End Sub

    Private Sub nudRbtValuta_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudRbtValuta.GotFocus
        nudRbtValuta.Select(0, Len(nudRbtValuta.Text))
    End Sub

    Private Sub nudRbt_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudRbt.GotFocus
    End Sub

    Private Sub nudRbt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudRbt.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub nudRbt_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudRbt.LostFocus
    End Sub

    Private Sub nudNCValuta_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudNCValuta.GotFocus
        nudNCValuta.Select(0, Len(nudNCValuta.Text))
    End Sub

    Private Sub nudNC_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudNC.GotFocus
    End Sub

    Private Sub nudNC_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudNC.LostFocus
    End Sub

    Private Sub nudCarinaP_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudCarinaP.GotFocus
        nudCarinaP.Select(0, Len(nudCarinaP.Text))
    End Sub

    Private Sub nudCarinaP_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudCarinaP.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub nudCarinaP_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudCarinaP.LostFocus
        ' Duty per unit is a percent of the invoice price after discount. Example: invoice 100,
        ' discount 10 and 5 % give 4.5 per unit, or 45 for a quantity of 10. The purchase price
        ' then adds duty, excise and other cost to the discounted price. This handler has no Try,
        ' so an exception, such as one from dividing by a zero nudTecaj, is not caught here.
        nudCarina.Value = nudCarinaP.Value * (nudFakturna.Value - nudRbt.Value) / 100
        nudUKCarina.Value = nudCarina.Value * nudKolicina.Value
        nudCarina_Valuta.Value = nudCarina.Value / nudTecaj.Value
        nudNC.Value = nudFakturna.Value - nudRbt.Value + nudCarina.Value + nudTrosarina.Value + nudTrosak.Value
        nudUKNC.Value = nudNC.Value * nudTecaj.Value
        nudNCValuta.Value = nudNC.Value / nudTecaj.Value

        ' Code 0 is passed to Prikaz in every handler of this file that changes the purchase
        ' price.
        Prikaz(0)
    End Sub

    Private Sub nudCarina_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudCarina.GotFocus
        nudCarina.Select(0, Len(nudCarina.Text))
    End Sub

    Private Sub nudCarina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudCarina.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub nudCarina_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudCarina.LostFocus
    End Sub

    Private Sub nudTrosarinaP_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudTrosarinaP.GotFocus
        nudTrosarinaP.Select(0, Len(nudTrosarinaP.Text))
    End Sub

    Private Sub nudTrosarinaP_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudTrosarinaP.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub nudTrosarinaP_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudTrosarinaP.LostFocus
        ' Excise follows the same rule as duty: a percent of the discounted invoice price.
        ' Example: 80 after discount at 10 % gives 8 per unit. The purchase price is rebuilt from
        ' all of its parts.
        nudTrosarina.Value = nudTrosarinaP.Value * (nudFakturna.Value - nudRbt.Value) / 100
        nudUKTrosarina.Value = nudTrosarina.Value * nudKolicina.Value
        nudNC.Value = nudFakturna.Value - nudRbt.Value + nudCarina.Value + nudTrosarina.Value + nudTrosak.Value
        nudUKNC.Value = nudNC.Value * nudTecaj.Value
        nudNCValuta.Value = nudNC.Value / nudTecaj.Value

        Prikaz(0)
    End Sub

    Private Sub nudTrosarina_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudTrosarina.GotFocus
        nudTrosarina.Select(0, Len(nudTrosarina.Text))
    End Sub

    Private Sub nudTrosarina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudTrosarina.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub nudTrosarina_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudTrosarina.LostFocus
    End Sub

    Private Sub nudTrosak_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudTrosak.GotFocus
        nudTrosak.Select(0, Len(nudTrosak.Text))
    End Sub

    Private Sub nudTrosak_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudTrosak.KeyDown
        ' Keys.Return and Keys.Enter have the same value, so this behaves like the Enter checks in
        ' the other handlers.
        If e.KeyCode = Keys.Return Then
            SendKeys.Send(ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub nudTrosak_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudTrosak.LostFocus
    End Sub

    Private Sub nudMarzaP_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudMarzaP.GotFocus
        nudMarzaP.Select(0, Len(nudMarzaP.Text))
    End Sub

    Private Sub nudMarzaP_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudMarzaP.KeyDown
        If e.KeyCode = Keys.Return Then
            SendKeys.Send(ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub nudMarzaP_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudMarzaP.LostFocus
        ' Prikaz gets code 1 after the margin percent changes, 2 after the margin amount changes
        ' and 4 after the retail price changes.
        Prikaz(1)
    End Sub

    Private Sub nudMarza_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudMarza.GotFocus
        nudMarza.Select(0, Len(nudMarza.Text))
    End Sub

    Private Sub nudMarza_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudMarza.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub nudMarza_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudMarza.LostFocus
        Prikaz(2)
    End Sub

    Private Sub nudMPC_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudMPC.GotFocus
        nudMPC.Select(0, Len(nudMPC.Text))
    End Sub

    Private Sub nudMPC_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudMPC.HandleCreated
        ' The text is also selected when the control's window handle is created, not only when it
        ' gets focus.
        nudMPC.Select(0, Len(nudMPC.Text))
    End Sub

    Private Sub nudMPC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudMPC.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub nudMPC_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudMPC.LostFocus
        Prikaz(4)
    End Sub

#End Region

#Region "TAB DOKUMENT"

    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus

        ' This repeats the database check used by the costs button when the location loses focus.
        ' It only warns; focus still moves on and the value stays.
        If (Not SmijeDOK_NaBazi(cboMT.SelectedValue, "KALK_TRG")) Then
            Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

    End Sub

    Private Sub nudGodina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudGodina.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub nudBroj_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudBroj.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub nudBroj_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudBroj.LostFocus
        ' Leaving the number field loads the receipt with that number, and so does a change of the
        ' value (see nudBroj_ValueChanged).
        PrikaziPrimku()
    End Sub

    Private Sub cboDobavljac_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboDobavljac.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub cboDobavljac_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDobavljac.LostFocus
    End Sub

    Private Sub txtJCD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub txtNapomena_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNapomena.LostFocus
    End Sub

    Private Sub nudIznosRacuna_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudIznosRacuna.GotFocus
        nudIznosRacuna.Select(0, Len(nudIznosRacuna.Text))
    End Sub

    Private Sub nudIznosRacuna_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudIznosRacuna.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub nudIznosRacuna_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudIznosRacuna.LostFocus
        ' A zero invoice amount gets a message, and focus is put back into the field. Leaving it
        ' again repeats the check, so the user is kept here until a nonzero amount is entered or
        ' focus is moved by other means.
        If nudIznosRacuna.Value = 0 Then
            Poruka(MLString.ml_string(5355, "UNESITE IZNOS RAČUNA !"))
            Application.DoEvents()
            nudIznosRacuna.Select(0, 20)
            nudIznosRacuna.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The item name is cleared first, so an unknown code or a cancelled search leaves no
            ' name from an earlier item.
            lblNazivArtikla.Text = ""
            Dim myDB As DataTable
            If txtEAN.Text <> "" Then
                Try
                    ' Single quotes in the typed code are doubled so they stay inside the SQL
                    ' string literal. If several rows match, only the first row's item is used.
                    myDB = SelectResult("Select * from EAN where EAN='" & Replace(txtEAN.Text, "'", "''") & "'", Nothing, True)
                    If myDB.Rows.Count = 0 Then
                        myDB = Nothing
                        Poruka(MLString.ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                        Exit Sub
                    End If
                    '' nisam napravio varijaciju TEST da bi išao u grid

                    nudIDArtikla.Value = myDB.Rows(0).Item("IDArtikla")

                    ' PostaviArtikl fills the item fields from the ID that was found.
                    PostaviArtikl(nudIDArtikla.Value)
                Catch ex As Exception
                    Poruka(MLString.ml_string(3334, "GREŠKA - ") & ex.Message)
                End Try
            Else
                ' An empty code opens the item search form instead. Its filter fields are set to
                ' the same values that are passed to FindPLU below.
                frmFindPLU.nud0.Value = 9
                frmFindPLU.nud1.Value = 96
                frmFindPLU.nud2.Value = 999
                frmFindPLU.nud3.Value = 999
                frmFindPLU.nud4.Value = 999
                frmFindPLU.nud5.Value = 999

                ' GetSetting reads the ArtikliDobavDok value from the Visual Basic registry
                ' settings. When it is "1", the search is limited to the selected supplier. Any
                ' other value, or no value, searches without a supplier.
                If GetSetting("Bratenex", "OM", "ArtikliDobavDok", "0") = "1" Then
                    nudIDArtikla.Value = frmFindPLU.FindPLU(9, 96, 999, CLng(cboDobavljac.SelectedValue), 999, 999, 999, 0L, False, 999, Nothing)
                Else
                    nudIDArtikla.Value = frmFindPLU.FindPLU(9, 96, 999, 0, 999, 999, 999, 0L, False, 999, Nothing)
                End If

                ' FindPLU returns 0 when no item is chosen. In that case the fields stay as they
                ' are and PostaviArtikl is not called.
                If nudIDArtikla.Value = 0 Then Exit Sub

                PostaviArtikl(nudIDArtikla.Value)
            End If

        ElseIf e.KeyCode = Keys.F10 Then

            ' F10 always opens the search, whatever the code field holds, and never filters by
            ' supplier.
            frmFindPLU.nud0.Value = 9
            frmFindPLU.nud1.Value = 96
            frmFindPLU.nud2.Value = 999
            frmFindPLU.nud3.Value = 999
            frmFindPLU.nud4.Value = 999
            frmFindPLU.nud5.Value = 999

            nudIDArtikla.Value = frmFindPLU.FindPLU(9, 96, 999, 0, 999, 999, 999, 0L, False, 999, Nothing)
            If nudIDArtikla.Value = 0 Then Exit Sub

            PostaviArtikl(nudIDArtikla.Value)
        End If
    End Sub

    Private Sub txtEAN_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEAN.LostFocus
    End Sub

    Private Sub nudKolicina_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKolicina.GotFocus
        nudKolicina.Select(0, Len(nudKolicina.Text))
    End Sub

    Private Sub nudKolicina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudKolicina.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub nudKolicina_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKolicina.LostFocus
        ' Each per-unit value is multiplied by the new quantity into its total. Example: purchase
        ' price 60 and quantity 3 give 180. The per-unit values themselves are not changed.
        nudUKFakturna.Value = nudFakturna.Value * nudKolicina.Value

        nudUKRbt.Value = nudRbt.Value * nudKolicina.Value

        nudUKNC.Value = nudNC.Value * nudKolicina.Value
        nudUKCarina.Value = nudCarina.Value * nudKolicina.Value
        nudUKTrosarina.Value = nudTrosarina.Value * nudKolicina.Value
        nudUKMarza.Value = nudMarza.Value * nudKolicina.Value
        nudUKVPC.Value = nudVPC.Value * nudKolicina.Value
        nudUKPDV.Value = nudPDV.Value * nudKolicina.Value
        nudUKMPC.Value = nudMPC.Value * nudKolicina.Value

        nudUKAmbalaza.Value = nudAmbalaza.Value * nudKolicina.Value
    End Sub

    Private Sub dtpDatum_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatum.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub dtpVrijediOd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpVrijediOd.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub txtValuta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValuta.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub txtValuta_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtValuta.LostFocus
        ' The currency code is stored in upper case, so "eur" becomes "EUR" before it is saved
        ' with the header.
        txtValuta.Text = UCase(txtValuta.Text)
    End Sub

    Private Sub nudTecaj_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudTecaj.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub nudFakturnaValuta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudFakturnaValuta.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub nudFakturnaValuta_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudFakturnaValuta.LostFocus

        Try
            ' A zero price in the currency is refused, and focus returns to the field before
            ' anything is recalculated.
            If nudFakturnaValuta.Value = 0 Then
                Poruka(MLString.ml_string(5356, "FAKTURNA CIJENA NE MOŽE BITI 0 !"))
                nudFakturnaValuta.Focus()
                Exit Sub
            End If

            ' The local invoice price is the price in the currency times the rate. Example: 10 at
            ' a rate of 7.5 gives 75.
            nudFakturna.Value = nudFakturnaValuta.Value * nudTecaj.Value
            nudUKFakturna.Value = nudFakturna.Value * nudKolicina.Value
            ' Here both purchase prices are the invoice price less the discount percent, for
            ' example 75 less 20 % gives 60 and 10 gives 8. Duty, excise and cost are not added in
            ' this step.
            nudNCValuta.Value = nudFakturnaValuta.Value * (1 - nudRabatP.Value / 100)
            nudNC.Value = nudFakturna.Value * (1 - nudRabatP.Value / 100)
            nudUKNC.Value = nudNC.Value * nudKolicina.Value

            Prikaz(0)

        Catch ex As Exception
        End Try

    End Sub

    Private Sub nudRbtPosto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudRabatP.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub nudRbtValuta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudRbtValuta.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(ChrW(Keys.Tab))
        End If
    End Sub

    ''' <summary>
    ''' The discount percent gives the discount per unit in both currencies, and the purchase
    ''' price follows as in nudCarinaP_LostFocus: invoice price minus discount plus duty, excise
    ''' and other cost. With 75, 20 % and no costs the discount is 15 and the price 60.
    ''' </summary>
    Private Sub nudRabatP_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudRabatP.LostFocus
        Try
            ' The discount is worked out in both currencies from the same percent, so the two
            ' invoice prices must already be consistent with the rate.
            nudRbtValuta.Value = nudFakturnaValuta.Value * nudRabatP.Value / 100
            nudRbt.Value = nudFakturna.Value * nudRabatP.Value / 100
            nudNC.Value = nudFakturna.Value - nudRbt.Value + nudCarina.Value + nudTrosarina.Value + nudTrosak.Value
            nudUKNC.Value = nudNC.Value * nudKolicina.Value
            nudNCValuta.Value = nudNC.Value / nudTecaj.Value
            Prikaz(0)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A discount typed in the currency sets the percent from the invoice price in the currency,
    ''' e.g. 2 of 10 is 20 %, and the rest follows as for the percent.
    ''' </summary>
    Private Sub nudRbtValuta_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudRbtValuta.LostFocus
        Try
            ' With a zero price in the currency the percent cannot be derived, so it keeps its old
            ' value, while the local discount is still set from the rate.
            If nudFakturnaValuta.Value <> 0 Then nudRabatP.Value = nudRbtValuta.Value / nudFakturnaValuta.Value * 100
            nudRbt.Value = nudRbtValuta.Value * nudTecaj.Value
            nudNC.Value = nudFakturna.Value - nudRbt.Value + nudCarina.Value + nudTrosarina.Value + nudTrosak.Value
            nudUKNC.Value = nudNC.Value * nudKolicina.Value
            nudNCValuta.Value = nudNC.Value / nudTecaj.Value
            Prikaz(0)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub nudUKTrosak_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudUKTrosak.GotFocus
        nudUKTrosak.Select(0, Len(nudUKTrosak.Text))
    End Sub

    Private Sub nudUKTrosak_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudUKTrosak.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub nudVPC_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudVPC.GotFocus
        nudVPC.Select(0, Len(nudVPC.Text))
    End Sub

    Private Sub nudVPC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudVPC.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub nudGodina_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudGodina.LostFocus
        PrikaziBrojDok()
    End Sub

    Private Sub nudGodina_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudGodina.ValueChanged
        ' The number of the new document follows the year, also while the form loads.
        PrikaziBrojDok()
    End Sub

    Private Sub nudBroj_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudBroj.ValueChanged
        ' While a save proposes the number (nudSpremanje), the receipt is not reloaded.
        If nudSpremanje Then Exit Sub
        PrikaziPrimku()
    End Sub

    ''' <summary>
    ''' Deletes the open receipt/calculation shown, with its lines, costs and country rates, in one
    ''' transaction, as frmKalkulacijaTrg does for a combined receipt and calculation.
    ''' </summary>
    Private Sub btnBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisi.Click
        ' The same database check as for saving applies to deletion.
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "KALK_TRG") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        ' Deletion needs permission 55 for the current user. DozvolaOK is called with True and
        ' handles the refusal itself; this method only stops.
        If DozvolaOK(55, gUserID, True) = False Then Exit Sub
        ' An unsaved document (key 0) or one without rows in the grid is refused, so an empty
        ' header pair cannot be deleted from here.
        If nudIDKalk.Value = 0 Or dgvPrimkaKalk.RowCount = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4270, "NE MOŽETE OBRISATI KALKULACIJU, KALKULACIJA NEMA STAVAKA."), ml_string(3999, "KALKULACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        ' The confirmation defaults to No (Button2), so pressing Enter does not delete.
        If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(4038, "BRISANJE DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim comm As New SqlClient.SqlCommand("", myConnection)
        comm.Parameters.AddWithValue("@ID", CLng(nudIDKalk.Value))
        comm.Transaction = myConnection.BeginTransaction
        Try
            ' Every statement removes rows under the single key. Lines and side tables of each
            ' document are deleted before its header row, and the receipt is removed before the
            ' calculation.
            For Each upit As String In {"Delete from PrimkeS where IDGlave=@ID", "Delete from PrimkeT where ID=@ID", "Delete from PrimkeG where ID=@ID",
                                        "Delete from KalkulacijeS where ID=@ID", "Delete from KalkulacijeT where ID=@ID", "Delete from KalkulacijeG_Tecaj where ID=@ID", "Delete from KalkulacijeG where ID=@ID"}
                comm.CommandText = upit
                comm.ExecuteNonQuery()
            Next
            ' The commit happens only after all seven deletes succeed. Any failure rolls back, so
            ' the document stays whole and the form is left unchanged.
            comm.Transaction.Commit()
        Catch ex As Exception
            comm.Transaction.Rollback()
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4273, "GREŠKA PRI BRISANJU KALKULACIJE !"), ml_string(4274, "BRISANJE KALKULACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        ' Reloading for the current number shows that the document is gone, before the message
        ' confirms it.
        PrikaziPrimku()
        Poruka(ml_string(4271, "PRIMKA/KALKULACIJA USPJEŠNO OBRISANA !"))
        cboMT.Focus()
    End Sub

#End Region

End Class
