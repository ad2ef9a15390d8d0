' Closes a business period for the MT selected in cboMT by inserting a Lock row up to dtpDatumDo,
' refusing when a lock already covers that date or when DajNezakljDok reports unfinished
' documents. btnLock_Click picks the databases from DictPostavkeRadaMT: the local myConnection
' alone, or a remote MT database reached through SpojiSeNaUdaljenuKonekciju and then the main one.
' Changing the MT or either date clears the shared dtTmp table behind dgvPodaci, and the start
' date is kept after the last locked day. PostaviSyncStatus claims or resets this licence's rows
' in SyncStatus, refusing while another licence or SmartComm holds the MT.
Imports System
Imports DevExpress.XtraEditors
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Data
Imports System.Data.SqlClient

Partial Public Class frmSyncDB
    Inherits DevExpress.XtraEditors.XtraForm

    'dtTmp temp

    '****************************************************************************************************
    Private Sub SrediGrid()
        ' Sets each row's Status image from its Razlika cell, the same value DodajUTablicu stores.
        ' 0 gives the green button, 1 gives the red button, and any other value (for example 2)
        ' gives the selection image. An empty grid returns at once.
        If dgvPodaci.RowCount = 0 Then Exit Sub
        For i = 0 To dgvPodaci.RowCount - 1
            If dgvPodaci.Rows(i).Cells("Razlika").Value = 0 Then
                dgvPodaci.Rows(i).Cells("Status").Value = My.Resources.green_button_32x32
            ElseIf dgvPodaci.Rows(i).Cells("Razlika").Value = 1 Then
                dgvPodaci.Rows(i).Cells("Status").Value = My.Resources.red_button_32x32
            Else
                dgvPodaci.Rows(i).Cells("Status").Value = My.Resources.elements_selection
            End If
        Next

    End Sub

    '****************************************************************************************************************
    Private Function SpojiSeNaUdaljenuKonekciju(ByVal SQLConnectionString1 As String, ByVal SQLConnectionString2 As String, ByVal MT As Long, ByVal NazivMT As String, ByVal BrBrivovik As Long) As SqlConnection
        Dim myDT As DataTable = Nothing
        Dim bCreate As Boolean = False

        ' Two connection objects are built so that the second connection string serves as a
        ' fallback when the first cannot be opened.
        Dim mSqlConn1 As New SqlClient.SqlConnection
        Dim mSqlConn2 As New SqlClient.SqlConnection

        Try
            mSqlConn1.ConnectionString = SQLConnectionString1
            mSqlConn2.ConnectionString = SQLConnectionString2

            Dim AKT As Integer = 0

            'provjeriti koja je aktivna
            If clsTrySQLConnect.QuickOpen(mSqlConn1, 5) Then
                ' The first connection that opens is returned while still open, so the caller owns
                ' it and must close it, as btnLock_Click does once the remote lock is done.
                AKT = 1
                Return mSqlConn1
            ElseIf clsTrySQLConnect.QuickOpen(mSqlConn2, 5) Then
                AKT = 2
                Return mSqlConn2
            Else
                ' Neither connection opened, so any half-open one is closed. The message names MT,
                ' NazivMT and BrBrivovik, and Nothing is returned, which callers must test for.
                If mSqlConn1.State = ConnectionState.Open Then mSqlConn1.Close()
                If mSqlConn2.State = ConnectionState.Open Then mSqlConn2.Close()
                poruka_radim(True)
                XtraMessageBox.Show(ml_string(3668, "NE MOGU SE SPOJITI NA MT: ") & MT & " - " & NazivMT & vbCrLf & ml_string(3669, "KASA: ") & BrBrivovik, ml_string(5731, "USPOREDBA-SYNC"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return Nothing

            End If

            '****************************************************************************************
        Catch ex As Exception
            ' Any exception while setting up or opening also ends in Nothing, so the caller sees
            ' the same result as a failed connection.
            poruka_radim(True)
            XtraMessageBox.Show(ml_string(5732, "GREŠKA PRI SPAJANJU NA BAZU PODATAKA") & vbCrLf & vbCrLf & ex.Message, ml_string(5731, "USPOREDBA-SYNC"), MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Return Nothing
        End Try

    End Function

    '****************************************************************************
    Private Sub DodajUTablicu(ByVal DokVrsta As Integer, ByVal Dokument As String, ByVal Izvor As String, ByVal Odrediste As String, ByVal Razlika As Integer, ByVal Kasa As Long)
        ' Appends one comparison row to dtTmp, the table that dgvPodaci is bound to. dtTmp must
        ' already have the six named columns, or the indexer throws and the error message is shown
        ' instead of the row being added. Razlika is the value that SrediGrid later turns into an
        ' icon.
        Try

            'dodaj red u dttemp i popuni podacima
            Dim dtr As DataRow = dtTmp.NewRow

            dtr("DokVrsta") = DokVrsta
            dtr("Dokument") = Dokument
            dtr("Izvor") = Izvor
            dtr("Odrediste") = Odrediste
            dtr("Razlika") = Razlika
            dtr("Kasa") = Kasa


            dtTmp.Rows.Add(dtr)

        Catch ex As Exception
            poruka_radim(True)
            XtraMessageBox.Show(ml_string(5733, "GREŠKA PRI PUNJENJU temp dttemp TABLICE") & vbCrLf & vbCrLf & ex.Message, ml_string(5727, "USPOREDBA PODATAKA"), MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try

    End Sub


    '****************************************************************
    Private Sub btnLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLock.Click

        'provjeri dozvolu da moze zakljucati period poslovanja
        If Not DozvolaOK(267, gUserID, True) Then Exit Sub

        'provjeri za koje MT je
        If XtraMessageBox.Show(ml_string(5734, "ZAKLJUČAVANJE POSLOVANJA S DATUMOM ") & Format(Me.dtpDatumDo.Value, "dd.MM.yyyy") & vbCrLf & vbCrLf & ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3517, "OPREZ !!!"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        ' cnt counts failed ZalokajPeriod calls, and the closing success message is only shown
        ' when it is still 0.
        Dim cnt As Integer = 0
        Dim dtLock As DataTable = Nothing
        Dim SQLConn As SqlConnection

        If DictPostavkeRadaMT.ContainsKey(cboMT.SelectedValue) Then
            ' The cancel button stays disabled while locking runs, and each early exit below
            ' enables it again.
            btnOdustani.Enabled = False

            poruka_radim(False)
            ' Lets the form repaint before the blocking database calls start.
            Application.DoEvents()

            Dim pPostavkeRadaMT As clsPostavkeRadaMT = DictPostavkeRadaMT.Item(cboMT.SelectedValue)

            ' The database ids choose the layout. With all three ids equal (for example 1, 1, 1),
            ' only myConnection is locked. With this database as the main one but a different MT
            ' database (1, 1, 2), the remote database is locked first and the main one after. Any
            ' other combination (for example 2, 1, 2) locks nothing.
            If pPostavkeRadaMT.IDDB_OVEBAZE = pPostavkeRadaMT.IDDB_GLAVNEDB And pPostavkeRadaMT.IDDB_OVEBAZE = pPostavkeRadaMT.IDDB_MTDB Then
                ' PostiziLock matches any Lock row dated on or after the chosen day, so an
                ' existing lock covering this or a later date stops the operation.
                If PostojiLock(Me.dtpDatumDo.Value, cboMT.SelectedValue, myConnection) Then
                    btnOdustani.Enabled = True
                    poruka_radim(True)
                    XtraMessageBox.Show(ml_string(3574, "Datum je u zaključanom periodu"), ml_string(3575, "Provjera zaključanog perioda"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

                'PROVJERA NEZAKLJUČENIH OPCIJA

                If PostojeNezakljuceniDok(Me.dtpDatumDo.Value, cboMT.SelectedValue, myConnection) Then Exit Sub


                ' Locking happens only after both checks above have passed, so the Lock table gets
                ' no duplicate or premature row for this date.
                If Not ZalokajPeriod(cboMT.SelectedValue, Me.dtpDatumDo.Value, myConnection) Then
                    cnt += 1
                    btnOdustani.Enabled = True
                    poruka_radim(True)
                    XtraMessageBox.Show(ml_string(5735, "GREŠKA PRI ZAKLJUČAVANJU PERIODA NA GLAVNOJ BAZI PODATAKA!") & vbCrLf & _
                                        vbCrLf & _
                                        ml_string(3667, "MT: ") & cboMT.SelectedValue, ml_string(3428, "VAŽNO!"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                End If
            ElseIf pPostavkeRadaMT.IDDB_OVEBAZE = pPostavkeRadaMT.IDDB_GLAVNEDB And pPostavkeRadaMT.IDDB_OVEBAZE <> pPostavkeRadaMT.IDDB_MTDB Then
                'spajanje na udaljenu bazu
                SQLConn = SpojiSeNaUdaljenuKonekciju(pPostavkeRadaMT.MTDBConn1.ConnectionString, pPostavkeRadaMT.MTDBConn2.ConnectionString, cboMT.SelectedValue, cboMT.Text, 0)
                If IsNothing(SQLConn) Then
                    btnOdustani.Enabled = True
                    Exit Sub
                End If

                'zakljucaj udaljenu bazu podataka
                'ako postoje dokumenti onda ih nije nikako moguce lockati na udaljnoj bazi
                If pPostavkeRadaMT.MT_ULDOK = True Or pPostavkeRadaMT.MT_IZL_DOK = True Then
                    If PostojeNezakljuceniDok(Me.dtpDatumDo.Value, cboMT.SelectedValue, SQLConn) Then Exit Sub

                End If


                'lockaj na udaljeno bazi

                If PostojiLock(Me.dtpDatumDo.Value, cboMT.SelectedValue, SQLConn) Then
                    btnOdustani.Enabled = True
                    poruka_radim(True)
                    XtraMessageBox.Show(ml_string(3574, "Datum je u zaključanom periodu"), ml_string(3575, "Provjera zaključanog perioda"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If


                ' A failed remote lock is counted and reported, but the code then goes on to check
                ' and lock the main database.
                If Not ZalokajPeriod(cboMT.SelectedValue, dtpDatumDo.Value, SQLConn) Then
                    cnt += 1
                    btnOdustani.Enabled = True
                    poruka_radim(True)
                    XtraMessageBox.Show(ml_string(5736, "GREŠKA PRI ZAKLJUČAVANJU PERIODA NA UDALJENOJ BAZI MJESTA TROŠKA!") & vbCrLf & _
                                        vbCrLf & _
                                        ml_string(3667, "MT: ") & cboMT.SelectedValue, ml_string(3428, "VAŽNO!"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                End If


                ' Closes the connection that SpojiSeNaUdaljenuKonekciju left open, once the remote
                ' steps are finished.
                If SQLConn.State <> ConnectionState.Closed Then SQLConn.Close()

                'na glavnoj bazi

                If PostojiLock(Me.dtpDatumDo.Value, cboMT.SelectedValue, myConnection) Then
                    btnOdustani.Enabled = True
                    poruka_radim(True)
                    XtraMessageBox.Show(ml_string(3574, "Datum je u zaključanom periodu"), ml_string(3575, "Provjera zaključanog perioda"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

                'provjera da li u glavnoj bazi ima neobarogovani dok.

                If PostojeNezakljuceniDok(Me.dtpDatumDo.Value, cboMT.SelectedValue, myConnection) Then Exit Sub

                'zakljucaj glavnu bazu podataka
                If Not ZalokajPeriod(cboMT.SelectedValue, dtpDatumDo.Value, myConnection) Then
                    cnt += 1
                    btnOdustani.Enabled = True
                    poruka_radim(True)
                    XtraMessageBox.Show(ml_string(5735, "GREŠKA PRI ZAKLJUČAVANJU PERIODA NA GLAVNOJ BAZI PODATAKA!") & vbCrLf & _
                                        vbCrLf & _
                                        ml_string(3667, "MT: ") & cboMT.SelectedValue, ml_string(3428, "VAŽNO!"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                End If

            End If

        End If


        '**********************************************************************************************
        If cnt = 0 Then
            btnOdustani.Enabled = True
            poruka_radim(True)
            XtraMessageBox.Show(ml_string(5737, "PERIOD POSLOVANJA USPJEŠNO ZAKLJUČEN NA SVIM BAZAMA PODATAKA"), ml_string(3428, "VAŽNO!"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        poruka_radim(True)
        btnOdustani.Enabled = True


    End Sub


    ''' <summary>
    ''' Calls the DajNezakljDok stored procedure for MT and the day of Datum. When it returns rows,
    ''' they are shown modally in frmNezakljuceniDok and True is returned, so the caller abandons
    ''' locking. A Nothing result gives False, and an empty table reaches the end of the function
    ''' and returns Boolean's default False.
    ''' </summary>
    Private Function PostojeNezakljuceniDok(ByVal Datum As Date, ByVal MT As Long, ByVal mSQLConn As SqlConnection) As Boolean

        Dim frm As New frmNezakljuceniDok
        Dim Params(1) As SqlClient.SqlParameter

        Params(0) = New SqlClient.SqlParameter("@MT", SqlDbType.Int)
        Params(0).Value = MT

        Params(1) = New SqlClient.SqlParameter("@datum", SqlDbType.DateTime)
        ' Only the date part is sent: a value at 14:30 becomes midnight of the same day.
        Params(1).Value = Format(Datum, "yyyy-MM-dd 00:00:00")

        Dim TmpTable As DataTable = Nothing

        TmpTable = SelectFromSP("DajNezakljDok", Params, mSQLConn)

        If Not TmpTable Is Nothing Then
            If TmpTable.Rows.Count > 0 Then
                btnOdustani.Enabled = True
                poruka_radim(True)


                ' The Using block disposes of the dialog once ShowDialog returns, including when
                ' the Return inside it exits.
                Using frm
                    'papunjeni grid
                    frm.grdDok.DataSource = TmpTable
                    frm.lblMT.Text = cboMT.Text
                    frm.lblDatum.Text = Format(Datum, "dd.MM.yyyy")

                    Call frm.ShowDialog()
                    Return True

                End Using
            End If
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Reports whether any Lock row for MT has LockDatum on or after datumDok, compared against a
    ''' yyyy-MM-dd literal. ZalokajPeriod stores LockDatum at 23:59:59, so a lock on day D is found
    ''' when D is checked (D 00:00 is at most D 23:59:59) but not when D+1 is checked. mSQLconn must
    ''' already be open. On an error, a message is shown and False is returned, so callers carry on
    ''' as if no lock existed.
    ''' </summary>
    Private Function PostojiLock(ByVal datumDok As Date, ByVal MT As Long, ByVal mSQLconn As SqlConnection) As Boolean
        Dim bCreate As Boolean = False

        Try
            Dim cmdLock As New SqlCommand("", mSQLconn)
            cmdLock.CommandText = "Select * from Lock where LockDatum>='" & Format(datumDok, "yyyy-MM-dd") & "' and MT = " & MT

            'reader
            Dim dtLock As New DataTable
            ' The reader is loaded fully into dtLock and closed before returning, which frees the
            ' connection for the next command.
            Dim readerLock As SqlDataReader = cmdLock.ExecuteReader
            dtLock.Load(readerLock)
            readerLock.Close()
            readerLock = Nothing

            If dtLock.Rows.Count = 0 Then
                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            XtraMessageBox.Show(ml_string(5738, "Greška pri učitavanju Lock perioda"), ml_string(5739, "Provjera da li postoji lock period"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End Try
    End Function



    ''' <summary>
    ''' Inserts one Lock row and returns True. Any exception from the insert returns False, which
    ''' btnLock_Click counts in cnt.
    ''' </summary>
    Private Function ZalokajPeriod(ByVal MT As Long, ByVal LockDatum As Date, ByVal SQLConn As SqlConnection) As Boolean
        Dim sSQL As String = ""
        Dim cmdLock As New SqlCommand(sSQL, SQLConn)

        Try
            ' A single batch: the INSERT is followed by a SELECT of the row whose RB equals
            ' SCOPE_IDENTITY(), so the new row is read back in the same scope.
            sSQL = "INSERT INTO Lock (MT,DatumZakljucivanja,UserZakljucivanja,LockDatum) Values (@MT,@DatumZakljucivanja,@UserZakljucivanja,@LockDatum) SELECT RB,MT,DatumZakljucivanja,UserZakljucivanja,LockDatum from Lock where (RB = SCOPE_IDENTITY())"

            cmdLock.CommandText = sSQL
            cmdLock.Parameters.AddWithValue("@MT", MT)
            ' The closing time is the local machine's current time, formatted as text.
            cmdLock.Parameters.AddWithValue("@DatumZakljucivanja", Format(Now, "yyyy-MM-dd HH:mm:ss"))
            ' If() substitutes an empty string when My.User.Name is Nothing.
            cmdLock.Parameters.AddWithValue("@UserZakljucivanja", If(My.User.Name, ""))
            ' Storing the lock at 23:59:59 of the chosen day makes the whole day count as locked.
            cmdLock.Parameters.AddWithValue("@LockDatum", Format(LockDatum, "yyyy-MM-dd 23:59:59"))

            ' ExecuteScalar returns the first column of the echoed row, which is the new RB.
            Dim LockRB As Integer = cmdLock.ExecuteScalar
            'log
            Try
                ' A failure in LOG is swallowed, so a lock that is already written is still
                ' reported as successful.
                LOG(MT, 0, ml_string(4467, "ZAKLJUČAVANJE POSLOVNOG PERIODA: ") & Format(LockDatum, "dd.MM.yyyy"))
            Catch ex As Exception

            End Try

            Return True

            '-------------------------------------------
        Catch ex As Exception
            Return False
        End Try


    End Function


    '-----------------------------
    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus

    End Sub

    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        ' Enter acts like Tab and moves focus to the next control.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus

    End Sub

    ''' <summary>
    ''' Resets the grid, then sets the date range from ZadnjiLockDatum. The start date becomes the
    ''' day after the last lock, or the first day of the current month when the sentinel
    ''' DateSerial(2000, 1, 1) comes back. The end date becomes the last day of the start date's
    ''' year, so a lock on a year's final day moves both dates into the next year. Postavi runs
    ''' last. Any exception is swallowed.
    ''' </summary>
    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

        Try
            dtTmp.Clear()
            dgvPodaci.DataSource = dtTmp

            'datum lock-ova
            Dim myLockDatum As Date = DateSerial(2000, 1, 1)

            'potraži zadnji zaključani period poslovanja
            myLockDatum = ZadnjiLockDatum(cboMT.SelectedValue)

            If myLockDatum <> DateSerial(2000, 1, 1) Then
                'prikazi zadnji zaključani dan + 1dan
                dtpDatumOd.Value = Format(myLockDatum.AddDays(1), "yyyy-MM-dd 00:00:00")

            Else
                'prikazi datum od 1 dana tekućeg mjeseca
                dtpDatumOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)

            End If

            dtpDatumDo.Value = DateSerial(Year(dtpDatumOd.Value), 12, 31)

            'v11.2016
            Call Postavi()


        Catch ex As Exception

        End Try


    End Sub

    Private Sub dtpDatumDo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumDo.KeyDown
        ' Enter acts like Tab, the same as in cboMT_KeyDown.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub dtpDatumOd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumOd.KeyDown
        ' Enter acts like Tab, the same as in cboMT_KeyDown.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub dgvPodaci_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPodaci.CellContentClick

    End Sub


    Private Sub dgvPodaci_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvPodaci.DataBindingComplete

        ' Leaves no row highlighted after each rebind of dgvPodaci.
        dgvPodaci.ClearSelection()


    End Sub

    Private Sub dtpDatumOd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatumOd.ValueChanged
        ' Results built for the previous start date no longer apply, so the grid is emptied.
        dtTmp.Clear()
        dgvPodaci.DataSource = dtTmp

        'potraži zadnji zaključani period poslovanja
        'provjeri je li zadnji zaljacani period poslovanja veći od odabranog datuma
        PostaviLockDatum(cboMT.SelectedValue)

    End Sub
    '*******************************************************************************************
    'za odabrano MT postavi lock datum
    Private Sub PostaviLockDatum(ByVal MT As Long)
        ' Keeps dtpDatumOd after the last locked day of MT. Moving it to lock+1 raises
        ' ValueChanged once more, and there lockDatum is no longer greater than the start date, so
        ' the recursion stops after one extra pass. The sentinel DateSerial(2000, 1, 1) means no
        ' lock was found and leaves the date unchanged.
        Dim lockDatum As Date = DateSerial(2000, 1, 1)

        'potraži zadnji zaključani period poslovanja
        lockDatum = ZadnjiLockDatum(MT)
        'provjeri je li zadnji zaljacani period poslovanja veći od odabranog datuma

        'v11.2016
        If lockDatum > dtpDatumOd.Value And lockDatum <> DateSerial(2000, 1, 1) Then
            'prikazi zadnji zaključani dan + 1 dan
            dtpDatumOd.Value = Format(lockDatum.AddDays(1), "yyyy-MM-dd 00:00:00")
        End If

    End Sub

    Private Sub dtpDatumDo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatumDo.ValueChanged
        ' A changed end date makes the old results stale, so the grid is emptied.
        dtTmp.Clear()
        dgvPodaci.DataSource = dtTmp

    End Sub


    '========================= SYNC FUNKCIJE: =================================================================================================
    Private Function PostaviSyncStatus(ByVal mStatus As Integer, ByVal MT As Long) As Boolean

        ' Works on SyncStatus rows keyed by MT and IDLic, whose SO and SmartComm columns say who
        ' is using the MT. All commands here run on myConnection.
        Dim bRet As Boolean = True
        Dim sSql As String = ""
        Dim cmdSync As New SqlCommand("", myConnection)
        Dim dtSyncStatus As DataTable = Nothing


        Try
            ' mStatus 0 with MT -1 is the reset call: every row of this licence with SO 1 or 3
            ' goes back to 0, across all MTs.
            If mStatus = 0 And MT = -1 Then
                'schedule povratnog vraćanja statusa na SO=0, ako recimo ode program nasilno ugasit, moguce ga je vrati na 0.

                sSql = "Update SyncStatus SET SO = 0 where (SO = 1 or SO = 3) and IDLic = " & IDlicence
                cmdSync.CommandText = sSql
                cmdSync.ExecuteNonQuery()
                Return bRet
            End If

            'dohvati trenutni status SyncStatus i SmartComm
            'Trenutni status na MT mora biti 0 da bi se moglo zakljucati period, a SmartComm taj status nama nikad ne smije biti 1 jer nemoze sinhronizirati podatke
            'za taj period, jer smartcomm nema upisanih podataka.

            dtSyncStatus = SelectResult("Select * from SyncStatus where MT=" & MT & " and IDLic <> " & IDlicence, Nothing, True)
            ' Any row for this MT belonging to another licence blocks the claim and returns False.
            ' Only SO 1 and SO 2 produce an explanatory message; other SO values refuse silently.
            If dtSyncStatus.Rows.Count > 0 Then
                'status je zauzet s drugog racuna u licencama

                If dtSyncStatus.Rows(0).Item("SO") = 1 Then
                    XtraMessageBox.Show(ml_string(5740, "SMARTCOMM TRENUTNO RADI NA MJESTU TROŠKA ") & MT & "." & vbCrLf & vbCrLf & ml_string(5741, "ZAHTJEV ZA USPOREDBU PODATAKA JE ZADAN S DRUGOG RAČUNALA. LICENCA ( ") & dtSyncStatus.Rows(0).Item("IDLic") & " )", ml_string(5742, "PROVJERA STATUSA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                ElseIf dtSyncStatus.Rows(0).Item("SO") = 2 Then
                    XtraMessageBox.Show(ml_string(5740, "SMARTCOMM TRENUTNO RADI NA MJESTU TROŠKA ") & MT & "." & vbCrLf & vbCrLf & ml_string(5743, "ZAHTJEV ZA SINKRONIZACIJU PODATAKA JE ZADAN S DRUGOG RAČUNALA. LICENCA ( ") & dtSyncStatus.Rows(0).Item("IDLic") & " )", ml_string(5742, "PROVJERA STATUSA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

                Return False

            Else
                'isti racun je
                dtSyncStatus = SelectResult("Select * from SyncStatus where MT=" & MT & " and IDLic=" & IDlicence, Nothing, True)

                ' No row yet for this MT and licence, so one is created with SmartComm 0 and the
                ' requested SO.
                If dtSyncStatus.Rows.Count = 0 Then
                    'upis podatku jer nisu postojali u SyncStatus
                    sSql = "INSERT INTO SyncStatus (SmartComm,SO,MT,IDLic) Values (0," & mStatus & "," & MT & "," & IDlicence & ")"

                    cmdSync.CommandText = sSql
                    cmdSync.ExecuteNonQuery()

                Else
                    'dohvati podatke kako treba dalje
                    'smartcom postavljen je, ne moze se kreirati sync status
                    If dtSyncStatus.Rows(0).Item("SmartComm") = 1 Then
                        XtraMessageBox.Show(ml_string(5740, "SMARTCOMM TRENUTNO RADI NA MJESTU TROŠKA ") & MT & "." & vbCrLf & vbCrLf & ml_string(5744, "TRENUTNO NISTE U MOGUĆNOSTI USPOREDITI PODATKE"), ml_string(5742, "PROVJERA STATUSA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return False

                    ElseIf dtSyncStatus.Rows(0).Item("SmartComm") = 0 Then
                        'SO status zauzet je
                        If dtSyncStatus.Rows(0).Item("SO") = 2 Then
                            XtraMessageBox.Show(ml_string(5745, "SMARTCOMM TRENUTNO SINKRONIZIRA PODATKE ZA MJESTO TROŠKA ") & MT & ".", ml_string(5742, "PROVJERA STATUSA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Return False

                        Else
                            'update SyncStatus SO
                            sSql = "UPDATE SyncStatus SET SO=" & mStatus & " where MT=" & MT & " and IDLic=" & IDlicence
                            cmdSync.CommandText = sSql
                            cmdSync.ExecuteNonQuery()

                        End If

                    End If
                End If


            End If

            Return bRet


        Catch ex As Exception
            ' On any error, every SyncStatus row of this licence is deleted, for all MTs, before
            ' the error message is shown and False is returned.
            sSql = "DELETE from SyncStatus where IDLic = " & IDlicence
            cmdSync.CommandText = sSql
            cmdSync.ExecuteNonQuery()

            XtraMessageBox.Show(ml_string(5746, "GREŠKA PRI POSTAVLJANJU SYNC STATUSA!") & vbCrLf & vbCrLf & ex.Message, ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function
    '=======================================================================================================================================

End Class
