' Loads a calculation header into the form, clears the entry fields for a new document, and saves
' one line in receipt/calculation mode. PrikaziKalk reads KalkulacijeG by MT, year and number,
' fills the header controls, finds the receipt that shares the ID, and sets the edit buttons from
' the closed flag and the lock period. SpremiStavku2 checks the entry, then in one transaction
' creates the header when nudIDKalk is 0, inserts or updates the KalkulacijeS line keyed by ID and
' RB, and rewrites the per-country prices. Only after the commit does it call KreirajPrimku and
' refresh the list. The methods share nudIDKalk and nudIDPrimke, where 0 marks a document not yet
' saved.
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Partial Public Class frmKalkulacijaTrg
    Inherits XtraForm

    ''' <summary>
    ''' Loads the calculation header for MT, year and number and sets the buttons for a closed,
    ''' locked or new document. In receipt/calculation mode the receipt shares the calculation's
    ''' ID, so nudIDPrimke is that ID when such a receipt exists, and 0 otherwise.
    ''' </summary>
    Private Sub PrikaziKalk()
        ' An exception ends the load at the step where it was thrown, and controls set before that
        ' step keep their new values.
        Try
            Dim DT As DataTable
            DT = SelectResultPar("Select * from KalkulacijeG where MT=@p0 and Godina=@p1 and Broj=@p2", cboMT.SelectedValue, nudGodina.Value, nudBroj.Value)

            ' Only the first row is read, since MT, Godina and Broj are taken to identify one
            ' header.
            If DT.Rows.Count > 0 Then
                cboDobavljac.SelectedValue = DT.Rows(0)("Dobavljac")
                dtpDatum.Value = DT.Rows(0)("Datum")
                dtpVrijediOd.Value = DT.Rows(0)("VrijediOd")
                ' VrijediDo and DatumZaklj are assigned only when not null, so a null leaves the
                ' picker showing the value it already had.
                If Not IsDBNull(DT.Rows(0)("VrijediDo")) Then dtpVrijediDo.Value = DT.Rows(0)("VrijediDo")
                If Not IsDBNull(DT.Rows(0)("DatumZaklj")) Then dtpDatumZaklj.Value = DT.Rows(0)("DatumZaklj")
                nudGodina.Value = DT.Rows(0)("Godina")
                nudIDKalk.Value = DT.Rows(0)("ID")
                txtNapomena.Text = IIf(IsDBNull(DT.Rows(0)("Napomena")), "", DT.Rows(0)("Napomena"))
                ' Select * returns whatever columns the table has, so IznosRn is read only when
                ' that column exists.
                If DT.Columns.Contains("IznosRn") AndAlso Not IsDBNull(DT.Rows(0)("IznosRn")) Then nudIznosRacuna.Value = DT.Rows(0)("IznosRn")

                Dim DTPrimka As DataTable = SelectResultPar("Select ID, VrstaSkladista from PrimkeG where ID=@p0", nudIDKalk.Value)
                If DTPrimka.Rows.Count > 0 Then
                    nudIDPrimke.Value = DTPrimka.Rows(0)("ID")
                    ' Only "K" checks consignment. When no receipt is found, the checkbox is left
                    ' as it was.
                    chkKonsignacija.Checked = (DTPrimka.Rows(0)("VrstaSkladista") = "K")
                Else
                    nudIDPrimke.Value = 0
                End If

                LockPeriod = PostojiLock(DT.Rows(0)("Datum"), cboMT.SelectedValue)

                ' The closed flag sets the four buttons first. The lock check below can then only
                ' disable them.
                If DT.Rows(0)("Zakljuceno") = True Then
                    btnUpdateGlave.Enabled = False
                    btnSpremi.Enabled = False
                    btnZakljuci.Enabled = False
                    btnBrisi.Enabled = False
                Else
                    btnUpdateGlave.Enabled = True
                    btnSpremi.Enabled = True
                    btnZakljuci.Enabled = True
                    btnBrisi.Enabled = True
                End If

                ' A document in a locked period loses all four buttons even when it is still open.
                If LockPeriod = True Then
                    btnUpdateGlave.Enabled = False
                    btnSpremi.Enabled = False
                    btnZakljuci.Enabled = False
                    btnBrisi.Enabled = False
                End If
            Else
                ' Zero IDs mark a new document. SpremiStavku2 creates the header when nudIDKalk is
                ' 0.
                nudIDKalk.Value = 0
                nudIDPrimke.Value = 0
                btnUpdateGlave.Enabled = True
                btnSpremi.Enabled = True
                btnZakljuci.Enabled = True
                btnBrisi.Enabled = True

                ' MT, year, number and supplier keep their values, so a new document starts from
                ' the number the user picked.
                dtpDatum.Value = Date.Now
                dtpVrijediOd.Value = Date.Now
                dtpDatumZaklj.Value = Format(Convert.ToDateTime("1900-01-01 00:00:00.000"), "dd.MM.yyyy")
                txtNapomena.Clear()
                nudIznosRacuna.Value = 0
            End If

            DT = Nothing
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clears the item list and the entry fields for a new calculation. The header ID stays as it
    ''' is; PrikaziKalk sets it.
    ''' </summary>
    Private Sub Prazni()
        If TypeOf dgvKalkulacija.DataSource Is DataTable Then
            ' Clone copies the columns without the rows, so the grid keeps its layout but empties.
            ' A source that is not a DataTable is left untouched.
            dgvKalkulacija.DataSource = CType(dgvKalkulacija.DataSource, DataTable).Clone()
        End If
        ' RB becomes one past the rows the grid still shows, so after the clone it normally
        ' restarts at 1.
        nudRB.Value = dgvKalkulacija.RowCount + 1
        nudIDArtikla.Value = 0
        txtEAN.Text = ""
        lblNazivArtikla.Text = ""
        nudKolicina.Value = 0
        txtNapomena.Clear()
        nudIznosRacuna.Value = 0
        txtEAN.Enabled = True
        dgvKalkulacija.CurrentCell = Nothing
    End Sub

    ''' <summary>
    ''' Saves the line in receipt/calculation mode: the calculation line as SpremiStavku saves it
    ''' (with its header the first time, and the prices for the other countries), then the line of
    ''' the receipt that shares the calculation's ID (KreirajPrimku makes its header the first
    ''' time). A new document takes the next number free for both the calculations and the
    ''' receipts (PrikaziBrojDok2), since the receipt gets the same number.
    ''' </summary>
    Private Sub SpremiStavku2()
        If nudIDArtikla.Value = 0 Then
            Poruka(ml_string(3342, "ODABERITE ARTIKL"))
            txtEAN.Focus()
            Exit Sub
        End If

        ' The default 9 applies when the article is not found, so the check below then treats it
        ' as not type 1 and requires a non-zero invoice price.
        Dim intKalkVeza As Integer = 9
        Dim tblZaVezu As DataTable = SelectResultPar("Select Vrsta from Artikli where ID=@p0", nudIDArtikla.Value)
        If tblZaVezu IsNot Nothing AndAlso tblZaVezu.Rows.Count > 0 Then intKalkVeza = tblZaVezu.Rows(0)("Vrsta")
        If intKalkVeza <> 1 And nudFakturna.Value = 0 Then
            Poruka(ml_string(4266, "NEDOZVOLJENA VRIJEDNOST !"))
            nudFakturna.Select()
            Exit Sub
        End If
        ' The two pickers are compared as full date-time values, time of day included.
        If dtpVrijediDo.Value < dtpVrijediOd.Value Then
            XtraMessageBox.Show(ml_string(3998, "Datum Aktivna do ne smije biti manji od Aktivna od !"), ml_string(3999, "KALKULACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            dtpVrijediDo.Focus()
            Exit Sub
        End If

        ' The rates are read with the ID as it is before any header is created, so a new
        ' calculation looks up rows under ID 0.
        Dim dtDrzave As DataTable = SelectResultPar("SELECT IDDRZAVE, tecaj FROM KalkulacijeG_Tecaj WHERE id=@p0", nudIDKalk.Value)
        Dim cmd As New SqlCommand("", myConnection)
        ' Remembers whether the header is made here, so a failed save can reset the ID to 0.
        Dim blnNovaKalk As Boolean = (nudIDKalk.Value = 0)

        Try
            ' The header, the line and the country prices are committed or rolled back together.
            cmd.Transaction = myConnection.BeginTransaction()

            If nudIDKalk.Value = 0 Then
                ' nudSpremanje is True only while PrikaziBrojDok2 picks the number.
                nudSpremanje = True
                PrikaziBrojDok2()
                nudSpremanje = False

                ' ID = MT padded to 5 digits, the last two digits of the year, "1", then the
                ' number padded to 10. Example: MT 12, year 2024, number 37 gives "00012" & "24" &
                ' "1" & "0000000037", which is 122410000000037.
                Dim IDKalk As Long = CLng(cboMT.SelectedValue.ToString.PadLeft(5, "0") & Mid(nudGodina.Value, 3, 2).PadLeft(2, "0") & "1" & nudBroj.Value.ToString.PadLeft(10, "0"))
                ' IDENTITY_INSERT lets the computed ID go into the identity column, and it is
                ' switched off again in the same batch.
                cmd.CommandText = "SET IDENTITY_INSERT KalkulacijeG ON; INSERT INTO KalkulacijeG (ID, MT, Godina, Broj, Datum, Dobavljac, VrijediOd, Napomena, Zakljuceno, Storno, UserOrg, DatumOrg, VrijediDo) " & _
                                  "VALUES (@ID, @MT, @Godina, @Broj, @Datum, @Dobavljac, @VrijediOd, @Napomena, 0, 0, @UserOrg, @DatumOrg, @VrijediDo); SET IDENTITY_INSERT KalkulacijeG OFF"
                cmd.Parameters.AddWithValue("@ID", IDKalk)
                cmd.Parameters.AddWithValue("@MT", cboMT.SelectedValue)
                cmd.Parameters.AddWithValue("@Godina", nudGodina.Value)
                cmd.Parameters.AddWithValue("@Broj", nudBroj.Value)
                cmd.Parameters.AddWithValue("@Datum", dtpDatum.Value.Date)
                cmd.Parameters.AddWithValue("@Dobavljac", cboDobavljac.SelectedValue)
                cmd.Parameters.AddWithValue("@VrijediOd", dtpVrijediOd.Value.Date)
                cmd.Parameters.AddWithValue("@Napomena", txtNapomena.Text)
                cmd.Parameters.AddWithValue("@UserOrg", My.User.Name)
                cmd.Parameters.AddWithValue("@DatumOrg", Date.Now)
                cmd.Parameters.AddWithValue("@VrijediDo", dtpVrijediDo.Value.Date)
                cmd.ExecuteNonQuery()
                ' The line's parameters below add @ID again, so the collection has to start empty.
                cmd.Parameters.Clear()
                ' The catch puts the ID back to 0 if the transaction fails after this point.
                nudIDKalk.Value = IDKalk
            End If

            ' The line's columns and values, as SpremiStavku writes them.
            Dim Polja As New List(Of KeyValuePair(Of String, Object))
            ' Each pair gives both the column name and the parameter name. One list builds both
            ' the INSERT and the UPDATE, so a column added here goes into both.
            For Each p As Object() In New Object()() { _
                    New Object() {"IDArtikla", nudIDArtikla.Value}, New Object() {"ZadnjaCijena", nudZ_MPC.Value}, New Object() {"FakturnaCijena", nudFakturna.Value}, _
                    New Object() {"RbtOsnovni_P", nudRbtPosto.Value}, New Object() {"RbtOsnovni_KN", nudRabatOsnovni.Value}, _
                    New Object() {"RbtDodatni1_P", nudRbtPostoDod1.Value}, New Object() {"RbtDodatni1_KN", nudRabatDodatni1.Value}, _
                    New Object() {"RbtDodatni2_P", nudRbtPostoDod2.Value}, New Object() {"RbtDodatni2_KN", nudRabatDodatni2.Value}, _
                    New Object() {"RbtDodatni3_P", nudRbtPostoDod3.Value}, New Object() {"RbtDodatni3_KN", nudRabatDodatni3.Value}, _
                    New Object() {"RbtDodatni4_P", nudRbtPostoDod4.Value}, New Object() {"RbtDodatni4_KN", nudRabatDodatni4.Value}, _
                    New Object() {"RbtDodatni5_P", nudRbtPostoDod5.Value}, New Object() {"RbtDodatni5_KN", nudRabatDodatni5.Value}, _
                    New Object() {"UkupniRabat_P", nudRbtUkP.Value}, New Object() {"UkupniRabat_KN", nudRbtUk.Value}, New Object() {"RbtZbroj", IIf(chkRbtZbroj.Checked, 1, 0)}, _
                    New Object() {"NC", nudNC.Value}, New Object() {"Marza_P", nudMarzaPosto.Value}, New Object() {"Marza_KN", nudMarza.Value}, _
                    New Object() {"PDV_ID", nudPDVID.Value}, New Object() {"PDV_P", nudPDVPosto.Value}, New Object() {"PDV_KN", nudPorez.Value}, _
                    New Object() {"Ambalaza", nudAmbalaza.Value}, New Object() {"MPC", nudMPC.Value}, New Object() {"EAN", txtEAN.Text}, New Object() {"ZavisniTrosak", nudTrosak.Value}}
                Polja.Add(New KeyValuePair(Of String, Object)(CStr(p(0)), p(1)))
                cmd.Parameters.AddWithValue("@" & CStr(p(0)), p(1))
            Next
            cmd.Parameters.AddWithValue("@ID", nudIDKalk.Value)
            cmd.Parameters.AddWithValue("@RB", nudRB.Value)

            ' This count runs inside the transaction and decides whether the line at this RB is
            ' new or rewritten.
            cmd.CommandText = "Select count(*) from KalkulacijeS where ID=@ID and RB=@RB"
            If CInt(cmd.ExecuteScalar()) = 0 Then
                ' This yields, for example, "INSERT INTO KalkulacijeS (ID, RB, IDArtikla,
                ' ZadnjaCijena, …) VALUES (@ID, @RB, @IDArtikla, @ZadnjaCijena, …)".
                cmd.CommandText = "INSERT INTO KalkulacijeS (ID, RB, " & String.Join(", ", Polja.Select(Function(x) x.Key)) & ") VALUES (@ID, @RB, " & String.Join(", ", Polja.Select(Function(x) "@" & x.Key)) & ")"
            Else
                cmd.CommandText = "UPDATE KalkulacijeS SET " & String.Join(", ", Polja.Select(Function(x) x.Key & "=@" & x.Key)) & " WHERE ID=@ID AND RB=@RB"
            End If
            cmd.ExecuteNonQuery()

            ' When the option is on and the calculation has rates, the line's country rows are
            ' deleted and one row is written per rate. @IDArtikla is reused from the line's
            ' parameters.
            If mAzurirajMaticneDrugeDrzave And dtDrzave IsNot Nothing AndAlso dtDrzave.Rows.Count > 0 Then
                cmd.CommandText = "delete from KalkulacijeS_Drzave where id=@ID and rb=@RB"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "INSERT into KalkulacijeS_Drzave (ID, RB, IDARTIKLA, IDDRZAVE, MPC) values (@ID, @RB, @IDArtikla, @IDDrzave, @MPCDrzave)"
                cmd.Parameters.Add("@IDDrzave", SqlDbType.Int)
                cmd.Parameters.Add("@MPCDrzave", SqlDbType.Decimal)
                For Each drz As DataRow In dtDrzave.Rows
                    cmd.Parameters("@IDDrzave").Value = drz("IDDrzave")
                    ' The country price is MPC divided by that country's rate, for example 75 /
                    ' 7.5 = 10. A rate of 0 throws, which rolls back the whole save.
                    cmd.Parameters("@MPCDrzave").Value = nudMPC.Value / drz("tecaj")
                    cmd.ExecuteNonQuery()
                Next
            End If

            cmd.Transaction.Commit()
        Catch ex As Exception
            If cmd.Transaction IsNot Nothing Then cmd.Transaction.Rollback()
            ' nudBroj keeps the number PrikaziBrojDok2 chose, and a new header is attempted again
            ' on the next save.
            If blnNovaKalk Then nudIDKalk.Value = 0
            XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbCrLf & ex.Message, ml_string(4267, "SPREMANJE KALKULACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        ' The receipt is written after the commit, outside the transaction, so the calculation
        ' line is already stored by then.
        KreirajPrimku(CLng(nudIDKalk.Value))

        ' Reloads the lines and readies the fields for the next line, with the cursor in EAN.
        PrikaziStavke2()
        NovaStavka()
        txtEAN.Select()
    End Sub

End Class
