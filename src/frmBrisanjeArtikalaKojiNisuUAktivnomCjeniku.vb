' Deletes articles that have no Cjenik row for the chosen MT and Kasa, together with their rows in
' many related tables. On load the form fills cboMT, selects a default from a registry setting and
' fills cboKasa for that MT, and each later change of cboMT refills cboKasa. The delete button
' runs only on the main database and only after three Yes answers, then BrisanjeArtikala walks the
' candidate articles one at a time. An article is kept if any of a fixed set of document tables
' references it; otherwise its related rows and the article itself are deleted through one shared
' SqlCommand whose parameters are reset for each article.
#Region "Imports"
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports DevExpress.XtraEditors.XtraMessageBox
#End Region

Public Class frmBrisanjeArtikalaKojiNisuUAktivnomCjeniku

    Public Sub New()
        InitializeComponent()
        ' The form colour comes from mod_style.postavi_boje, which is given the form itself.
        Me.BackColor = mod_style.postavi_boje(Me)
        ' Localizer.Active is a static DevExpress property, so assigning MsgBoxLocalizer here
        ' changes the localizer for every DevExpress editor in the application, not just this
        ' form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnBrisanje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisanje.Click

        ' Deletion is allowed only when OvaBaza.IsGlavna is True; on any other database the user
        ' gets a message and nothing runs.
        If OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Exit Sub
        End If

        ' There are three successive confirmations, and the last one states the scope of the
        ' delete; a No on any of them returns before BrisanjeArtikala is called.
        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3618, "BRISANJE ARTIKALA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        If XtraMessageBox.Show(ml_string(3619, "JESTE LI STVARNO SIGURNI ?"), ml_string(3618, "BRISANJE ARTIKALA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        If XtraMessageBox.Show(ml_string(3620, "JESTE LI STVARNO, STVARNO SIGURNI ?") & vbNewLine & vbNewLine & _
                               ml_string(3621, "NAKON POTVRDE OBRISAT ĆE SE SVI ARTIKLI KOJI NISU U AKTIVNOM CJENIKU."), ml_string(3618, "BRISANJE ARTIKALA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        BrisanjeArtikala()

    End Sub

    Private Sub BrisanjeArtikala()
        Dim dtPomP As DataTable = Nothing
        Dim dtArtikli As DataTable = Nothing
        Dim dtEAN As DataTable = Nothing
        Dim UBrisanje As Boolean = True
        Dim strSQL As String = ""

        ' One command on myConnection is reused for every statement below; CommandTimeout 0
        ' removes the time limit, since a run can cover many articles.
        Dim cmd As New SqlClient.SqlCommand("", myConnection)
        cmd.CommandTimeout = 0

        Try
            ' Candidates are articles with no Cjenik row for the MT and Kasa currently selected in
            ' the combos, limited to Vrsta 0, 9, 96 or 4. Both combo values are pasted into the
            ' SQL text, so both combos must hold a value when the button is used.
            dtArtikli = SelectResult(" Select Artikli.ID as IDArtikla from Artikli where Artikli.ID not in (Select Cjenik.IDArtikla from Cjenik where Cjenik.MT=" & Me.cboMT.SelectedValue & " and Cjenik.Kasa=" & Me.cboKasa.SelectedValue & ")" & " and (Artikli.Vrsta=0 or Artikli.Vrsta=9 or Artikli.Vrsta=96 or Artikli.Vrsta=4)")

            ' This returns before poruka_radim(False), so no closing poruka_radim(True) call is
            ' needed on this path.
            If dtArtikli.Rows.Count = 0 Then
                XtraMessageBox.Show(ml_string(3622, "U AKTIVNOM CJENIKU NEMA ARTIKALA !"), ml_string(3618, "BRISANJE ARTIKALA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' poruka_radim(False) is paired with poruka_radim(True) both after the loop and in the
            ' Catch, so every path out of the Try from here on calls it again.
            poruka_radim(False)
            Dim n As Integer
            For n = 0 To dtArtikli.Rows.Count - 1

                ' The flag is shared across iterations, so it is reset for each article.
                UBrisanje = True

                ' Each query looks for any reference to the article in one document table. The
                ' first hit marks the article as kept and jumps to IcnDalje, skipping the
                ' remaining checks. Norm-style tables are searched by IDSastojka, and OtpisS is
                ' searched twice, once by IDArtikla and once by IDProdArtikla.
                dtPomP = SelectResult("Select IDArtikla from MPRStavke where IDArtikla=" & dtArtikli.Rows(n)("IDArtikla") & " group by IDArtikla")
                If dtPomP.Rows.Count > 0 Then UBrisanje = False : GoTo IcnDalje

                dtPomP = SelectResult("Select IDArtikla from MPRMenu where IDArtikla=" & dtArtikli.Rows(n)("IDArtikla") & " group by IDArtikla")
                If dtPomP.Rows.Count > 0 Then UBrisanje = False : GoTo IcnDalje

                dtPomP = SelectResult("Select IDArtikla from MPRIdent where IDArtikla=" & dtArtikli.Rows(n)("IDArtikla") & " group by IDArtikla")
                If dtPomP.Rows.Count > 0 Then UBrisanje = False : GoTo IcnDalje

                dtPomP = SelectResult("Select IDSastojka from MPRNorm where IDSastojka=" & dtArtikli.Rows(n)("IDArtikla") & " group by IDSastojka")
                If dtPomP.Rows.Count > 0 Then UBrisanje = False : GoTo IcnDalje

                dtPomP = SelectResult("Select IDArtikla from RacuniS where IDArtikla=" & dtArtikli.Rows(n)("IDArtikla") & " group by IDArtikla")
                If dtPomP.Rows.Count > 0 Then UBrisanje = False : GoTo IcnDalje

                dtPomP = SelectResult("Select IDArtikla from RacuniMenu where IDArtikla=" & dtArtikli.Rows(n)("IDArtikla") & " group by IDArtikla")
                If dtPomP.Rows.Count > 0 Then UBrisanje = False : GoTo IcnDalje

                dtPomP = SelectResult("Select IDArtikla from RacuniIdent where IDArtikla=" & dtArtikli.Rows(n)("IDArtikla") & " group by IDArtikla")
                If dtPomP.Rows.Count > 0 Then UBrisanje = False : GoTo IcnDalje

                dtPomP = SelectResult("Select IDSastojka from RacuniN where IDSastojka=" & dtArtikli.Rows(n)("IDArtikla") & " group by IDSastojka")
                If dtPomP.Rows.Count > 0 Then UBrisanje = False : GoTo IcnDalje

                dtPomP = SelectResult("Select IDArtikla from H_Stavke where IDArtikla=" & dtArtikli.Rows(n)("IDArtikla") & " group by IDArtikla")
                If dtPomP.Rows.Count > 0 Then UBrisanje = False : GoTo IcnDalje

                dtPomP = SelectResult("Select IDArtikla from H_Menu where IDArtikla=" & dtArtikli.Rows(n)("IDArtikla") & " group by IDArtikla")
                If dtPomP.Rows.Count > 0 Then UBrisanje = False : GoTo IcnDalje

                dtPomP = SelectResult("Select IDSastojka from H_Norm where IDSastojka=" & dtArtikli.Rows(n)("IDArtikla") & " group by IDSastojka")
                If dtPomP.Rows.Count > 0 Then UBrisanje = False : GoTo IcnDalje

                dtPomP = SelectResult("Select IDArtikla from PrimkeS where IDArtikla=" & dtArtikli.Rows(n)("IDArtikla") & " group by IDArtikla")
                If dtPomP.Rows.Count > 0 Then UBrisanje = False : GoTo IcnDalje

                dtPomP = SelectResult("Select IDArtikla from OtpisS where IDArtikla=" & dtArtikli.Rows(n)("IDArtikla") & " group by IDArtikla")
                If dtPomP.Rows.Count > 0 Then UBrisanje = False : GoTo IcnDalje

                dtPomP = SelectResult("Select IDProdArtikla from OtpisS where IDProdArtikla=" & dtArtikli.Rows(n)("IDArtikla") & " group by IDProdArtikla")
                If dtPomP.Rows.Count > 0 Then UBrisanje = False : GoTo IcnDalje

                dtPomP = SelectResult("Select IDArtikla from PovratS where IDArtikla=" & dtArtikli.Rows(n)("IDArtikla") & " group by IDArtikla")
                If dtPomP.Rows.Count > 0 Then UBrisanje = False : GoTo IcnDalje

                dtPomP = SelectResult("Select IDArtikla from MedjusklS where IDArtikla=" & dtArtikli.Rows(n)("IDArtikla") & " group by IDArtikla")
                If dtPomP.Rows.Count > 0 Then UBrisanje = False : GoTo IcnDalje

                dtPomP = SelectResult("Select IDArtikla from PonudaS where IDArtikla=" & dtArtikli.Rows(n)("IDArtikla") & " group by IDArtikla")
                If dtPomP.Rows.Count > 0 Then UBrisanje = False : GoTo IcnDalje

                dtPomP = SelectResult("Select IDArtikla from ProizvodnjaS where IDArtikla=" & dtArtikli.Rows(n)("IDArtikla") & " group by IDArtikla")
                If dtPomP.Rows.Count > 0 Then UBrisanje = False : GoTo IcnDalje

                dtPomP = SelectResult("Select IDSastojka from ProizvodnjaN where IDSastojka=" & dtArtikli.Rows(n)("IDArtikla") & " group by IDSastojka")
                If dtPomP.Rows.Count > 0 Then UBrisanje = False : GoTo IcnDalje

                dtPomP = SelectResult("Select IDArtikla from VPRStavke where IDArtikla=" & dtArtikli.Rows(n)("IDArtikla") & " group by IDArtikla")
                If dtPomP.Rows.Count > 0 Then UBrisanje = False : GoTo IcnDalje

                ' A match in KalkulacijeS leaves the flag True, so these rows do not stop
                ' deletion; they are removed and renumbered at the end of the branch instead.
                dtPomP = SelectResult("Select IDArtikla from KalkulacijeS where IDArtikla=" & dtArtikli.Rows(n)("IDArtikla") & " group by IDArtikla")
                If dtPomP.Rows.Count > 0 Then UBrisanje = True

IcnDalje:

                If UBrisanje = True Then

                    Dim dtKalk As New DataTable
                    ' This is read before any delete runs, so the article's KalkulacijeS positions
                    ' (ID, RB) are still known for the renumbering step below.
                    dtKalk = SelectResult("Select ID, RB from KalkulacijeS where IDArtikla=" & dtArtikli.Rows(n)("IDArtikla") & " group by ID, RB")

                    ' @MT, @Kasa and @IDArtikla are set once per article and stay on the command
                    ' for every statement below, including statements that do not use all three.
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@MT", Me.cboMT.SelectedValue)
                    cmd.Parameters.AddWithValue("@Kasa", Me.cboKasa.SelectedValue)
                    cmd.Parameters.AddWithValue("@IDArtikla", dtArtikli.Rows(n)("IDArtikla"))

                    ' Only Artikli_Akcija rows for the selected MT are removed, while the other
                    ' Artikli_ tables below are cleared for every MT.
                    strSQL = "DELETE FROM Artikli_Akcija where MT=@MT and IDArtikla=@IDArtikla"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    strSQL = "DELETE FROM Artikli_Dobavljaci where IDArtikla=@IDArtikla"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    strSQL = "DELETE FROM Artikli_Dodatno where IDArtikla=@IDArtikla"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    strSQL = "DELETE FROM Artikli_Identifikatori where IDArtikla=@IDArtikla"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    strSQL = "DELETE FROM Artikli_Pretvorba where IDArtikla=@IDArtikla"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    ' The Artikli row itself is removed here, before the EAN, Cjenik and other
                    ' tables that follow.
                    strSQL = "DELETE FROM Artikli where ID=@IDArtikla"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    ' EAN codes are read before the EAN rows are deleted, because EANZbirni is
                    ' matched by the code rather than by the article.
                    dtEAN = SelectResult("Select EAN from EAN where IDArtikla=" & dtArtikli.Rows(n)("IDArtikla"))
                    If dtEAN.Rows.Count > 0 Then
                        For k = 0 To dtEAN.Rows.Count - 1

                            strSQL = "DELETE FROM EANZbirni where EAN=@EAN"
                            ' @EAN is added and removed on each pass, so the next AddWithValue
                            ' does not find an existing parameter with the same name.
                            cmd.Parameters.AddWithValue("@EAN", dtEAN.Rows(k)("EAN"))
                            cmd.CommandText = strSQL
                            cmd.ExecuteNonQuery()
                            cmd.Parameters.RemoveAt("@EAN")

                        Next k

                        strSQL = "DELETE FROM EAN where IDArtikla=@IDArtikla"
                        cmd.CommandText = strSQL
                        cmd.ExecuteNonQuery()
                    End If

                    ' CjenikArhiva and CjenikPriprema rows are removed only for the selected MT
                    ' and Kasa, while CjenikLoyality below is limited by MT only.
                    strSQL = "DELETE FROM CjenikArhiva where MT=@MT and Kasa=@Kasa and IDArtikla=@IDArtikla"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    strSQL = "DELETE FROM CjenikPriprema where MT=@MT and Kasa=@Kasa and IDArtikla=@IDArtikla"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    strSQL = "DELETE FROM CjenikLoyality where MT=@MT and IDArtikla=@IDArtikla"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    strSQL = "DELETE FROM DnevnaPonuda where IDArtikla=@IDArtikla"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    strSQL = "DELETE FROM Favoriti where IDArtikla=@IDArtikla"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    strSQL = "DELETE FROM HHStavke where IDArtikla=@IDArtikla"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    strSQL = "DELETE FROM MenuDesigner where IDArtikla=@IDArtikla"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    ' This deletes the component rows of norms whose NormG head is this article in
                    ' the selected MT. It must run before the NormG delete, because the subquery
                    ' reads those NormG rows.
                    strSQL = "DELETE FROM NormS where IdNorm in (select IdNorm from NormG where MT=@MT and IDArtikla=@IDArtikla)"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    strSQL = "DELETE FROM NormG from NormG where MT=@MT and IDArtikla=@IDArtikla"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    ' Then the article is removed wherever it appears as an ingredient in any norm
                    ' of the selected MT.
                    strSQL = "DELETE FROM NormS where IDSastojka=@IDArtikla and IdNorm in (select IdNorm from NormG where MT=@MT)"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    ' OrdermanScanCode is matched on IDStavke rather than IDArtikla.
                    strSQL = "DELETE FROM OrdermanScanCode where IDStavke=@IDArtikla"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    strSQL = "DELETE FROM Sortiranje where IDArtikla=@IDArtikla"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    strSQL = "DELETE FROM VagaTipke where IDArtikla=@IDArtikla"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    strSQL = "DELETE FROM ZalihaArhiva where IDArtikla=@IDArtikla"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    strSQL = "DELETE FROM ZalihaPopis where IDArtikla=@IDArtikla"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    ' Each KalkulacijeS row is deleted, and every later row of the same ID moves
                    ' up one place. Example: ID 5 has RB 1, 2 and 3, and the article sits at RB 2;
                    ' afterwards RB 1 and 2 remain, and the old RB 3 is now numbered 2. @ID and
                    ' @RB are removed after each pass.
                    If Not IsNothing(dtKalk) Then
                        If dtKalk.Rows.Count > 0 Then
                            Dim b As Integer
                            For b = 0 To dtKalk.Rows.Count - 1
                                strSQL = "DELETE FROM KalkulacijeS where ID=@ID and IDArtikla=@IDArtikla and RB=@RB; " & _
                                         "UPDATE KalkulacijeS set RB=RB-1 where ID=@ID and RB >@RB"
                                cmd.Parameters.AddWithValue("@ID", dtKalk.Rows(b)("ID"))
                                cmd.Parameters.AddWithValue("@RB", dtKalk.Rows(b)("RB"))
                                cmd.CommandText = strSQL
                                cmd.ExecuteNonQuery()
                                cmd.Parameters.RemoveAt("@ID")
                                cmd.Parameters.RemoveAt("@RB")
                            Next
                        End If
                    End If

                End If

            Next n

            ' Clearing the parameters means the Orderman update runs with nothing left over from
            ' the last article.
            cmd.Parameters.Clear()

            ' When the Orderman registry setting is "1", every Orderman row gets PotrebanInit=1
            ' after the loop, whether or not any article was deleted.
            If GetSetting("Bratenex", "OM", "Orderman", "0") = "1" Then
                strSQL = "UPDATE Orderman SET PotrebanInit=1"
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
            End If

            poruka_radim(True)
            XtraMessageBox.Show(ml_string(3623, "ARTIKLI USPJEŠNO OBRISANI."), ml_string(3412, "BRISANJE"), MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            ' Any error ends the whole run. Statements already executed for earlier articles and
            ' for the current one stay applied, since each ExecuteNonQuery runs on its own. The
            ' message shows ex.Message.
            poruka_radim(True)
            XtraMessageBox.Show(ml_string(3624, "GREŠKA PRI BRISANJU ARTIKALA") & vbNewLine & vbNewLine & _
                                ex.Message, ml_string(3412, "BRISANJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub frmBrisanjeArtikalaKojiNisuUAktivnomCjeniku_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dtMT As DataTable

        ' The MT list is sorted by NazivMT; the user sees NazivMT and MT is used as the value.
        dtMT = SelectResult("Select MT,NazivMT from MT order by NazivMT", , True)
        Me.cboMT.DataSource = dtMT
        Me.cboMT.DisplayMember = "NazivMT"
        Me.cboMT.ValueMember = "MT"
        ' The default MT comes from the DefMT registry setting, which is 0 when missing; Val turns
        ' a non-numeric setting into 0.
        Me.cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        ' This is called directly so that cboKasa is filled for the default MT even if setting
        ' SelectedValue did not raise the event.
        cboMT_SelectedIndexChanged(cboMT, EventArgs.Empty)
    End Sub

    Private Sub cboMT_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboMT.SelectedIndexChanged
        Dim DtBrivovik As DataTable

        ' Any exception here is caught and ignored, and cboKasa then keeps whatever it held
        ' before.
        Try
            ' This fills cboKasa with the Brivovik rows of the selected MT, ordered by BrBrivovik.
            ' The chosen BrBrivovik becomes the Kasa value that BrisanjeArtikala filters on.
            DtBrivovik = SelectResult("Select BrBrivovik,NazivBrivovik from Brivovik where MT=" & Me.cboMT.SelectedValue & " order by BrBrivovik")
            Me.cboKasa.DataSource = DtBrivovik
            Me.cboKasa.DisplayMember = "NazivBrivovik"
            Me.cboKasa.ValueMember = "BrBrivovik"
        Catch ex As Exception

        End Try
    End Sub


End Class
