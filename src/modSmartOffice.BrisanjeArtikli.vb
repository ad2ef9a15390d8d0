' Deletes one article after the user confirms, but only when no sales, menu, receipt, history or
' stock document still refers to it. A chain of lookups runs first, and any hit jumps to the kf
' label with Provjeri False. Norm references ask the user whether to go on, and a calculation
' reference skips the price list checks. If Provjeri is still True, every dependent row and the
' article itself are deleted in one transaction on the shared myConnection, and any error rolls
' that transaction back. The result is True whenever an outcome was shown to the user, and False
' on an exception or when the confirmation is declined.
Imports System.Data.SqlServerCe
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports Microsoft.VisualBasic
Imports SmartOffice.LanguageModul
Imports SmartOffice.modPostavke
Imports SmartOffice.modUtility
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Text.RegularExpressions
Imports System.Linq
Imports System.Data.SqlClient
Imports System.Resources
Imports Microsoft.Win32
Imports System.ServiceProcess
Imports SmartSRVConector
Imports DevExpress.XtraEditors
Imports SmartOffice.ServiceEX
Imports SmartOffice.modRegistracija
Imports SmartOffice.OrdermanJazSrvEx
Imports SmartOffice.SmartOfficeSRV

Partial Module modSmartOffice

#Region "Brisi artikle"

    Public Function BrisanjeArtikli(ByVal mIDArtikla As Int64) As Boolean
        Dim odgovor As DialogResult
        ' An id of 0 is an article that was never saved. The whole single-line If, including the
        ' Return True, applies only in that case, so the user sees a notice and the result is True
        ' without any confirmation prompt.
        If mIDArtikla = 0 Then DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(6274, "BRISATI MOŽETE ARTIKL KOJI JE UNEŠEN U SUSTAV!"), ml_string(6275, "BRISANJE ARTIKLA"), MessageBoxButtons.OK, MessageBoxIcon.Information) : Return True : Exit Function
        odgovor = DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3639, "JESTE LI SIGURNI?"), ml_string(6275, "BRISANJE ARTIKLA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        ' Any answer other than No proceeds. Declining skips the whole block and reaches End
        ' Function without a Return, so the function yields the Boolean default, False.
        If odgovor <> Windows.Forms.DialogResult.No Then
            Dim query As String = ""
            Dim cmd As New SqlClient.SqlCommand("", myConnection)
            Dim myTrans As SqlClient.SqlTransaction = Nothing
            ' A timeout of 0 makes every command on cmd wait without limit, which matters for the
            ' long chain of deletes below.
            cmd.CommandTimeout = 0
            ' Provjeri starts True and means "deletion allowed". Each blocking check sets it False
            ' before jumping to kf. The Catch block also reads it to decide whether a rollback is
            ' possible.
            Dim Provjeri As Boolean = True
            Dim result As DataTable = Nothing

            Try

#Region "Meniji i racuni"
                ' Every check groups on the searched column, so the query returns at most one row.
                ' A non-zero Rows.Count therefore means "at least one reference exists". The id is
                ' an Int64, so concatenating it yields only a plain number in the SQL text.
                result = SelectResult("Select IDArtikla from MPRStavke where IDArtikla=" & mIDArtikla & " group by IDArtikla", Nothing, True)
                If result.Rows.Count > 0 Then Provjeri = False : GoTo kf
                result = SelectResult("Select IDArtikla from MPRMenu where IDArtikla=" & mIDArtikla & " group by IDArtikla", Nothing, True)
                If result.Rows.Count > 0 Then Provjeri = False : GoTo kf
                result = SelectResult("Select IDArtikla from MPRIdent where IDArtikla=" & mIDArtikla & " group by IDArtikla", Nothing, True)
                If result.Rows.Count > 0 Then Provjeri = False : GoTo kf
                ' Norm tables are searched by IDSastojka, which catches the article being used as
                ' an ingredient rather than as the sold item.
                result = SelectResult("Select IDSastojka from MPRNorm where IDSastojka=" & mIDArtikla & " group by IDSastojka", Nothing, True)
                If result.Rows.Count > 0 Then Provjeri = False : GoTo kf
                result = SelectResult("Select IDArtikla from RacuniS where IDArtikla=" & mIDArtikla & " group by IDArtikla", Nothing, True)
                If result.Rows.Count > 0 Then Provjeri = False : GoTo kf
                result = SelectResult("Select IDArtikla from RacuniMenu where IDArtikla=" & mIDArtikla & " group by IDArtikla", Nothing, True)
                If result.Rows.Count > 0 Then Provjeri = False : GoTo kf
                result = SelectResult("Select IDArtikla from RacuniIdent where IDArtikla=" & mIDArtikla & " group by IDArtikla", Nothing, True)
                If result.Rows.Count > 0 Then Provjeri = False : GoTo kf
                result = SelectResult("Select IDSastojka from RacuniN where IDSastojka=" & mIDArtikla & " group by IDSastojka", Nothing, True)
                If result.Rows.Count > 0 Then Provjeri = False : GoTo kf

                ' The H_ tables get the same treatment: any stavke or menu row, or any norm use as
                ' an ingredient, blocks deletion.
                result = SelectResult("Select IDArtikla from H_Stavke where IDArtikla=" & mIDArtikla & " group by IDArtikla", Nothing, True)
                If result.Rows.Count > 0 Then Provjeri = False : GoTo kf
                result = SelectResult("Select IDArtikla from H_Menu where IDArtikla=" & mIDArtikla & " group by IDArtikla", Nothing, True)
                If result.Rows.Count > 0 Then Provjeri = False : GoTo kf
                result = SelectResult("Select IDSastojka from H_Norm where IDSastojka=" & mIDArtikla & " group by IDSastojka", Nothing, True)
                If result.Rows.Count > 0 Then Provjeri = False : GoTo kf
#End Region

#Region "Docs"
                ' The document tables follow. OtpisS is checked twice, once by IDArtikla and once
                ' by IDProdArtikla, so the article is blocked whether it appears as the
                ' written-off item or in the IDProdArtikla column.
                result = SelectResult("Select IDArtikla from PrimkeS where IDArtikla=" & mIDArtikla & " group by IDArtikla", Nothing, True)
                If result.Rows.Count > 0 Then Provjeri = False : GoTo kf
                result = SelectResult("Select IDArtikla from OtpisS where IDArtikla=" & mIDArtikla & " group by IDArtikla", Nothing, True)
                If result.Rows.Count > 0 Then Provjeri = False : GoTo kf
                result = SelectResult("Select IDProdArtikla from OtpisS where IDProdArtikla=" & mIDArtikla & " group by IDProdArtikla", Nothing, True)
                If result.Rows.Count > 0 Then Provjeri = False : GoTo kf
                result = SelectResult("Select IDArtikla from PovratS where IDArtikla=" & mIDArtikla & " group by IDArtikla", Nothing, True)
                If result.Rows.Count > 0 Then Provjeri = False : GoTo kf
                result = SelectResult("Select IDArtikla from MedjusklS where IDArtikla=" & mIDArtikla & " group by IDArtikla", Nothing, True)
                If result.Rows.Count > 0 Then Provjeri = False : GoTo kf
                result = SelectResult("Select IDArtikla from PonudaS where IDArtikla=" & mIDArtikla & " group by IDArtikla", Nothing, True)
                If result.Rows.Count > 0 Then Provjeri = False : GoTo kf
                result = SelectResult("Select IDArtikla from ProizvodnjaS where IDArtikla=" & mIDArtikla & " group by IDArtikla", Nothing, True)
                If result.Rows.Count > 0 Then Provjeri = False : GoTo kf
                result = SelectResult("Select IDSastojka from ProizvodnjaN where IDSastojka=" & mIDArtikla & " group by IDSastojka", Nothing, True)
                If result.Rows.Count > 0 Then Provjeri = False : GoTo kf
                result = SelectResult("Select IDArtikla from VPRStavke where IDArtikla=" & mIDArtikla & " group by IDArtikla", Nothing, True)
                If result.Rows.Count > 0 Then Provjeri = False : GoTo kf
#End Region

#Region "Norm"
                ' This looks for the article as an ingredient in norms whose NormG header has
                ' vrsta 'U'. It does not block outright; the user decides. Yes continues to the
                ' 'P' check, while No sets Provjeri False, and kf then shows the same "had
                ' turnover" refusal used for the other checks.
                result = SelectResult("Select IDSastojka from NormS where IDSastojka=" & mIDArtikla & " and IdNorm in (Select IdNorm from NormG where vrsta='U') group by IDSastojka", Nothing, True)
                If result.Rows.Count > 0 Then
                    Dim answer = DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(6276, "ARTIKL SE NALAZI U NORMATIVU PRODAJNIH ARTIKALA") & vbNewLine & vbNewLine & ml_string(6277, "ŽELITE LI BRISATI ARTIKL?"), ml_string(3618, "BRISANJE ARTIKALA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If answer = Windows.Forms.DialogResult.Yes Then Provjeri = True : GoTo da
                    Provjeri = False : GoTo kf
                End If
da:
                ' This is the same prompt for norms of vrsta 'P'. It runs whether or not the 'U'
                ' check found rows, so one article can trigger both prompts in turn.
                result = SelectResult("Select IDSastojka from NormS where IDSastojka=" & mIDArtikla & " and IdNorm in (Select IdNorm from NormG where vrsta='P') group by IDSastojka", Nothing, True)
                If result.Rows.Count > 0 Then
                    Dim answer = DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(6278, "ARTIKL SE NALAZI U NORMATIVU PROIZVODNIH ARTIKALA") & vbNewLine & vbNewLine & ml_string(6277, "ŽELITE LI BRISATI ARTIKL?"), ml_string(3618, "BRISANJE ARTIKALA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If answer = Windows.Forms.DialogResult.Yes Then Provjeri = True : GoTo da1
                    Provjeri = False : GoTo kf
                End If
da1:
#End Region

#Region "Kalkulacije"
                ' A calculation line does not block deletion. It jumps straight to daa1 with
                ' Provjeri True and skips both price list checks. For example, an article present
                ' in KalkulacijeS and also in Cjenik is still deleted, and its calculation lines
                ' are removed further down.
                result = SelectResult("Select IDArtikla from KalkulacijeS where IDArtikla=" & mIDArtikla & " group by IDArtikla", Nothing, True)
                If result.Rows.Count > 0 Then Provjeri = True : GoTo daa1
#End Region

#Region "Cjenik"
                ' Each distinct MT/Kasa/price combination in the prepared price list becomes one
                ' line of the message. The grouping includes MPC1 to MPC5, so the same MT and Kasa
                ' pair is listed more than once if its prices differ between rows.
                result = SelectResult("Select MT, Kasa, MPC1, MPC2, MPC3, MPC4, MPC5 from CjenikPriprema where IDArtikla=" & mIDArtikla & " group by MT, Kasa, MPC1, MPC2, MPC3, MPC4, MPC5 order by MT,Kasa", Nothing, True)
                If result.Rows.Count > 0 Then
                    Dim stPoruka As String = ""
                    For ii As Int32 = 0 To result.Rows.Count - 1
                        stPoruka &= "MT: " & result.Rows(ii)("MT") & vbTab & "Kasa: " & result.Rows(ii)("Kasa") & vbNewLine
                    Next
                    XtraMessageBox.Show(ml_string(6279, "Artikl se nalazi u cjeniku priprema !") & vbNewLine & vbNewLine & stPoruka, ml_string(3412, "BRISANJE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Provjeri = False
                    GoTo kf
                End If

                ' Presence in the live price list blocks deletion in the same way. Only when this
                ' query is empty does the flow reach the delete block with Provjeri still True.
                result = SelectResult("Select MT, Kasa, MPC1, MPC2, MPC3, MPC4, MPC5 from Cjenik where IDArtikla=" & mIDArtikla & " group by MT, Kasa, MPC1, MPC2, MPC3, MPC4, MPC5 order by MT,Kasa", Nothing, True)
                If result.Rows.Count > 0 Then
                    Dim stPoruka As String = ""
                    For ii As Int32 = 0 To result.Rows.Count - 1
                        stPoruka &= ml_string(3667, "MT: ") & result.Rows(ii)("MT") & vbTab & ml_string(3631, "Kasa: ") & result.Rows(ii)("Kasa") & vbNewLine
                    Next
                    XtraMessageBox.Show(ml_string(6280, "Artikl se nalazi u cjeniku !") & vbNewLine & vbNewLine & stPoruka, ml_string(3412, "BRISANJE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Provjeri = False
                    GoTo kf
                Else
                    GoTo daa1
                End If
#End Region
daa1:
' Both labels mark the same point. Every path through the checks arrives here, and Provjeri alone
' decides between deleting and refusing.
kf:
                If Provjeri = True Then
                    Dim dtArtikliEAN As New DataTable
                    ' The EAN codes are read before the transaction and before the EAN rows are
                    ' deleted. This keeps their values available for clearing matching EANZbirni
                    ' rows inside the transaction.
                    dtArtikliEAN = SelectResult("Select EAN from EAN where IDArtikla = " & mIDArtikla, Nothing, True)
                    Dim dtKalkulacije As New DataTable
                    ' The (ID, RB) pairs of every calculation line holding the article are
                    ' captured up front. The renumbering loop near the end needs them after other
                    ' rows have changed.
                    dtKalkulacije = SelectResult("Select ID, RB from KalkulacijeS where IDArtikla=" & mIDArtikla & " group by ID, RB", Nothing, True)
                    ' From here on, every statement runs through cmd bound to myTrans. Either all
                    ' of the deletes commit together or the Catch block rolls them all back.
                    myTrans = myConnection.BeginTransaction
                    cmd.Transaction = myTrans
                    query = "DELETE FROM Artikli_Pretvorba where IDArtikla=" & mIDArtikla
                    cmd.CommandText = query : cmd.ExecuteNonQuery()
                    query = "DELETE FROM Artikli_Identifikatori where IDArtikla=" & mIDArtikla
                    cmd.CommandText = query : cmd.ExecuteNonQuery()
                    query = "DELETE FROM Artikli_Dodatno where IDArtikla=" & mIDArtikla
                    cmd.CommandText = query : cmd.ExecuteNonQuery()
                    query = "DELETE FROM Artikli_Dobavljaci where IDArtikla=" & mIDArtikla
                    cmd.CommandText = query : cmd.ExecuteNonQuery()
                    query = "DELETE FROM Artikli_Akcija where IDArtikla=" & mIDArtikla
                    cmd.CommandText = query : cmd.ExecuteNonQuery()

                    ' Each EAN is passed as a parameter rather than concatenated. The collection
                    ' is cleared before and after each call, so the later plain-text commands on
                    ' the same cmd carry no leftover parameters.
                    If IsNothing(dtArtikliEAN) = False Then
                        For i2 As Int32 = 0 To dtArtikliEAN.Rows.Count - 1
                            query = " DELETE from EANZbirni where EAN = @EAN"
                            cmd.CommandText = query
                            cmd.Parameters.Clear()
                            cmd.Parameters.AddWithValue("@EAN", dtArtikliEAN.Rows(i2)("EAN"))
                            cmd.ExecuteNonQuery()
                            cmd.Parameters.Clear()
                        Next
                    End If

                    query = "DELETE FROM EAN where IDArtikla=" & mIDArtikla
                    cmd.CommandText = query : cmd.ExecuteNonQuery()
                    query = "DELETE FROM Artikli where ID=" & mIDArtikla
                    cmd.CommandText = query : cmd.ExecuteNonQuery()
                    query = "DELETE FROM CjenikLoyality where IDArtikla=" & mIDArtikla
                    cmd.CommandText = query : cmd.ExecuteNonQuery()
                    query = "DELETE FROM DnevnaPonuda where IDArtikla=" & mIDArtikla
                    cmd.CommandText = query : cmd.ExecuteNonQuery()
                    query = "DELETE FROM Favoriti where IDArtikla=" & mIDArtikla
                    cmd.CommandText = query : cmd.ExecuteNonQuery()
                    query = "DELETE FROM HHStavke where IDArtikla=" & mIDArtikla
                    cmd.CommandText = query : cmd.ExecuteNonQuery()
                    query = "DELETE FROM MenuDesigner where IDArtikla=" & mIDArtikla
                    cmd.CommandText = query : cmd.ExecuteNonQuery()
                    ' Two separate deletes handle norms. The first removes the norm lines of every
                    ' norm whose NormG header belongs to the article. The second removes lines in
                    ' any norm where the article is an ingredient.
                    query = "DELETE FROM NormS where IdNorm in (Select IdNorm from NormG where IDArtikla=" & mIDArtikla & ")"
                    cmd.CommandText = query : cmd.ExecuteNonQuery()
                    query = "DELETE FROM NormS where IDSastojka=" & mIDArtikla
                    cmd.CommandText = query : cmd.ExecuteNonQuery()
                    ' OrdermanScanCode is matched on its IDStavke column against the article id.
                    query = "DELETE FROM OrdermanScanCode where IDStavke=" & mIDArtikla
                    cmd.CommandText = query : cmd.ExecuteNonQuery()
                    query = "DELETE FROM Sortiranje where IDArtikla=" & mIDArtikla
                    cmd.CommandText = query : cmd.ExecuteNonQuery()
                    query = "DELETE FROM VagaTipke where IDArtikla=" & mIDArtikla
                    cmd.CommandText = query : cmd.ExecuteNonQuery()
                    query = "DELETE FROM Zaliha where IDArtikla=" & mIDArtikla
                    cmd.CommandText = query : cmd.ExecuteNonQuery()
                    query = "DELETE FROM ZalihaArhiva where IDArtikla=" & mIDArtikla
                    cmd.CommandText = query : cmd.ExecuteNonQuery()
                    query = "DELETE FROM ZalihaPopis where IDArtikla=" & mIDArtikla
                    cmd.CommandText = query : cmd.ExecuteNonQuery()

                    ' GetSetting reads the stored application setting, and "0" is the fallback
                    ' when it is absent. When the value is "1", every Orderman row is flagged with
                    ' PotrebanInit=1 inside the same transaction.
                    If GetSetting("Bratenex", "OM", "Orderman", "0") = "1" Then
                        query = "UPDATE Orderman SET PotrebanInit=1"
                        cmd.CommandText = query : cmd.ExecuteNonQuery()
                    End If

                    If IsNothing(dtKalkulacije) = False Then
                        If dtKalkulacije.Rows.Count > 0 Then
                            For i3 As Int32 = 0 To dtKalkulacije.Rows.Count - 1
                                ' For each captured line, the row is deleted and every later line
                                ' of the same calculation is moved up by one, keeping RB numbering
                                ' contiguous. Example: calculation ID 10 has lines with RB 1, 2
                                ' and 3, and the article sits at RB 2. That line is removed and RB
                                ' 3 becomes RB 2. Both statements are sent as one batch.
                                query = "DELETE FROM KalkulacijeS where ID=" & dtKalkulacije.Rows(i3)("ID") & " and IDArtikla=" & mIDArtikla & " and RB=" & dtKalkulacije.Rows(i3)("RB") & "; " & _
                                        "UPDATE KalkulacijeS set RB=RB-1 where ID=" & dtKalkulacije.Rows(i3)("ID") & " and RB >" & dtKalkulacije.Rows(i3)("RB")
                                cmd.CommandText = query : cmd.ExecuteNonQuery()
                            Next
                        End If
                    End If

                    ' The commit happens only after every delete and update succeeded. Poruka then
                    ' reports success, and DoEvents lets the UI process pending messages before
                    ' returning True.
                    myTrans.Commit()
                    Poruka(ml_string(6281, "ARTIKL JE USPJEŠNO OBRISAN!"))
                    Application.DoEvents()
                    Return True : Exit Function
                Else
                    ' A refused deletion also returns True, so callers cannot use the result alone
                    ' to tell deleted from refused.
                    DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(6282, "ARTIKL JE IMAO PROMET TE SE NE MOŽE BRISATI!"), ml_string(6275, "BRISANJE ARTIKLA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return True : Exit Function
                End If
            Catch ex As Exception
                ' A rollback is attempted only when a transaction was actually started. Failures
                ' during the lookup phase leave myTrans as Nothing, so they only show the error
                ' message and return False.
                If Provjeri = True AndAlso Not IsNothing(myTrans) Then myTrans.Rollback()
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(6097, "GREŠKA PRI BRISANJU ARTIKLA !"), ml_string(6275, "BRISANJE ARTIKLA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try
        End If
    End Function

#End Region

End Module
