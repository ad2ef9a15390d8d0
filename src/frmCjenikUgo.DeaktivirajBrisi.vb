' This form code works on the grid's checked rows (its Odabir column) for the store chosen in
' cboMT and the till chosen in cboKasa. Deactivation copies each checked row into CjenikArhiva and
' removes it from Cjenik, all in one transaction on the shared myConnection. When
' UdaljeneKonekcije names another database for that pair, the same Cjenik rows are first deleted
' there through Dektiviraj_Cjenik. Deletion removes checked rows from CjenikPriprema one command
' at a time. Both actions reload the grid through Postavi and ProvjeraVrsteAplikacije, and
' chkOznaciSve sets or clears the Odabir column on every row.
Imports System.Math
Imports System.Data.SqlClient
Imports System.Threading
Imports DevExpress.XtraEditors
Partial Public Class frmCjenikUgo
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Flips the Odabir value of the first row whose Odabir cell is selected, then leaves the loop,
    ''' so one click changes at most one row. Any exception is swallowed and the grid stays as it
    ''' was, with no message.
    ''' </summary>
    Private Sub dgvCjenik_Click(sender As System.Object, e As System.EventArgs) Handles dgvCjenik.Click
        Try
            If dgvCjenik.RowCount > 0 Then
                For lastRow As Integer = 0 To dgvCjenik.Rows.Count - 1
                    If dgvCjenik.Rows(lastRow).Cells("Odabir").Selected = True Then
                        If dgvCjenik.Rows(lastRow).Cells("Odabir").Value = False Then
                            dgvCjenik.Rows(lastRow).Cells("Odabir").Value = True
                        Else
                            dgvCjenik.Rows(lastRow).Cells("Odabir").Value = False
                        End If
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Each guard can end the action before anything changes: an empty grid, the database check, no
    ''' checked rows, then the confirmation. Only after these does it do the remote deletion and
    ''' then the local archive-and-delete transaction.
    ''' </summary>
    Private Sub btnDeaktiviraj_Click(sender As System.Object, e As System.EventArgs) Handles btnDeaktiviraj.Click


        If dgvCjenik.Rows.Count = 0 Then Exit Sub

        If Not modVI_Postavke.SmijeDOK_NaBazi(cboMT.SelectedValue, "KALK_TRG") Then
            Poruka(MLString.ml_string(3644, "CJENIK SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Exit Sub
        End If

        If dgvCjenik.RowCount > 0 Then
            ' The count only tells whether at least one row is checked. The loops below look at
            ' the Odabir value of each row again.
            Dim br As Integer = 0
            For lastRow As Integer = 0 To dgvCjenik.RowCount - 1
                If dgvCjenik.Rows(lastRow).Cells("Odabir").Value = True Then
                    br = br + 1
                End If
            Next
            If br = 0 Then
                XtraMessageBox.Show(MLString.ml_string(3661, "ODABERITE ARTIKLE ZA DEAKTIVIRANJE"), MLString.ml_string(3648, "CJENIK"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If

        ' Button2 is the default, so pressing Enter answers No and cancels.
        If XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3662, "DEAKTIVIRANJE CIJENA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then Exit Sub

        Dim tbl_DirektnaKom As DataTable = Nothing
        ' Finds the connection settings for the chosen store and till where
        ' SlanjeDirektnaKomunikacija is 1 and Centrala is 0. Only the first row found is used
        ' below.
        tbl_DirektnaKom = SelectResult("Select * from UdaljeneKonekcije where SlanjeDirektnaKomunikacija = 1 and MT = " & cboMT.SelectedValue & " and BrBrivovik = " & cboKasa.SelectedValue & " and Centrala=0", Nothing, True)

        If tbl_DirektnaKom.Rows.Count = 0 And Not modVI_Postavke.SmijeDOK_NaBazi(cboMT.SelectedValue, "KALK_TRG") Then
            XtraMessageBox.Show(MLString.ml_string(3663, "ZA ODABRANO MJESTO TROŠKA I KASU NISU PODEŠENE POSTAVKE ZA KOMUNIKACIJU"), MLString.ml_string(3142, "DIREKTNA KOMUNIKACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            XtraMessageBox.Show(MLString.ml_string(3664, "ARTIKLI NISU DEAKTIVIRANI IZ CJENIKA"), MLString.ml_string(3665, "DEAKTIVIRANJE"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        ElseIf tbl_DirektnaKom.Rows.Count > 0 Then

            ' The remote step runs only when the settings point to a database other than OvaBaza.
            ' When IDDB matches, or no row exists, only the local transaction below runs.
            If tbl_DirektnaKom.Rows(0).Item("IDDB") <> OvaBaza.IDDB Then
                'U slučaju kada aplikacija nije na DOK sql-u. Tu se spajam na bazu od odabrane brivovik
                Dim conStr As String = ""
                Dim sqlconnection As New SqlConnection
                ' Port is appended after a comma only when it is nonzero. For example, Server
                ' "srv" with Port 1450 gives "srv,1450", and with Port 0 it gives just "srv". The
                ' connect timeout is ten seconds.
                conStr = "Data Source=" & tbl_DirektnaKom.Rows(0).Item("Server") & IIf(tbl_DirektnaKom.Rows(0).Item("Port") = 0, "", "," & tbl_DirektnaKom.Rows(0).Item("Port")) & ";Initial Catalog=" & tbl_DirektnaKom.Rows(0).Item("Baza") & ";Persist Security Info=True;User ID=" & tbl_DirektnaKom.Rows(0).Item("KorisnickoIme") & ";Password=" & tbl_DirektnaKom.Rows(0).Item("Lozinka") & ";Connect Timeout=10"
                sqlconnection.ConnectionString = conStr

                poruka_radim(False, MLString.ml_string(3666, "SPAJAM SE ...") & MLString.ml_string(3667, "MT: ") & cboMT.Text & vbCrLf & "Kasa: " & cboKasa.Text, "")

                ' If the connection cannot be opened, it is closed if it is open, two messages are
                ' shown, and the handler returns before anything changes remotely or locally.
                If Not clsTrySQLConnect.QuickOpen(sqlconnection, 5) Then
                    poruka_radim(True, "", "")
                    If sqlconnection.State = ConnectionState.Open Then
                        sqlconnection.Close()
                    End If

                    XtraMessageBox.Show(MLString.ml_string(3668, "NE MOGU SE SPOJITI NA MT: ") & cboMT.Text & vbCrLf & MLString.ml_string(3669, "KASA: ") & cboKasa.Text, MLString.ml_string(3142, "DIREKTNA KOMUNIKACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    XtraMessageBox.Show(MLString.ml_string(3664, "ARTIKLI NISU DEAKTIVIRANI IZ CJENIKA"), MLString.ml_string(3665, "DEAKTIVIRANJE"), MessageBoxButtons.OK, MessageBoxIcon.Warning)

                    Exit Sub
                Else
                    poruka_radim(False, MLString.ml_string(3670, "DEAKTIVIRAM ODABRANE ARTIKLE..."), "")
                    ' Each checked row is deleted remotely in its own transaction. On the first
                    ' failure the loop stops, rows already deleted remotely stay deleted, and the
                    ' local archive step is not run.
                    For lastRow As Integer = 0 To dgvCjenik.RowCount - 1
                        If dgvCjenik.Rows(lastRow).Cells("Odabir").Value = True Then
                            Dim td_Artikli As DataTable
                            td_Artikli = SelectResult("Select Vrsta from Artikli where ID=" & dgvCjenik.Rows(lastRow).Cells("IDArtikla").Value, Nothing, True)
                            If Not Dektiviraj_Cjenik(sqlconnection, cboMT.SelectedValue, cboKasa.SelectedValue, dgvCjenik.Rows(lastRow).Cells("IDArtikla").Value) Then

                                poruka_radim(True, "", "")
                                sqlconnection.Close()
                                XtraMessageBox.Show(MLString.ml_string(3671, "GREŠKA PRI DEAKTIVIRANJU CJENIKA") & vbCrLf & vbCrLf & MLString.ml_string(3667, "MT: ") & cboMT.Text & vbCrLf & MLString.ml_string(3669, "KASA: ") & cboKasa.Text & vbCrLf & MLString.ml_string(3672, "ARTIKL: ") & dgvCjenik.Rows(lastRow).Cells("Naziv").Value, MLString.ml_string(3665, "DEAKTIVIRANJE"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End If
                        End If
                    Next
                    ' Once every remote deletion has succeeded, the connection is closed and
                    ' control falls through to the local archive and delete.
                    sqlconnection.Close()
                End If
            End If
        End If

        'U slučaju kada je aplikacija na istom sql-u sa kasom
        poruka_radim(True, "", "")
        Dim sql As String = ""
        ' myConnection must already be open, because BeginTransaction is called on it directly.
        ' Every archive insert and Cjenik delete shares this transaction, so either all checked
        ' rows are moved or none are.
        Dim cmd As SqlCommand = New SqlCommand("", myConnection)
        Dim tr As SqlTransaction = Nothing
        tr = myConnection.BeginTransaction

        cmd.Transaction = tr
        Try

            For lastRow As Integer = 0 To dgvCjenik.RowCount - 1
                If dgvCjenik.Rows(lastRow).Cells("Odabir").Value = True Then

                    Dim tb_ArtiklVrsta As DataTable
                    tb_ArtiklVrsta = SelectResultThread("Select Vrsta from Artikli where ID=" & dgvCjenik.Rows(lastRow).Cells("IDArtikla").Value)


                    ' The archive row carries the grid's current values, plus the current Windows
                    ' user and the time as the deactivation fields.
                    sql = "INSERT INTO CjenikArhiva (MT, Kasa, IDArtikla, MPC1, MPC2, MPC3, MPC4, MPC5, NC, Rabat, UserKreiranja, DatumKreiranja, UserAktiviranja, DatumAktiviranja, UserDeaktiviranja, DatumDeaktiviranja, OtvorenaCijena ) VALUES (@MT, @Kasa, @IDArtikla, @MPC1, @MPC2, @MPC3, @MPC4, @MPC5, @NC, @Rabat, @UserKreiranja, @DatumKreiranja, @UserAktiviranja, @DatumAktiviranja, @UserDeaktiviranja, @DatumDeaktiviranja, @OtvorenaCijena)"

                    ' The same command object is reused for every statement and every row, so the
                    ' old parameters must be cleared before adding new ones.
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@MT", cboMT.SelectedValue)
                    cmd.Parameters.AddWithValue("@Kasa", cboKasa.SelectedValue)
                    cmd.Parameters.AddWithValue("@IDArtikla", dgvCjenik.Rows(lastRow).Cells("IDArtikla").Value)
                    ' Replace turns the cell into text and swaps a decimal comma for a point. For
                    ' example, "12,50" becomes "12.50", which is sent as a string parameter.
                    cmd.Parameters.AddWithValue("@MPC1", Replace(dgvCjenik.Rows(lastRow).Cells("MPC1").Value, ",", "."))
                    cmd.Parameters.AddWithValue("@MPC2", Replace(dgvCjenik.Rows(lastRow).Cells("MPC2").Value, ",", "."))
                    cmd.Parameters.AddWithValue("@MPC3", Replace(dgvCjenik.Rows(lastRow).Cells("MPC3").Value, ",", "."))
                    cmd.Parameters.AddWithValue("@MPC4", Replace(dgvCjenik.Rows(lastRow).Cells("MPC4").Value, ",", "."))
                    cmd.Parameters.AddWithValue("@MPC5", Replace(dgvCjenik.Rows(lastRow).Cells("MPC5").Value, ",", "."))
                    cmd.Parameters.AddWithValue("@NC", Replace(dgvCjenik.Rows(lastRow).Cells("NC").Value, ",", "."))
                    cmd.Parameters.AddWithValue("@Rabat", Replace(dgvCjenik.Rows(lastRow).Cells("Rabat").Value, ",", "."))
                    cmd.Parameters.AddWithValue("@UserKreiranja", Replace(dgvCjenik.Rows(lastRow).Cells("UserKreiranja").Value, ",", "."))
                    ' Date cells are sent as text in the fixed yyyy-MM-dd HH:mm:ss pattern, not as
                    ' date values.
                    cmd.Parameters.AddWithValue("@DatumKreiranja", Format(dgvCjenik.Rows(lastRow).Cells("DatumKreiranja").Value, "yyyy-MM-dd HH:mm:ss"))
                    ' Concatenating with "" turns an empty cell into an empty string, so the
                    ' parameter is never left without a value.
                    cmd.Parameters.AddWithValue("@UserAktiviranja", "" & dgvCjenik.Rows(lastRow).Cells("UserAktiviranja").Value)
                    cmd.Parameters.AddWithValue("@DatumAktiviranja", Format(dgvCjenik.Rows(lastRow).Cells("DatumAktiviranja").Value, "yyyy-MM-dd HH:mm:ss"))
                    cmd.Parameters.AddWithValue("@UserDeaktiviranja", My.User.Name)
                    cmd.Parameters.AddWithValue("@DatumDeaktiviranja", Format(Date.Now, "yyyy-MM-dd HH:mm:ss"))
                    ' The cell's truth value is stored as 1 or 0.
                    cmd.Parameters.AddWithValue("@OtvorenaCijena", IIf(dgvCjenik.Rows(lastRow).Cells("OtvorenaCijena").Value, 1, 0))

                    cmd.CommandText = sql
                    cmd.ExecuteNonQuery()

                    ' The row is removed from Cjenik only after its archive copy is inserted, and
                    ' both happen in the same transaction.
                    sql = "DELETE FROM Cjenik WHERE MT = @MT AND Kasa = @Kasa AND IDArtikla = @IDArtikla"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@MT", cboMT.SelectedValue)
                    cmd.Parameters.AddWithValue("@Kasa", cboKasa.SelectedValue)
                    cmd.Parameters.AddWithValue("@IDArtikla", dgvCjenik.Rows(lastRow).Cells("IDArtikla").Value)
                    cmd.CommandText = sql
                    cmd.ExecuteNonQuery()
                End If
            Next
            ' tr is set to Nothing after the commit, so a later failure in the refresh or the
            ' update is not rolled back. Instead the catch shows a warning that puts the success
            ' text together with the exception message.
            tr.Commit()
            tr = Nothing
            ' The command is detached from the committed transaction so the optional update below
            ' runs on its own.
            cmd.Transaction = Nothing

            ' The grid is reloaded only after a successful commit, so the deactivated rows drop
            ' out of the view.
            Postavi()
            ProvjeraVrsteAplikacije()
            ' The Orderman reinitialisation flag is set only when the registry setting
            ' Bratenex/OM/Orderman equals "1".
            If GetSetting("Bratenex", "OM", "Orderman", "0") = "1" Then
                ' The update has no WHERE clause, so it marks every row of that table. It runs
                ' after the commit and is not undone if it fails.
                sql = "UPDATE Orderman SET PotrebanInit=1"
                cmd.Parameters.Clear()
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
            End If

            Poruka(MLString.ml_string(3673, "DEAKTIVIRANJE USPJEŠNO !"))
        Catch ex As Exception
            ' Rollback happens only when the failure came before the commit, while tr is still
            ' set.
            If tr IsNot Nothing Then
                tr.Rollback()
                XtraMessageBox.Show(MLString.ml_string(3674, "Greška kod deaktiviranja cjenika.") & vbCrLf & ex.Message, MLString.ml_string(231, "Cjenik"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                XtraMessageBox.Show(MLString.ml_string(3673, "DEAKTIVIRANJE USPJEŠNO !") & vbCrLf & ex.Message, MLString.ml_string(231, "Cjenik"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Deletes one article's rows from Cjenik on the given connection, which must already be open,
    ''' in a transaction of its own. It returns True after the commit and False after any exception.
    ''' A CommandTimeout of 0 lets the delete run with no time limit.
    ''' </summary>
    Private Function Dektiviraj_Cjenik(ByVal sqlconnection As SqlConnection, ByVal mMT As Long, ByVal mKasa As Long, ByVal mIDArtikla As Long) As Boolean
        Dim cjenikOK As Boolean = False

        Dim tr As SqlTransaction = Nothing
        Dim sql As String
        Dim cmd As New SqlCommand
        cmd.CommandTimeout = 0

        Try
            tr = sqlconnection.BeginTransaction
            cmd.Transaction = tr

            ' The arguments are Long, so they appear as plain integers. For example, MT 3, Kasa 1
            ' and article 250 give "... WHERE MT = 3 AND Kasa = 1 AND IDArtikla = 250".
            sql = "DELETE FROM Cjenik WHERE MT = " & mMT & " AND Kasa = " & mKasa & " AND IDArtikla = " & mIDArtikla

            cmd.CommandText = sql
            cmd.Connection = sqlconnection
            cmd.ExecuteNonQuery()

            tr.Commit()
            cjenikOK = True
        Catch ex As Exception
            cjenikOK = False
        End Try

        If cjenikOK Then
            Return True
        Else
            ' The rollback has its own Try because tr is Nothing when BeginTransaction itself
            ' failed. The exception that would cause is swallowed, and the function still returns
            ' False.
            Try
                tr.Rollback()
            Catch ex As Exception
            End Try
            Return False
        End If
    End Function

    ''' <summary>
    ''' Deletes checked rows from CjenikPriprema through myConnection, one command per row and with
    ''' no transaction. If an error happens partway, rows deleted before it stay deleted, and
    ''' Postavi is not called.
    ''' </summary>
    Private Sub btnBrisi_Click(sender As System.Object, e As System.EventArgs) Handles btnBrisi.Click

        If dgvCjenik.Rows.Count = 0 Then Exit Sub

        If Not modVI_Postavke.SmijeDOK_NaBazi(cboMT.SelectedValue, "KALK_TRG") Then
            Poruka(MLString.ml_string(3644, "CJENIK SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Exit Sub
        End If

        If dgvCjenik.RowCount > 0 Then
            Dim br As Integer = 0
            For lastRow As Integer = 0 To dgvCjenik.RowCount - 1
                If dgvCjenik.Rows(lastRow).Cells("Odabir").Value = True Then
                    br = br + 1
                End If
            Next
            If br = 0 Then
                XtraMessageBox.Show(MLString.ml_string(3675, "Odaberite artikle za brisanje"), MLString.ml_string(231, "Cjenik"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If

        If XtraMessageBox.Show(MLString.ml_string(3349, "Jeste li sigurni ?"), MLString.ml_string(474, "Brisanje"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then Exit Sub

        Dim i As Integer
        Try

            For i = 0 To dgvCjenik.RowCount - 1
                If dgvCjenik.Rows(i).Cells("Odabir").Value = True Then
                    ' The DozvolaOK permission check repeats for each checked row. A refusal
                    ' leaves the handler at once, keeping earlier deletions and skipping the
                    ' reload and the success message.
                    If DozvolaOK(33, gUserID, True) = False Then Exit Sub

                    Dim td_Artikli As DataTable
                    td_Artikli = SelectResultThread("Select Vrsta from Artikli where ID=" & dgvCjenik.Rows(i).Cells("IDArtikla").Value)

                    Dim sql As String
                    sql = "DELETE FROM CjenikPriprema WHERE MT = @MT AND Kasa = @Kasa AND IDArtikla = @IDArtikla"
                    Dim cmd As SqlCommand = New SqlCommand(sql, myConnection)
                    cmd.Parameters.AddWithValue("@MT", cboMT.SelectedValue)
                    cmd.Parameters.AddWithValue("@Kasa", cboKasa.SelectedValue)
                    cmd.Parameters.AddWithValue("@IDArtikla", dgvCjenik.Rows(i).Cells("IDArtikla").Value)
                    cmd.ExecuteNonQuery()
                End If
            Next
            i = -1

            ' The reload and the success message come only after every checked row has been
            ' deleted without error.
            Postavi()
            ProvjeraVrsteAplikacije()
            Poruka(MLString.ml_string(3676, "BRISANJE USPJEŠNO !"))
        Catch ex As Exception
            ' i still holds the row being processed when a delete failed, so the message names
            ' that article. After the loop i is -1 and no article is named.
            XtraMessageBox.Show(MLString.ml_string(3677, "Greška kod brisanja artikla ") & If(i >= 0, dgvCjenik.Rows(i).Cells("Naziv").Value, ""), MLString.ml_string(231, "Cjenik"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Checks or clears Odabir on every row and swaps the checkbox caption between its two texts.
    ''' When the grid is empty, neither the rows nor the caption change.
    ''' </summary>
    Private Sub chkOznaciSve_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkOznaciSve.CheckedChanged
        If chkOznaciSve.Checked Then
            If dgvCjenik.RowCount > 0 Then
                chkOznaciSve.Text = MLString.ml_string(440, "Odznači sve")
                For lastRow As Integer = 0 To dgvCjenik.RowCount - 1
                    dgvCjenik.Rows(lastRow).Cells("Odabir").Value = True
                Next
            End If
        Else
            If dgvCjenik.RowCount > 0 Then
                chkOznaciSve.Text = MLString.ml_string(441, "Označi sve")
                For lastRow As Integer = 0 To dgvCjenik.RowCount - 1
                    dgvCjenik.Rows(lastRow).Cells("Odabir").Value = False
                Next
            End If
        End If
    End Sub
End Class
