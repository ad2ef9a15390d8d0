' Compares documents between this database and the remote databases of the MT chosen in cboMT,
' over the chosen date range, and then sets the lock and sync buttons from the result.
' btnUsporedi_Click checks the input, sets the sync status and picks a path from the IDDB values
' in the MT's settings. On that path it calls GET_Podaci once per document type, each time with a
' pair of connections. Each call adds rows to the shared table dtTmp, which is bound to dgvPodaci
' only after all calls. Postavi must run after that binding, because it reads the Razlika column
' of the grid rows.
Imports DevExpress.XtraEditors

Partial Public Class frmSyncDB
    Inherits DevExpress.XtraEditors.XtraForm

    '******************************************************************************************************
    '******************************************************************************************************
    Private Sub btnUsporedi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUsporedi.Click
        ' An empty cboMT means no remote locations are defined, so there is nothing to compare.
        If cboMT.Items.Count = 0 Then
            XtraMessageBox.Show(ml_string(5724, "NEMA DEFINIRANIH UDALJENIH LOKACIJA"), ml_string(5725, "USPOREDBA I SYNC"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' Equal dates pass; only a start date after the end date is rejected.
            If dtpDatumOd.Value > dtpDatumDo.Value Then
                XtraMessageBox.Show(ml_string(5726, "DATUM OD MORA BITI MANJI OD DATUMA DO."), ml_string(5725, "USPOREDBA I SYNC"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                ' Answering No exits before any button or status change, so nothing has to be
                ' undone.
                If XtraMessageBox.Show(ml_string(3583, "JESTE LI SIGURNI !"), ml_string(5727, "USPOREDBA PODATAKA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then Exit Sub
                ' The buttons stay disabled through the whole comparison; each normal exit below
                ' calls EnableBtn and Postavi first.
                DisableBtn()

                ' PostaviSyncStatus with 1 is called for the selected MT before any data is read.
                ' A False return stops the run, restores the buttons and lets Postavi recalculate
                ' from the grid as it now stands.
                If PostaviSyncStatus(1, cboMT.SelectedValue) = False Then
                    EnableBtn()
                    Postavi()
                    Exit Sub
                End If

                ' dtTmp is cleared and rebound so rows from an earlier comparison do not mix with
                ' this run's results; the GET_Podaci calls below append to it.
                dtTmp.Clear()
                dgvPodaci.DataSource = dtTmp
                ' This call with False is paired with the call with True at the end. DoEvents lets
                ' the form repaint before the blocking database work starts.
                poruka_radim(False, "", "")
                Application.DoEvents()

                ' Without an entry in DictPostavkeRadaMT nothing is compared, and the Else branch
                ' warns the user.
                If DictPostavkeRadaMT.ContainsKey(cboMT.SelectedValue) = True Then
                    Dim p As clsPostavkeRadaMT = DictPostavkeRadaMT(cboMT.SelectedValue)

                    ' First path: this database is both the main one and the MT's own database.
                    ' Only the extra databases listed in UdaljeneKonekcije are compared here, and
                    ' only for type 19.
                    If p.IDDB_OVEBAZE = p.IDDB_GLAVNEDB And p.IDDB_OVEBAZE = p.IDDB_MTDB Then
                        ' MT passes through CLng, so only a number reaches the SQL. In IDDB each
                        ' apostrophe is doubled, so a'b becomes a''b. The condition IDDB <> leaves
                        ' out the main database's own row.
                        Dim DTotherDB As DataTable = SelectResult(" Select MT,BrBrivovik,SERVER,Baza,KorisnickoIme,Lozinka,Port,Server2,Port2,IDDB from UdaljeneKonekcije where MT =" & CLng(cboMT.SelectedValue) & " and IDDB <> '" & Replace(p.IDDB_GLAVNEDB, "'", "''") & "'", Nothing, True)
                        If DTotherDB.Rows.Count > 0 Then
                            For j As Integer = 0 To DTotherDB.Rows.Count - 1
                                Dim connString1 As String = ""
                                Dim connString2 As String = ""
                                ' A Port of 0 leaves the port out: Server srv1 with Port 0 gives
                                ' Data Source=srv1, and with Port 1433 it gives Data
                                ' Source=srv1,1433. The second string is built the same way from
                                ' Server2 and Port2, with the same database and credentials.
                                connString1 = "Data Source=" & DTotherDB.Rows(j)("Server") & IIf(DTotherDB.Rows(j)("Port") = 0, "", "," & DTotherDB.Rows(j)("Port")) & _
                                                    ";Initial Catalog=" & DTotherDB.Rows(j)("Baza") & _
                                                    ";Persist Security Info=True;User ID=" & DTotherDB.Rows(j)("KorisnickoIme") & ";Password=" & _
                                                    DTotherDB.Rows(j)("Lozinka") & ";Connect Timeout=10"
                                connString2 = "Data Source=" & DTotherDB.Rows(j)("Server2") & IIf(DTotherDB.Rows(j)("Port2") = 0, "", "," & DTotherDB.Rows(j)("Port2")) & _
                                                    ";Initial Catalog=" & DTotherDB.Rows(j)("Baza") & _
                                                    ";Persist Security Info=True;User ID=" & DTotherDB.Rows(j)("KorisnickoIme") & ";Password=" & _
                                                    DTotherDB.Rows(j)("Lozinka") & ";Connect Timeout=10"

                                ' A Nothing return means no connection was obtained; that extra
                                ' database is skipped and the loop moves on to the next row.
                                Dim conn1t As SqlClient.SqlConnection = SpojiSeNaUdaljenuKonekciju(connString1, connString2, cboMT.SelectedValue, cboMT.Text, DTotherDB.Rows(j)("BrBrivovik"))
                                If IsNothing(conn1t) Then
                                Else
                                    ' Type 19 is read from the extra database and compared with
                                    ' the central one. BrBrivovik tells the call which register
                                    ' database the rows belong to.
                                    GET_Podaci(19, cboMT.SelectedValue, DTotherDB.Rows(j)("BrBrivovik"), conn1t, myConnection, dtpDatumOd.Value, dtpDatumDo.Value)
                                    ' The connection is closed for each row, so an extra database
                                    ' holds a connection only while its type 19 comparison runs.
                                    If conn1t.State <> ConnectionState.Closed Then conn1t.Close()
                                End If
                            Next
                        End If
                        ' The grid is rebound after the loop so it shows every row GET_Podaci
                        ' added; SrediGrid is called after the binding.
                        dgvPodaci.DataSource = dtTmp
                        SrediGrid()
                    Else
                        ' Second path: this is the main database, but the MT has a database of its
                        ' own. The extra databases are compared as in the first path, then
                        ' document types 1 to 18 are compared against the MT database. If this
                        ' database is not the main one, neither path runs and the cleared dtTmp is
                        ' shown.
                        If p.IDDB_OVEBAZE = p.IDDB_GLAVNEDB And p.IDDB_OVEBAZE <> p.IDDB_MTDB Then
                            ' Same query and apostrophe escaping as in the first path.
                            Dim DTotherDB As DataTable = SelectResult(" Select MT,BrBrivovik,SERVER,Baza,KorisnickoIme,Lozinka,Port,Server2,Port2,IDDB from UdaljeneKonekcije where MT =" & CLng(cboMT.SelectedValue) & " and IDDB <> '" & Replace(p.IDDB_GLAVNEDB, "'", "''") & "'", Nothing, True)
                            If DTotherDB.Rows.Count > 0 Then
                                For j As Integer = 0 To DTotherDB.Rows.Count - 1
                                    Dim connString1 As String = ""
                                    Dim connString2 As String = ""
                                    connString1 = "Data Source=" & DTotherDB.Rows(j)("Server") & IIf(DTotherDB.Rows(j)("Port") = 0, "", "," & DTotherDB.Rows(j)("Port")) & _
                                                        ";Initial Catalog=" & DTotherDB.Rows(j)("Baza") & _
                                                        ";Persist Security Info=True;User ID=" & DTotherDB.Rows(j)("KorisnickoIme") & ";Password=" & _
                                                        DTotherDB.Rows(j)("Lozinka") & ";Connect Timeout=10"
                                    connString2 = "Data Source=" & DTotherDB.Rows(j)("Server2") & IIf(DTotherDB.Rows(j)("Port2") = 0, "", "," & DTotherDB.Rows(j)("Port2")) & _
                                                        ";Initial Catalog=" & DTotherDB.Rows(j)("Baza") & _
                                                        ";Persist Security Info=True;User ID=" & DTotherDB.Rows(j)("KorisnickoIme") & ";Password=" & _
                                                        DTotherDB.Rows(j)("Lozinka") & ";Connect Timeout=10"

                                    Dim conn1t As SqlClient.SqlConnection = SpojiSeNaUdaljenuKonekciju(connString1, connString2, cboMT.SelectedValue, cboMT.Text, DTotherDB.Rows(j)("BrBrivovik"))
                                    If IsNothing(conn1t) Then
                                    Else
                                        GET_Podaci(19, cboMT.SelectedValue, DTotherDB.Rows(j)("BrBrivovik"), conn1t, myConnection, dtpDatumOd.Value, dtpDatumDo.Value)
                                        If conn1t.State <> ConnectionState.Closed Then conn1t.Close()
                                    End If
                                Next
                            End If

                            'maticna na drugoj db
                            If p.MT_ULDOK = True Then
                                ' The order of the connection arguments to GET_Podaci sets the
                                ' direction. When MT_ULDOK is True, the MT database is passed
                                ' first and myConnection second; when it is False, the two are
                                ' swapped. The same rule holds for MT_IZL_DOK, MT_KALKTRG and
                                ' MT_KALKPRO below.
                                Dim conn11 As SqlClient.SqlConnection = SpojiSeNaUdaljenuKonekciju(p.MTDBConn1.ConnectionString, p.MTDBConn2.ConnectionString, cboMT.SelectedValue, cboMT.Text, 0)
                                ' If the location database cannot be reached, none of the
                                ' remaining document types are compared; the rows found so far are shown.
                                If IsNothing(conn11) Then
                                    GoTo PrikaziRazlike
                                End If
                                ' BrBrivovik 0 is used for the location's own database.
                                GET_Podaci(1, cboMT.SelectedValue, 0, conn11, myConnection, dtpDatumOd.Value, dtpDatumDo.Value)
                                GET_Podaci(2, cboMT.SelectedValue, 0, conn11, myConnection, dtpDatumOd.Value, dtpDatumDo.Value)
                                GET_Podaci(3, cboMT.SelectedValue, 0, conn11, myConnection, dtpDatumOd.Value, dtpDatumDo.Value)
                                GET_Podaci(4, cboMT.SelectedValue, 0, conn11, myConnection, dtpDatumOd.Value, dtpDatumDo.Value)
                                GET_Podaci(5, cboMT.SelectedValue, 0, conn11, myConnection, dtpDatumOd.Value, dtpDatumDo.Value)
                                GET_Podaci(6, cboMT.SelectedValue, 0, conn11, myConnection, dtpDatumOd.Value, dtpDatumDo.Value)
                                GET_Podaci(7, cboMT.SelectedValue, 0, conn11, myConnection, dtpDatumOd.Value, dtpDatumDo.Value)
                                GET_Podaci(8, cboMT.SelectedValue, 0, conn11, myConnection, dtpDatumOd.Value, dtpDatumDo.Value)
                                GET_Podaci(9, cboMT.SelectedValue, 0, conn11, myConnection, dtpDatumOd.Value, dtpDatumDo.Value)
                                GET_Podaci(10, cboMT.SelectedValue, 0, conn11, myConnection, dtpDatumOd.Value, dtpDatumDo.Value)
                                ' Each group opens its own connection to the MT database and
                                ' closes it before the next group connects, so only one such
                                ' connection is open at a time.
                                If conn11.State <> ConnectionState.Closed Then conn11.Close()
                            Else
                                Dim conn11 As SqlClient.SqlConnection = SpojiSeNaUdaljenuKonekciju(p.MTDBConn1.ConnectionString, p.MTDBConn2.ConnectionString, cboMT.SelectedValue, cboMT.Text, 0)
                                If IsNothing(conn11) Then
                                    GoTo PrikaziRazlike
                                End If
                                ' Same types 1 to 10, with myConnection as the first connection
                                ' and the MT database second.
                                GET_Podaci(1, cboMT.SelectedValue, 0, myConnection, conn11, dtpDatumOd.Value, dtpDatumDo.Value)
                                GET_Podaci(2, cboMT.SelectedValue, 0, myConnection, conn11, dtpDatumOd.Value, dtpDatumDo.Value)
                                GET_Podaci(3, cboMT.SelectedValue, 0, myConnection, conn11, dtpDatumOd.Value, dtpDatumDo.Value)
                                GET_Podaci(4, cboMT.SelectedValue, 0, myConnection, conn11, dtpDatumOd.Value, dtpDatumDo.Value)
                                GET_Podaci(5, cboMT.SelectedValue, 0, myConnection, conn11, dtpDatumOd.Value, dtpDatumDo.Value)
                                GET_Podaci(6, cboMT.SelectedValue, 0, myConnection, conn11, dtpDatumOd.Value, dtpDatumDo.Value)
                                GET_Podaci(7, cboMT.SelectedValue, 0, myConnection, conn11, dtpDatumOd.Value, dtpDatumDo.Value)
                                GET_Podaci(8, cboMT.SelectedValue, 0, myConnection, conn11, dtpDatumOd.Value, dtpDatumDo.Value)
                                GET_Podaci(9, cboMT.SelectedValue, 0, myConnection, conn11, dtpDatumOd.Value, dtpDatumDo.Value)
                                GET_Podaci(10, cboMT.SelectedValue, 0, myConnection, conn11, dtpDatumOd.Value, dtpDatumDo.Value)
                                If conn11.State <> ConnectionState.Closed Then conn11.Close()
                            End If

                            ' Types 11 to 14 and 18 form one group. A failed connection here skips
                            ' this group and every later one but keeps the rows already added for
                            ' types 1 to 10.
                            If p.MT_IZL_DOK = True Then
                                Dim conn12 As SqlClient.SqlConnection = SpojiSeNaUdaljenuKonekciju(p.MTDBConn1.ConnectionString, p.MTDBConn2.ConnectionString, cboMT.SelectedValue, cboMT.Text, 0)
                                If IsNothing(conn12) Then
                                    GoTo PrikaziRazlike
                                End If
                                GET_Podaci(11, cboMT.SelectedValue, 0, conn12, myConnection, dtpDatumOd.Value, dtpDatumDo.Value)
                                GET_Podaci(12, cboMT.SelectedValue, 0, conn12, myConnection, dtpDatumOd.Value, dtpDatumDo.Value)
                                GET_Podaci(13, cboMT.SelectedValue, 0, conn12, myConnection, dtpDatumOd.Value, dtpDatumDo.Value)
                                GET_Podaci(14, cboMT.SelectedValue, 0, conn12, myConnection, dtpDatumOd.Value, dtpDatumDo.Value)
                                GET_Podaci(18, cboMT.SelectedValue, 0, conn12, myConnection, dtpDatumOd.Value, dtpDatumDo.Value)
                                If conn12.State <> ConnectionState.Closed Then conn12.Close()
                            Else
                                Dim conn12 As SqlClient.SqlConnection = SpojiSeNaUdaljenuKonekciju(p.MTDBConn1.ConnectionString, p.MTDBConn2.ConnectionString, cboMT.SelectedValue, cboMT.Text, 0)
                                If IsNothing(conn12) Then
                                    GoTo PrikaziRazlike
                                End If
                                GET_Podaci(11, cboMT.SelectedValue, 0, myConnection, conn12, dtpDatumOd.Value, dtpDatumDo.Value)
                                GET_Podaci(12, cboMT.SelectedValue, 0, myConnection, conn12, dtpDatumOd.Value, dtpDatumDo.Value)
                                GET_Podaci(13, cboMT.SelectedValue, 0, myConnection, conn12, dtpDatumOd.Value, dtpDatumDo.Value)
                                GET_Podaci(14, cboMT.SelectedValue, 0, myConnection, conn12, dtpDatumOd.Value, dtpDatumDo.Value)
                                GET_Podaci(18, cboMT.SelectedValue, 0, myConnection, conn12, dtpDatumOd.Value, dtpDatumDo.Value)
                                If conn12.State <> ConnectionState.Closed Then conn12.Close()
                            End If

                            ' This group compares type 15 alone, with the direction chosen by
                            ' MT_KALKTRG.
                            If p.MT_KALKTRG = True Then
                                Dim conn13 As SqlClient.SqlConnection = SpojiSeNaUdaljenuKonekciju(p.MTDBConn1.ConnectionString, p.MTDBConn2.ConnectionString, cboMT.SelectedValue, cboMT.Text, 0)
                                If IsNothing(conn13) Then
                                    GoTo PrikaziRazlike
                                End If
                                GET_Podaci(15, cboMT.SelectedValue, 0, conn13, myConnection, dtpDatumOd.Value, dtpDatumDo.Value)
                                If conn13.State <> ConnectionState.Closed Then conn13.Close()
                            Else
                                Dim conn13 As SqlClient.SqlConnection = SpojiSeNaUdaljenuKonekciju(p.MTDBConn1.ConnectionString, p.MTDBConn2.ConnectionString, cboMT.SelectedValue, cboMT.Text, 0)
                                If IsNothing(conn13) Then
                                    GoTo PrikaziRazlike
                                End If
                                GET_Podaci(15, cboMT.SelectedValue, 0, myConnection, conn13, dtpDatumOd.Value, dtpDatumDo.Value)
                                If conn13.State <> ConnectionState.Closed Then conn13.Close()
                            End If

                            ' Types 16 and 17 form the last group; after it, control falls through
                            ' to PrikaziRazlike.
                            If p.MT_KALKPRO = True Then
                                Dim conn14 As SqlClient.SqlConnection = SpojiSeNaUdaljenuKonekciju(p.MTDBConn1.ConnectionString, p.MTDBConn2.ConnectionString, cboMT.SelectedValue, cboMT.Text, 0)
                                If IsNothing(conn14) Then
                                    GoTo PrikaziRazlike
                                End If
                                GET_Podaci(16, cboMT.SelectedValue, 0, conn14, myConnection, dtpDatumOd.Value, dtpDatumDo.Value)
                                GET_Podaci(17, cboMT.SelectedValue, 0, conn14, myConnection, dtpDatumOd.Value, dtpDatumDo.Value)
                                If conn14.State <> ConnectionState.Closed Then conn14.Close()
                            Else
                                Dim conn14 As SqlClient.SqlConnection = SpojiSeNaUdaljenuKonekciju(p.MTDBConn1.ConnectionString, p.MTDBConn2.ConnectionString, cboMT.SelectedValue, cboMT.Text, 0)
                                If IsNothing(conn14) Then
                                    GoTo PrikaziRazlike
                                End If
                                GET_Podaci(16, cboMT.SelectedValue, 0, myConnection, conn14, dtpDatumOd.Value, dtpDatumDo.Value)
                                GET_Podaci(17, cboMT.SelectedValue, 0, myConnection, conn14, dtpDatumOd.Value, dtpDatumDo.Value)
                                If conn14.State <> ConnectionState.Closed Then conn14.Close()
                            End If
                        End If
' Reached by normal fall-through, by any GoTo after a failed MT connection, and when this database
' is not the main one. In each case dtTmp holds whatever rows were added before that point.
PrikaziRazlike:
                        dgvPodaci.DataSource = dtTmp
                        SrediGrid()
                    End If
                Else
                    ' The buttons and the working message are restored before the warning appears,
                    ' so the form is usable once the warning is dismissed.
                    EnableBtn()
                    Postavi()
                    poruka_radim(True, "", "")
                    XtraMessageBox.Show(ml_string(5728, "ZA ODABRANO MJESTO TROŠKA NE POSTOJE POSTAVLJENE DOZVOLE RADA."), ml_string(5727, "USPOREDBA PODATAKA"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                ' Reached after either comparison path. Postavi must follow the grid binding
                ' above, because it reads the rows of dgvPodaci.
                EnableBtn()
                Postavi()
                poruka_radim(True, "", "")
            End If
        End If
    End Sub
    '******************************************************************************************************
    Private Sub Postavi()
        ' bezRazlike becomes True as soon as one grid row has Razlika equal to 1, and the scan
        ' stops at that row.
        Dim bezRazlike As Boolean = False
        ' An empty grid disables both lock and sync, since there is nothing to act on.
        If dgvPodaci.Rows.Count = 0 Then
            btnLock.Enabled = False
            btnSync.Enabled = False
        Else
            For i As Integer = 0 To dgvPodaci.Rows.Count - 1
                ' The check is against the cell value 1; any other value, including an empty cell,
                ' does not count.
                If dgvPodaci.Rows(i).Cells("Razlika").Value = 1 Then
                    bezRazlike = True
                    Exit For
                End If
            Next
            ' Example: rows with Razlika 0, 1, 0 stop the scan at the second row and enable only
            ' sync. Rows where no Razlika equals 1 enable only lock.
            If bezRazlike = True Then
                btnLock.Enabled = False
                btnSync.Enabled = True
            Else
                btnLock.Enabled = True
                btnSync.Enabled = False
            End If
        End If
    End Sub
    '******************************************************************************************************
End Class
