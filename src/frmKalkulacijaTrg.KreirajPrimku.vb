' Saves the current calculation line as a receipt header in PrimkeG and a line in PrimkeS, reloads
' the calculation's lines into the grid, and recomputes tax and margin when the retail price
' changes. KreirajPrimku creates the header with an explicit ID when nudIDPrimke is 0 and writes
' that ID back into nudIDPrimke. It then inserts or updates the PrimkeS row keyed by that header
' ID and nudRB. KreirajPrimkuTroskovi creates only the header. PrikaziStavke fills dgvKalkulacija
' and sets nudRB to the next free line number, and every method shares the open connection
' myConnection.
Imports System.Data.SqlClient


Partial Public Class frmKalkulacijaTrg
    Inherits DevExpress.XtraEditors.XtraForm


#Region " Metode "

    ''' <summary>
    ''' IDPrimke is used only when nudIDPrimke is 0, meaning no header exists yet. Otherwise the
    ''' existing header ID in nudIDPrimke is used and the argument is ignored.
    ''' </summary>
    Private Sub KreirajPrimku(ByVal IDPrimke As Long)

        Dim strSQL As String = ""
        ' One command object runs every statement in this method, so parameters added for the
        ' header stay attached when the line statement runs on the same command.
        Dim objCommand As New SqlCommand(strSQL, myConnection)
        Dim tablaPrimka As New DataTable
        Dim tablaPrimkaS As New DataTable

        ' The catch block uses this value to restore nudIDPrimke. If the header insert succeeds
        ' and sets nudIDPrimke to IDPrimke but the line insert then fails, the rollback removes
        ' the header and nudIDPrimke goes back to 0, so the next save creates the header again.
        Dim staroIDPrimke As Decimal = nudIDPrimke.Value

        Try
            If nudIDPrimke.Value = 0 Then
                ' IDENTITY_INSERT is switched on only for this batch so the explicit ID is
                ' accepted. VrstaSkladista is 'K' when chkKonsignacija is checked and 'T'
                ' otherwise, and Zakljuceno, Storno, ExportZaklj and ExportStorno start at 0.
                strSQL = "SET IDENTITY_INSERT PrimkeG ON ; INSERT INTO PrimkeG (ID, MT, Godina, BrojPrimke, Datum, PartnerID, Otpremnica, Zakljuceno, Storno, " _
                       & "VrstaSkladista, UserOrg, DatumOrg, Z, ExportZaklj, ExportStorno) " _
                       & " VALUES (" & IDPrimke & "," & cboMT.SelectedValue & "," & nudGodina.Value & "," _
                       & nudBroj.Value & ",'" & Format(dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") & "'," & cboDobavljac.SelectedValue _
                       & ",@Otpremnica,0,0,'" & IIf(chkKonsignacija.Checked, "K", "T") & "'," _
                       & "@UserOrg,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & ZBO_Z(cboMT.SelectedValue) _
                       & ",0,0); SET IDENTITY_INSERT PrimkeG OFF"
                objCommand.Parameters.AddWithValue("@Otpremnica", txtNapomena.Text)
                objCommand.Parameters.AddWithValue("@UserOrg", My.User.Name)
                ' The transaction starts before the header insert, so the commit or rollback at
                ' the end covers both the header and its first line.
                Dim objTrans As SqlTransaction = myConnection.BeginTransaction()
                objCommand.Transaction = objTrans
                objCommand.CommandText = strSQL
                objCommand.ExecuteNonQuery()

                ' This must be set before the line statement is built, because that statement
                ' takes IDGlave from nudIDPrimke.
                nudIDPrimke.Value = IDPrimke

                ' Each decimal becomes text in the current culture, and Replace turns a decimal
                ' comma into a dot so SQL reads it as a number, e.g. 12,5 is sent as 12.5.
                strSQL = "INSERT INTO PrimkeS (IDGlave, BrStavke, IDArtikla, Kolicina, NC, FakturnaCijena, Rabat, RabatIznos, Marza, " _
                       & "MarzaIznos, PDVID, PDVStopa, PDVIznos, Ambalaza, MPC, EAN,UnesenaKolicina, UdioJMJ) " _
                       & "VALUES (" & nudIDPrimke.Value & "," & nudRB.Value & "," & nudIDArtikla.Value & "," & Replace(nudKolicina.Value, ",", ".") _
                       & "," & Replace(nudNC.Value, ",", ".") & "," & Replace(nudFakturna.Value, ",", ".") & "," _
                       & Replace(nudRbtUkP.Value, ",", ".") & "," & Replace(nudRbtUk.Value, ",", ".") & "," _
                       & Replace(nudMarzaPosto.Value, ",", ".") & "," & Replace(nudMarza.Value, ",", ".") & "," _
                       & nudPDVID.Value & "," & Replace(nudPDVPosto.Value, ",", ".") & "," & Replace(nudPorez.Value, ",", ".") _
                       & "," & Replace(nudAmbalaza.Value, ",", ".") & "," & Replace(nudMPC.Value, ",", ".") & ",@EAN" _
                       & "," & Replace(nudUnesenaKolicina.Value, ",", ".") & "," & Replace(nudUdioJMJ.Value, ",", ".") & ")"
                objCommand.Parameters.AddWithValue("@EAN", txtEAN.Text)

                objCommand.CommandText = strSQL
                objCommand.ExecuteNonQuery()

            Else
                ' A line already stored for this header and line number decides between insert and
                ' update. This lookup runs before any transaction is begun.
                tablaPrimkaS = modSmartOffice.SelectResult("Select * from PrimkeS where IDGlave=" & nudIDPrimke.Value & " and BrStavke=" & nudRB.Value, Nothing, True)

                ' With no matching row, a new line is inserted with the same column list as on the
                ' new-header path.
                If tablaPrimkaS.Rows.Count = 0 Then
                    strSQL = "INSERT INTO PrimkeS (IDGlave, BrStavke, IDArtikla, Kolicina, NC, FakturnaCijena, Rabat, RabatIznos, Marza, " _
                           & "MarzaIznos, PDVID, PDVStopa, PDVIznos, Ambalaza, MPC, EAN,UnesenaKolicina, UdioJMJ) " _
                           & "VALUES (" & nudIDPrimke.Value & "," & nudRB.Value & "," & nudIDArtikla.Value & "," & Replace(nudKolicina.Value, ",", ".") _
                           & "," & Replace(nudNC.Value, ",", ".") & "," & Replace(nudFakturna.Value, ",", ".") & "," _
                           & Replace(nudRbtUkP.Value, ",", ".") & "," & Replace(nudRbtUk.Value, ",", ".") & "," _
                           & Replace(nudMarzaPosto.Value, ",", ".") & "," & Replace(nudMarza.Value, ",", ".") & "," _
                           & nudPDVID.Value & "," & Replace(nudPDVPosto.Value, ",", ".") & "," & Replace(nudPorez.Value, ",", ".") _
                           & "," & Replace(nudAmbalaza.Value, ",", ".") & "," & Replace(nudMPC.Value, ",", ".") & ",@EAN" _
                           & "," & Replace(nudUnesenaKolicina.Value, ",", ".") & "," & Replace(nudUdioJMJ.Value, ",", ".") & ")"

                Else
                    ' Only the amount, price, tax and EAN columns change, while IDGlave, BrStavke
                    ' and IDArtikla keep their stored values.
                    strSQL = "UPDATE PrimkeS SET Kolicina = " & Replace(nudKolicina.Value, ",", ".") _
                           & ",NC = " & Replace(nudNC.Value, ",", ".") _
                           & ",FakturnaCijena = " & Replace(nudFakturna.Value, ",", ".") _
                           & ",Rabat = " & Replace(nudRbtUkP.Value, ",", ".") & ",RabatIznos = " & Replace(nudRbtUk.Value, ",", ".") _
                           & ",Marza = " & Replace(nudMarzaPosto.Value, ",", ".") & ",MarzaIznos = " & Replace(nudMarza.Value, ",", ".") _
                           & ",PDVID = " & nudPDVID.Value & ",PDVStopa = " & Replace(nudPDVPosto.Value, ",", ".") _
                           & ",PDVIznos = " & Replace(nudPorez.Value, ",", ".") & ",Ambalaza = " & Replace(nudAmbalaza.Value, ",", ".") _
                           & ",MPC = " & Replace(nudMPC.Value, ",", ".") & ",EAN =@EAN" _
                           & ",UnesenaKolicina=" & Replace(nudUnesenaKolicina.Value, ",", ".") _
                           & ",UdioJMJ=" & Replace(nudUdioJMJ.Value, ",", ".") _
                           & "WHERE IDGlave = " & nudIDPrimke.Value _
                           & " AND BrStavke = " & nudRB.Value

                End If
                ' @EAN is added once here because both the insert and the update text refer to it.
                objCommand.Parameters.AddWithValue("@EAN", txtEAN.Text)

                Dim objTrans As SqlTransaction = myConnection.BeginTransaction()
                objCommand.Transaction = objTrans
                objCommand.CommandText = strSQL
                objCommand.ExecuteNonQuery()
            End If

            ' Both branches attach a transaction to the command before reaching this commit.
            objCommand.Transaction.Commit()
        Catch ex As Exception
            ' Transaction is still Nothing when the error happens before BeginTransaction, for
            ' example inside SelectResult, so rollback is attempted only when one was attached.
            If objCommand.Transaction IsNot Nothing Then objCommand.Transaction.Rollback()
            nudIDPrimke.Value = staroIDPrimke
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbNewLine & ex.Message, MLString.ml_string(4082, "SPREMANJE PRIMKE"), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' Creates only the header, with the same statement as KreirajPrimku, and does nothing when
    ''' nudIDPrimke is already nonzero. No transaction is used, so the insert stands on its own, and
    ''' on error only a message is shown.
    ''' </summary>
    Private Sub KreirajPrimkuTroskovi(ByVal IDPrimke As Long)

        Dim strSQL As String = ""
        Dim objCommand As New SqlCommand(strSQL, myConnection)
        Dim tablaPrimka As New DataTable
        Dim tablaPrimkaS As New DataTable

        Try
            If nudIDPrimke.Value = 0 Then
                strSQL = "SET IDENTITY_INSERT PrimkeG ON ; INSERT INTO PrimkeG " _
                         & "(ID, MT, Godina, BrojPrimke, Datum, PartnerID, Otpremnica, Zakljuceno, Storno, " _
                         & "VrstaSkladista, UserOrg, DatumOrg, Z, ExportZaklj, ExportStorno) " _
                         & " VALUES (" & IDPrimke & "," & cboMT.SelectedValue & "," & nudGodina.Value & "," _
                         & nudBroj.Value & ",'" & Format(dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") & "'," & cboDobavljac.SelectedValue _
                         & ",@Otpremnica,0,0,'" & IIf(chkKonsignacija.Checked, "K", "T") & "'," _
                         & "@UserOrg,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & ZBO_Z(cboMT.SelectedValue) _
                         & ",0,0); SET IDENTITY_INSERT PrimkeG OFF"
                objCommand.Parameters.AddWithValue("@Otpremnica", txtNapomena.Text)
                objCommand.Parameters.AddWithValue("@UserOrg", My.User.Name)

                objCommand.CommandText = strSQL
                objCommand.ExecuteNonQuery()

                ' Later saves see a nonzero nudIDPrimke and reuse this header instead of inserting
                ' another.
                nudIDPrimke.Value = IDPrimke

            End If

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbNewLine & ex.Message, MLString.ml_string(4082, "SPREMANJE PRIMKE"), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    Private Sub PrikaziStavke()
        Try
            Dim Tablica As DataTable
            ' Lines of KalkulacijeS for nudIDKalk come back joined to their article and ordered by
            ' RB. The name gets the code appended when Sifra is not empty, e.g. Naziv 'Mlijeko'
            ' with Sifra '123' shows as 'Mlijeko( 123 )'.
            Tablica = SelectResult(" SELECT KalkulacijeS.ID, KalkulacijeS.RB, KalkulacijeS.IDArtikla, case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, KalkulacijeS.ZadnjaCijena, " _
                                 & "KalkulacijeS.FakturnaCijena, KalkulacijeS.RbtZbroj,  KalkulacijeS.RbtOsnovni_P, KalkulacijeS.RbtOsnovni_KN, KalkulacijeS.RbtDodatni1_P, " _
                                 & " KalkulacijeS.RbtDodatni1_KN, KalkulacijeS.RbtDodatni2_P,  KalkulacijeS.RbtDodatni2_KN, KalkulacijeS.RbtDodatni3_P, KalkulacijeS.RbtDodatni3_KN, " _
                                 & " KalkulacijeS.RbtDodatni4_P, KalkulacijeS.RbtDodatni4_KN,  KalkulacijeS.RbtDodatni5_P, KalkulacijeS.RbtDodatni5_KN, KalkulacijeS.UkupniRabat_P, " _
                                 & " KalkulacijeS.UkupniRabat_KN, KalkulacijeS.NC,  KalkulacijeS.Marza_P, KalkulacijeS.Marza_KN, KalkulacijeS.PDV_P, KalkulacijeS.PDV_KN, " _
                                 & " KalkulacijeS.Ambalaza, KalkulacijeS.MPC, KalkulacijeS.EAN, KalkulacijeS.ZavisniTrosak " _
                                 & " FROM Artikli INNER JOIN " _
                                 & " KalkulacijeS ON Artikli.ID = KalkulacijeS.IDArtikla " _
                                 & " WHERE KalkulacijeS.ID = " & nudIDKalk.Value _
                                 & " ORDER BY KalkulacijeS.RB ", Nothing, True)
            dgvKalkulacija.DataSource = Tablica

            dgvKalkulacija.Columns("Kolicina").Visible = False

            If dgvKalkulacija.RowCount > 0 Then
                ' Rows are ordered by RB, so the last row holds the highest number and the next
                ' line gets that plus one, e.g. RB values 1, 2, 5 give 6. An empty grid gives 1.
                nudRB.Value = dgvKalkulacija.Rows(dgvKalkulacija.RowCount - 1).Cells("RB").Value + 1
            Else
                nudRB.Value = dgvKalkulacija.RowCount + 1
            End If

            ' Clearing the current cell leaves no row selected, and the grid scrolls to the newest
            ' line only when there is more than one row.
            dgvKalkulacija.CurrentCell = Nothing
            If dgvKalkulacija.RowCount > 1 Then
                dgvKalkulacija.FirstDisplayedScrollingRowIndex = dgvKalkulacija.RowCount - 1
            End If
        Catch ex As Exception
            ' Any failure while loading or binding shows one fixed message without the exception
            ' text.
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4269, "Greška pri prikazu stavaka kalkulacija"), MLString.ml_string(1037, "Kalkulacija"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


#End Region

#Region "Kalkulacije"

    ' *****************************************************
    ' *   Updejtirani MPC, NC, Marža, PDV, Porez
    ' *****************************************************
    Private Sub nudMPC_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudMPC.LostFocus
        Try

            ' The tax is the part of MPC minus packaging above the net amount, which is that
            ' amount divided by 1 plus the rate. For example, MPC 110, Ambalaza 10 and PDV 25%
            ' give 100 - 100 / 1.25 = 20.
            nudPorez.Value = nudMPC.Value - nudAmbalaza.Value - (nudMPC.Value - nudAmbalaza.Value) / (1 + nudPDVPosto.Value / 100)
            ' Continuing that example with NC 60, the margin is 110 - 10 - 20 - 60 = 20, which
            ' makes MarzaPosto 33.33.
            nudMarza.Value = nudMPC.Value - nudAmbalaza.Value - nudPorez.Value - nudNC.Value
            ' With NC 80 the margin is 125 - 0 - 25 - 80 = 20, which gives 25%. When NC is 0 the
            ' percentage cannot be computed and MarzaPosto is set to 0.
            If nudNC.Value <> 0 Then
                nudMarzaPosto.Value = nudMarza.Value / nudNC.Value * 100
            Else
                nudMarzaPosto.Value = 0
            End If
            ' The total is the retail price times the quantity, e.g. 110 x 3 = 330. Errors are
            ' swallowed, so a value outside a control's allowed range stops the update and leaves
            ' the remaining fields unchanged.
            nudUkupniIznos.Value = nudMPC.Value * nudKolicina.Value

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Repeats the LostFocus calculation so tax, margin and total follow each change to MPC,
    ''' including changes made from code, not only when focus leaves the field.
    ''' </summary>
    Private Sub nudMPC_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudMPC.ValueChanged
        Try

            nudPorez.Value = nudMPC.Value - nudAmbalaza.Value - (nudMPC.Value - nudAmbalaza.Value) / (1 + nudPDVPosto.Value / 100)
            nudMarza.Value = nudMPC.Value - nudAmbalaza.Value - nudPorez.Value - nudNC.Value
            ' The same zero guard as on focus loss sets the percentage to 0 when NC is 0.
            If nudNC.Value <> 0 Then
                nudMarzaPosto.Value = nudMarza.Value / nudNC.Value * 100
            Else
                nudMarzaPosto.Value = 0
            End If
            nudUkupniIznos.Value = nudMPC.Value * nudKolicina.Value

        Catch ex As Exception

        End Try
    End Sub

#End Region

End Class
