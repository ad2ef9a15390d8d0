' Pushes one master-data record, picked by a table number and an ID, out to every remote SQL
' Server database listed in UdaljeneKonekcije with AzurirajMaticnePodatke = 1. For each such row
' it opens the primary server or, failing that, the second one, then begins a transaction on
' whichever connection opened. Inside that transaction it deletes the remote rows for the ID and
' bulk copies in the rows that SelectResultThread or SelectResultPar return for the same ID, then
' commits. The delete must run before the copy and both must share the one transaction, so the
' remote set for the ID is replaced as a unit. The first failure at any step shows a message box
' and ends the whole call with False, and a registry setting can switch the copy off entirely.
Imports System.Data.SqlClient
Imports System.Data.Common
Imports System.Data.OleDb
Imports ADODB
Imports DevExpress.XtraEditors
Imports SmartSRVConector
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics
Imports DevExpress.XtraCharts
Imports SmartOffice.REST

Partial Module modSmartOffice

    'RBA1200479 Kopiranje artikala i pomocni METODE
    Public Function KopirajMaticnePodatkeUDrugeBaze(ByVal mBrojTablice As Integer, ByVal mID As Long) As Boolean
        '1-Artikli
        '2-Odjeli 
        '3-Adresar
        '4-IdentifikatoriGrupe
        '5-Identifikatori
        '6-Artikli_Identifikatori
        '7-Artikli_Akcija

        KopirajMaticnePodatkeUDrugeBaze = False
        ' GetSetting reads the per-user VB program setting and falls back to "0" when the key is
        ' missing, so copying is off unless the setting was saved with another value; while it is
        ' off, the function reports success without touching any remote database.
        If GetSetting("Bratenex", "OM", "KopirajMaticnePodatke", "0") = "0" Then Return True

        ' Holds the list of remote targets; the loop makes one pass per row, in ID order.
        Dim dt As DataTable = Nothing
        Dim cmdstring As String = ""
        Dim sSQLKonekcija As String = ""
        Dim i As Integer
        ' Set True when either K1 or K2 opens; it covers the second connection as well as the
        ' first, whatever its name says.
        Dim mKonekcija1OK As Boolean
        Dim cmd As SqlClient.SqlCommand
        ' K1 connects to Server/Port and K2 to Server2/Port2 of the current target row; both are
        ' recreated on each pass and closed at the end of the pass, and again in Finally.
        Dim K1 As SqlClient.SqlConnection = Nothing
        Dim K2 As SqlClient.SqlConnection = Nothing
        ' Reused for every source read; each branch overwrites it with the rows of the next table
        ' before copying them.
        Dim rsF As DataTable = Nothing

        Try
            ' Only targets flagged with AzurirajMaticnePodatke = 1 are visited; with no such rows
            ' the loop body never runs and the function returns True.
            dt = SelectResultThread("Select * from UdaljeneKonekcije where AzurirajMaticnePodatke = 1 order by ID")

            For i = 0 To dt.Rows.Count - 1

                ' Fresh connection objects for each target, so state from the previous target's
                ' connection is not carried over.
                K1 = New SqlClient.SqlConnection
                K2 = New SqlClient.SqlConnection

                mKonekcija1OK = False

                ' Builds the primary connection string from the target row. A Port of 0 adds no
                ' port, so Server "srv" with Port 0 gives "Data Source=srv", while Port 1433 gives
                ' "Data Source=srv,1433". Database name, user name and password come from the same
                ' row and are reused for the second server.
                sSQLKonekcija = "Data Source=" & dt.Rows(i).Item("Server") & IIf(dt.Rows(i).Item("Port") = 0, "", "," & dt.Rows(i).Item("Port")) & ";Initial Catalog=" & dt.Rows(i).Item("Baza") & ";Persist Security Info=True;User ID=" & dt.Rows(i).Item("KorisnickoIme") & ";Password=" & dt.Rows(i).Item("Lozinka") & ";Connect Timeout=10"
                K1.ConnectionString = sSQLKonekcija

                ' The True call with empty texts comes before each False call that passes the
                ' connecting text, and again after each connection attempt, whatever its result.
                Call poruka_radim(True, "", "")
                Call poruka_radim(False, ml_string(6094, "SPAJAM SE NA CENTRALU - KONEKCIJA 1"), "")
                ' DoEvents lets the form process pending messages so the status text can be
                ' painted before the connection attempt blocks the thread.
                Application.DoEvents()
                ' Records which connection opened, 1 for K1 and 2 for K2; every later step uses it
                ' to pick the command, the transaction and the bulk-copy connection.
                Dim mKojaKonekcijaRadi As Integer = 0
                ' The second server is tried only when QuickOpen reports that K1 did not open.
                If clsTrySQLConnect.QuickOpen(K1, 5) Then
                    mKonekcija1OK = True
                    mKojaKonekcijaRadi = 1
                    Call poruka_radim(True, "", "")
                Else
                    ' Fallback string built the same way, but from Server2 and Port2; the database
                    ' name and credentials are the same as for the first server.
                    sSQLKonekcija = "Data Source=" & dt.Rows(i).Item("Server2") & IIf(dt.Rows(i).Item("Port2") = 0, "", "," & dt.Rows(i).Item("Port2")) & ";Initial Catalog=" & dt.Rows(i).Item("Baza") & ";Persist Security Info=True;User ID=" & dt.Rows(i).Item("KorisnickoIme") & ";Password=" & dt.Rows(i).Item("Lozinka") & ";Connect Timeout=10"
                    K2.ConnectionString = sSQLKonekcija
                    Call poruka_radim(True, "", "")
                    Call poruka_radim(False, ml_string(6095, "SPAJAM SE NA CENTRALU - KONEKCIJA 2"), "")
                    Application.DoEvents()
                    ' If K2 also fails, the user gets a message and the check below returns False,
                    ' so no later target row is attempted.
                    If clsTrySQLConnect.QuickOpen(K2, 5) Then
                        mKonekcija1OK = True
                        mKojaKonekcijaRadi = 2
                        Call poruka_radim(True, "", "")
                    Else
                        mKonekcija1OK = False
                        Call poruka_radim(True, "", "")
                        ' Any connection left open is closed before the modal message is shown.
                        If K1.State = ConnectionState.Open Then K1.Close()
                        If K2.State = ConnectionState.Open Then K2.Close()
                        XtraMessageBox.Show(ml_string(6096, "NE MOGU SE SPOJITI NA CENTRALU"), "SmartOffice", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    End If
                End If

                ' A target that cannot be reached ends the whole call; targets earlier in the loop
                ' have already been committed and stay changed.
                If mKonekcija1OK = False Then Return False

                ' cmdstring is still empty on the first pass, but CommandText is assigned before
                ' every ExecuteNonQuery, so that initial text is never run.
                If mKojaKonekcijaRadi = 1 Then
                    cmd = New SqlClient.SqlCommand(cmdstring, K1)
                Else
                    cmd = New SqlClient.SqlCommand(cmdstring, K2)
                End If

                ' One transaction per target: every delete and bulk copy of the chosen branch
                ' joins it, and nothing becomes permanent on the remote side until the Commit at
                ' the end of that branch.
                Dim trans As SqlClient.SqlTransaction = Nothing
                If mKojaKonekcijaRadi = 1 Then
                    trans = K1.BeginTransaction
                Else
                    trans = K2.BeginTransaction
                End If
                ' SqlClient refuses to run a command on a connection that has a pending local
                ' transaction unless the command is enlisted in it, so this assignment must come
                ' before the first ExecuteNonQuery.
                cmd.Transaction = trans

                ' Each branch below keeps the same order: delete the remote rows for mID, read the
                ' matching source rows, bulk copy them if there are any, then commit. When the
                ' source read returns no rows, only the delete is committed, so the remote side
                ' ends up without that ID.
                If mBrojTablice = 1 Then '1-Artikli

                    Try
                        ' The article and its five dependent tables are cleared in one block.
                        ' Artikli is matched on ID and the others on IDArtikla, so mID 42 removes
                        ' Artikli.ID = 42 and every row with IDArtikla = 42 in the other five
                        ' tables.
                        cmdstring = "DELETE FROM Artikli where ID = " & mID
                        cmd.CommandText = cmdstring
                        cmd.ExecuteNonQuery()
                        cmdstring = "DELETE FROM Artikli_Dobavljaci where IDArtikla = " & mID
                        cmd.CommandText = cmdstring
                        cmd.ExecuteNonQuery()
                        cmdstring = "DELETE FROM Artikli_Dodatno where IDArtikla = " & mID
                        cmd.CommandText = cmdstring
                        cmd.ExecuteNonQuery()
                        cmdstring = "DELETE FROM EAN where IDArtikla = " & mID
                        cmd.CommandText = cmdstring
                        cmd.ExecuteNonQuery()
                        cmdstring = "DELETE FROM Artikli_Identifikatori where IDArtikla = " & mID
                        cmd.CommandText = cmdstring
                        cmd.ExecuteNonQuery()
                        cmdstring = "DELETE FROM Artikli_Akcija where IDArtikla = " & mID
                        cmd.CommandText = cmdstring
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        ' A failed delete returns with the transaction still uncommitted; the
                        ' connection is then closed in Finally.
                        XtraMessageBox.Show((ml_string(6097, "GREŠKA PRI BRISANJU ARTIKLA !") & vbCrLf & "ID: " & mID & vbCrLf & ex.Message), ml_string(6098, "KOPIRENJE MATIČNIH PODATAKA NA UDALJENE LOKACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End Try

                    ' Each of the six tables is re-read and copied separately, in the same order
                    ' as the deletes, and each has its own error message.
                    rsF = SelectResultThread("Select * from Artikli where ID=" & mID)
                    If rsF.Rows.Count > 0 Then
                        ' Only Artikli, Proizvodjac, ZemljaPodrijetla, Uvoznik, Sastav, Adresar
                        ' and JMJ are wrapped in mIdentityON/mIdentityOFF; the other tables are
                        ' copied without that pair.
                        Call mIdentityON("Artikli")
                        Try
                            ' KeepIdentity writes the source ID values instead of letting the
                            ' remote table generate new ones, which keeps mID the same on both
                            ' sides. The connection passed must be the one that owns trans, and
                            ' mKojaKonekcijaRadi picks K1 or K2 to match the connection on which
                            ' trans was begun.
                            Dim bulkCopy As New SqlClient.SqlBulkCopy(IIf(mKojaKonekcijaRadi = 1, K1, K2), SqlBulkCopyOptions.KeepIdentity, trans)
                            ' Maps every source column to the destination column of the same name.
                            ' Column order may therefore differ between the databases, but each
                            ' source column must exist on the remote table or WriteToServer fails.
                            For k As Integer = 0 To rsF.Columns.Count - 1
                                bulkCopy.ColumnMappings.Add(rsF.Columns(k).ColumnName, rsF.Columns(k).ColumnName)
                            Next
                            bulkCopy.DestinationTableName = "Artikli"
                            ' Sends every row of rsF within trans; a failure here is caught below,
                            ' before Commit can run.
                            bulkCopy.WriteToServer(rsF)
                            ' mIdentityOFF is called here on success and again in the Catch, so
                            ' each mIdentityON is followed by an mIdentityOFF on both paths.
                            Call mIdentityOFF("Artikli")
                        Catch ex As Exception
                            Call mIdentityOFF("Artikli")
                            XtraMessageBox.Show(ml_string(6099, "GREŠKA ARTIKLI !") & vbCrLf & vbCrLf & ex.Message, ml_string(6098, "KOPIRENJE MATIČNIH PODATAKA NA UDALJENE LOKACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ' Returning here skips the remaining tables and the Commit, so the
                            ' deletes made above never become permanent.
                            Return False
                        End Try
                    End If

                    ' Supplier rows for the article, replaced as a whole set because every row
                    ' with IDArtikla = mID was deleted above.
                    rsF = SelectResultThread("Select * from Artikli_Dobavljaci where IDArtikla=" & mID)
                    If rsF.Rows.Count > 0 Then
                        Try
                            Dim bulkCopy As New SqlClient.SqlBulkCopy(IIf(mKojaKonekcijaRadi = 1, K1, K2), SqlBulkCopyOptions.KeepIdentity, trans)
                            For k As Integer = 0 To rsF.Columns.Count - 1
                                bulkCopy.ColumnMappings.Add(rsF.Columns(k).ColumnName, rsF.Columns(k).ColumnName)
                            Next
                            bulkCopy.DestinationTableName = "Artikli_Dobavljaci"
                            bulkCopy.WriteToServer(rsF)
                        Catch ex As Exception
                            XtraMessageBox.Show(ml_string(6100, "GREŠKA ARTIKLI DOBAVLJAČI !") & vbCrLf & vbCrLf & ex.Message, ml_string(6098, "KOPIRENJE MATIČNIH PODATAKA NA UDALJENE LOKACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return False
                        End Try
                    End If

                    ' Additional article data, copied only when the source has rows for this
                    ' article.
                    rsF = SelectResultThread("Select * from Artikli_Dodatno where IDArtikla=" & mID)
                    If rsF.Rows.Count > 0 Then
                        Try
                            Dim bulkCopy As New SqlClient.SqlBulkCopy(IIf(mKojaKonekcijaRadi = 1, K1, K2), SqlBulkCopyOptions.KeepIdentity, trans)
                            For k As Integer = 0 To rsF.Columns.Count - 1
                                bulkCopy.ColumnMappings.Add(rsF.Columns(k).ColumnName, rsF.Columns(k).ColumnName)
                            Next
                            bulkCopy.DestinationTableName = "Artikli_Dodatno"
                            bulkCopy.WriteToServer(rsF)
                        Catch ex As Exception
                            XtraMessageBox.Show(ml_string(6101, "GREŠKA ARTIKLI DODATNO !") & vbCrLf & vbCrLf & ex.Message, ml_string(6098, "KOPIRENJE MATIČNIH PODATAKA NA UDALJENE LOKACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return False
                        End Try
                    End If

                    ' Barcode rows; every row returned for the article goes to the server in a
                    ' single WriteToServer call.
                    rsF = SelectResultThread("Select * from EAN where IDArtikla=" & mID)
                    If rsF.Rows.Count > 0 Then
                        Try
                            Dim bulkCopy As New SqlClient.SqlBulkCopy(IIf(mKojaKonekcijaRadi = 1, K1, K2), SqlBulkCopyOptions.KeepIdentity, trans)
                            For k As Integer = 0 To rsF.Columns.Count - 1
                                bulkCopy.ColumnMappings.Add(rsF.Columns(k).ColumnName, rsF.Columns(k).ColumnName)
                            Next
                            bulkCopy.DestinationTableName = "EAN"
                            bulkCopy.WriteToServer(rsF)
                        Catch ex As Exception
                            XtraMessageBox.Show(ml_string(6102, "GREŠKA EAN !") & vbCrLf & vbCrLf & ex.Message, ml_string(6098, "KOPIRENJE MATIČNIH PODATAKA NA UDALJENE LOKACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return False
                        End Try
                    End If

                    ' Identifier links of the article, copied with the same name-based column
                    ' mapping.
                    rsF = SelectResultThread("Select * from Artikli_Identifikatori where IDArtikla=" & mID)
                    If rsF.Rows.Count > 0 Then
                        Try
                            Dim bulkCopy As New SqlClient.SqlBulkCopy(IIf(mKojaKonekcijaRadi = 1, K1, K2), SqlBulkCopyOptions.KeepIdentity, trans)
                            For k As Integer = 0 To rsF.Columns.Count - 1
                                bulkCopy.ColumnMappings.Add(rsF.Columns(k).ColumnName, rsF.Columns(k).ColumnName)
                            Next
                            bulkCopy.DestinationTableName = "Artikli_Identifikatori"
                            bulkCopy.WriteToServer(rsF)
                        Catch ex As Exception
                            XtraMessageBox.Show(ml_string(6103, "GREŠKA ARTIKLI IDENTIFIKATORI !") & vbCrLf & vbCrLf & ex.Message, ml_string(6098, "KOPIRENJE MATIČNIH PODATAKA NA UDALJENE LOKACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return False
                        End Try
                    End If

                    ' Promotion rows are the last of the six tables; a failure here still discards
                    ' all earlier deletes and copies for this target.
                    rsF = SelectResultThread("Select * from Artikli_Akcija where IDArtikla=" & mID)
                    If rsF.Rows.Count > 0 Then
                        Try
                            Dim bulkCopy As New SqlClient.SqlBulkCopy(IIf(mKojaKonekcijaRadi = 1, K1, K2), SqlBulkCopyOptions.KeepIdentity, trans)
                            For k As Integer = 0 To rsF.Columns.Count - 1
                                bulkCopy.ColumnMappings.Add(rsF.Columns(k).ColumnName, rsF.Columns(k).ColumnName)
                            Next
                            bulkCopy.DestinationTableName = "Artikli_Akcija"
                            bulkCopy.WriteToServer(rsF)
                        Catch ex As Exception
                            XtraMessageBox.Show(ml_string(6104, "GREŠKA ARTIKLI AKCIJA !") & vbCrLf & vbCrLf & ex.Message, ml_string(6098, "KOPIRENJE MATIČNIH PODATAKA NA UDALJENE LOKACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return False
                        End Try
                    End If

                    ' Commit runs only after all six tables have been copied, so the remote
                    ' article is replaced completely or not at all.
                    trans.Commit()

                ElseIf mBrojTablice = 2 Then '2-Odjeli

                    Try
                        ' Departments: a single row keyed by ID, copied without the
                        ' mIdentityON/OFF pair.
                        cmdstring = "DELETE FROM Odjeli where ID = " & mID
                        cmd.CommandText = cmdstring
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        XtraMessageBox.Show((ml_string(4704, "GREŠKA PRI BRISANJU ODJELA !") & vbCrLf & "ID: " & mID & vbCrLf & ex.Message), ml_string(6098, "KOPIRENJE MATIČNIH PODATAKA NA UDALJENE LOKACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End Try

                    rsF = SelectResultThread("Select * from Odjeli where ID=" & mID)
                    ' With no source row, only the delete above is committed and the department no
                    ' longer exists on the remote side.
                    If rsF.Rows.Count > 0 Then
                        Try
                            Dim bulkCopy As New SqlClient.SqlBulkCopy(IIf(mKojaKonekcijaRadi = 1, K1, K2), SqlBulkCopyOptions.KeepIdentity, trans)
                            For k As Integer = 0 To rsF.Columns.Count - 1
                                bulkCopy.ColumnMappings.Add(rsF.Columns(k).ColumnName, rsF.Columns(k).ColumnName)
                            Next
                            bulkCopy.DestinationTableName = "Odjeli"
                            bulkCopy.WriteToServer(rsF)
                        Catch ex As Exception
                            XtraMessageBox.Show(ml_string(6105, "GREŠKA ODJELI !") & vbCrLf & vbCrLf & ex.Message, ml_string(6098, "KOPIRENJE MATIČNIH PODATAKA NA UDALJENE LOKACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return False
                        End Try
                    End If

                    trans.Commit()

                ElseIf mBrojTablice = 10 Then '10-Proizvodjac

                    Try
                        ' Manufacturers follow the same delete, read, copy, commit order as
                        ' articles, but for one table only.
                        cmdstring = "DELETE FROM Proizvodjac where ID = " & mID
                        cmd.CommandText = cmdstring
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        XtraMessageBox.Show((ml_string(6106, "GREŠKA PRI BRISANJU PROIZVOĐAČA !") & vbCrLf & "ID: " & mID & vbCrLf & ex.Message), ml_string(6098, "KOPIRENJE MATIČNIH PODATAKA NA UDALJENE LOKACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End Try

                    rsF = SelectResultThread("Select * from Proizvodjac where ID=" & mID)
                    If rsF.Rows.Count > 0 Then
                        ' mIdentityON is called before the bulk copy is built, and its matching
                        ' mIdentityOFF runs on both the success and the error path below.
                        Call mIdentityON("Proizvodjac")
                        Try
                            Dim bulkCopy As New SqlClient.SqlBulkCopy(IIf(mKojaKonekcijaRadi = 1, K1, K2), SqlBulkCopyOptions.KeepIdentity, trans)
                            For k As Integer = 0 To rsF.Columns.Count - 1
                                bulkCopy.ColumnMappings.Add(rsF.Columns(k).ColumnName, rsF.Columns(k).ColumnName)
                            Next
                            bulkCopy.DestinationTableName = "Proizvodjac"
                            bulkCopy.WriteToServer(rsF)
                            Call mIdentityOFF("Proizvodjac")
                        Catch ex As Exception
                            Call mIdentityOFF("Proizvodjac")
                            XtraMessageBox.Show(ml_string(6107, "GREŠKA PROIZVOĐAČ !") & vbCrLf & vbCrLf & ex.Message, ml_string(6098, "KOPIRENJE MATIČNIH PODATAKA NA UDALJENE LOKACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return False
                        End Try
                    End If

                    trans.Commit()

                ElseIf mBrojTablice = 11 Then '11-ZemljaPodrijetla

                    Try
                        ' Countries of origin use the same one-table pattern as Proizvodjac, keyed
                        ' by ID.
                        cmdstring = "DELETE FROM ZemljaPodrijetla where ID = " & mID
                        cmd.CommandText = cmdstring
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        XtraMessageBox.Show((ml_string(6108, "GREŠKA PRI BRISANJU ZEMLJE PODRIJETLA !") & vbCrLf & "ID: " & mID & vbCrLf & ex.Message), ml_string(6098, "KOPIRENJE MATIČNIH PODATAKA NA UDALJENE LOKACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End Try

                    rsF = SelectResultThread("Select * from ZemljaPodrijetla where ID=" & mID)
                    If rsF.Rows.Count > 0 Then
                        ' As with Proizvodjac, the bulk copy runs between mIdentityON and
                        ' mIdentityOFF for this table.
                        Call mIdentityON("ZemljaPodrijetla")
                        Try
                            Dim bulkCopy As New SqlClient.SqlBulkCopy(IIf(mKojaKonekcijaRadi = 1, K1, K2), SqlBulkCopyOptions.KeepIdentity, trans)
                            For k As Integer = 0 To rsF.Columns.Count - 1
                                bulkCopy.ColumnMappings.Add(rsF.Columns(k).ColumnName, rsF.Columns(k).ColumnName)
                            Next
                            bulkCopy.DestinationTableName = "ZemljaPodrijetla"
                            bulkCopy.WriteToServer(rsF)
                            Call mIdentityOFF("ZemljaPodrijetla")
                        Catch ex As Exception
                            Call mIdentityOFF("ZemljaPodrijetla")
                            XtraMessageBox.Show(ml_string(6109, "GREŠKA ZEMLJA PODRIJETLA !") & vbCrLf & vbCrLf & ex.Message, ml_string(6098, "KOPIRENJE MATIČNIH PODATAKA NA UDALJENE LOKACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return False
                        End Try
                    End If

                    trans.Commit()

                ElseIf mBrojTablice = 12 Then '12-Uvoznik

                    Try
                        ' Importers, keyed by ID; the row is deleted and re-copied with its
                        ' original ID value.
                        cmdstring = "DELETE FROM Uvoznik where ID = " & mID
                        cmd.CommandText = cmdstring
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        XtraMessageBox.Show((ml_string(6110, "GREŠKA PRI BRISANJU UVOZNIKA !") & vbCrLf & "ID: " & mID & vbCrLf & ex.Message), ml_string(6098, "KOPIRENJE MATIČNIH PODATAKA NA UDALJENE LOKACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End Try

                    rsF = SelectResultThread("Select * from Uvoznik where ID=" & mID)
                    If rsF.Rows.Count > 0 Then
                        Call mIdentityON("Uvoznik")
                        Try
                            Dim bulkCopy As New SqlClient.SqlBulkCopy(IIf(mKojaKonekcijaRadi = 1, K1, K2), SqlBulkCopyOptions.KeepIdentity, trans)
                            For k As Integer = 0 To rsF.Columns.Count - 1
                                bulkCopy.ColumnMappings.Add(rsF.Columns(k).ColumnName, rsF.Columns(k).ColumnName)
                            Next
                            bulkCopy.DestinationTableName = "Uvoznik"
                            bulkCopy.WriteToServer(rsF)
                            Call mIdentityOFF("Uvoznik")
                        Catch ex As Exception
                            Call mIdentityOFF("Uvoznik")
                            XtraMessageBox.Show(ml_string(6111, "GREŠKA UVOZNIK !") & vbCrLf & vbCrLf & ex.Message, ml_string(6098, "KOPIRENJE MATIČNIH PODATAKA NA UDALJENE LOKACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return False
                        End Try
                    End If

                    trans.Commit()

                ElseIf mBrojTablice = 13 Then ' 13-Sastav

                    Try
                        ' Composition entries, keyed by ID, handled exactly like Uvoznik.
                        cmdstring = "DELETE FROM Sastav where ID = " & mID
                        cmd.CommandText = cmdstring
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        XtraMessageBox.Show((ml_string(6112, "GREŠKA PRI BRISANJU SASTAVA !") & vbCrLf & "ID: " & mID & vbCrLf & ex.Message), ml_string(6098, "KOPIRENJE MATIČNIH PODATAKA NA UDALJENE LOKACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End Try

                    rsF = SelectResultThread("Select * from Sastav where ID=" & mID)
                    If rsF.Rows.Count > 0 Then
                        Call mIdentityON("Sastav")
                        Try
                            Dim bulkCopy As New SqlClient.SqlBulkCopy(IIf(mKojaKonekcijaRadi = 1, K1, K2), SqlBulkCopyOptions.KeepIdentity, trans)
                            For k As Integer = 0 To rsF.Columns.Count - 1
                                bulkCopy.ColumnMappings.Add(rsF.Columns(k).ColumnName, rsF.Columns(k).ColumnName)
                            Next
                            bulkCopy.DestinationTableName = "Sastav"
                            bulkCopy.WriteToServer(rsF)
                            Call mIdentityOFF("Sastav")
                        Catch ex As Exception
                            Call mIdentityOFF("Sastav")
                            XtraMessageBox.Show(ml_string(6113, "GREŠKA SASTAV !") & vbCrLf & vbCrLf & ex.Message, ml_string(6098, "KOPIRENJE MATIČNIH PODATAKA NA UDALJENE LOKACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return False
                        End Try
                    End If

                    trans.Commit()

                ElseIf mBrojTablice = 3 Then '3-Adresar

                    Try
                        ' Address book entry keyed by ID; on a copy failure the deletion stays
                        ' only inside the uncommitted transaction.
                        cmdstring = "DELETE FROM Adresar where ID = " & mID
                        cmd.CommandText = cmdstring
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        XtraMessageBox.Show((ml_string(6114, "GREŠKA PRI BRISANJU ADRESARA !") & vbCrLf & "ID: " & mID & vbCrLf & ex.Message), ml_string(6098, "KOPIRENJE MATIČNIH PODATAKA NA UDALJENE LOKACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End Try

                    rsF = SelectResultThread("Select * from Adresar where ID=" & mID)
                    If rsF.Rows.Count > 0 Then
                        Call mIdentityON("Adresar")
                        Try
                            Dim bulkCopy As New SqlClient.SqlBulkCopy(IIf(mKojaKonekcijaRadi = 1, K1, K2), SqlBulkCopyOptions.KeepIdentity, trans)
                            For k As Integer = 0 To rsF.Columns.Count - 1
                                bulkCopy.ColumnMappings.Add(rsF.Columns(k).ColumnName, rsF.Columns(k).ColumnName)
                            Next
                            bulkCopy.DestinationTableName = "Adresar"
                            bulkCopy.WriteToServer(rsF)
                            Call mIdentityOFF("Adresar")
                        Catch ex As Exception
                            Call mIdentityOFF("Adresar")
                            XtraMessageBox.Show(ml_string(6115, "GREŠKA ADRESAR !") & vbCrLf & vbCrLf & ex.Message, ml_string(6098, "KOPIRENJE MATIČNIH PODATAKA NA UDALJENE LOKACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return False
                        End Try
                    End If

                    trans.Commit()

                ElseIf mBrojTablice = 4 Then '4-IdentifikatoriGrupe

                    Try
                        ' Keyed by IDGrupe rather than ID, so every row of the group is deleted
                        ' and every row the source has for that group is copied back; with mID 5,
                        ' all rows where IDGrupe = 5 are replaced.
                        cmdstring = "DELETE FROM IdentifikatoriGrupe where IDGrupe = " & mID
                        cmd.CommandText = cmdstring
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        XtraMessageBox.Show((ml_string(6116, "GREŠKA PRI BRISANJU IdentifikatoriGrupe !") & vbCrLf & "ID: " & mID & vbCrLf & ex.Message), ml_string(6098, "KOPIRENJE MATIČNIH PODATAKA NA UDALJENE LOKACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End Try

                    rsF = SelectResultThread("Select * from IdentifikatoriGrupe where IDGrupe=" & mID)
                    ' Copied without the mIdentityON/OFF pair, unlike the single-row tables keyed
                    ' by ID.
                    If rsF.Rows.Count > 0 Then
                        Try
                            Dim bulkCopy As New SqlClient.SqlBulkCopy(IIf(mKojaKonekcijaRadi = 1, K1, K2), SqlBulkCopyOptions.KeepIdentity, trans)
                            For k As Integer = 0 To rsF.Columns.Count - 1
                                bulkCopy.ColumnMappings.Add(rsF.Columns(k).ColumnName, rsF.Columns(k).ColumnName)
                            Next
                            bulkCopy.DestinationTableName = "IdentifikatoriGrupe"
                            bulkCopy.WriteToServer(rsF)
                        Catch ex As Exception
                            XtraMessageBox.Show(ml_string(6117, "GREŠKA IdentifikatoriGrupe !") & vbCrLf & vbCrLf & ex.Message, ml_string(6098, "KOPIRENJE MATIČNIH PODATAKA NA UDALJENE LOKACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return False
                        End Try
                    End If

                    trans.Commit()

                ElseIf mBrojTablice = 5 Then '5-Identifikatori

                    Try
                        ' Identifikatori are also replaced as the whole set of rows whose IDGrupe
                        ' equals mID, not by their own ID.
                        cmdstring = "DELETE FROM Identifikatori where IDGrupe = " & mID
                        cmd.CommandText = cmdstring
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        XtraMessageBox.Show((ml_string(6118, "GREŠKA PRI BRISANJU Identifikatori !") & vbCrLf & "ID: " & mID & vbCrLf & ex.Message), ml_string(6098, "KOPIRENJE MATIČNIH PODATAKA NA UDALJENE LOKACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End Try

                    rsF = SelectResultThread("Select * from Identifikatori where IDGrupe=" & mID)
                    If rsF.Rows.Count > 0 Then
                        Try
                            Dim bulkCopy As New SqlClient.SqlBulkCopy(IIf(mKojaKonekcijaRadi = 1, K1, K2), SqlBulkCopyOptions.KeepIdentity, trans)
                            For k As Integer = 0 To rsF.Columns.Count - 1
                                bulkCopy.ColumnMappings.Add(rsF.Columns(k).ColumnName, rsF.Columns(k).ColumnName)
                            Next
                            bulkCopy.DestinationTableName = "Identifikatori"
                            bulkCopy.WriteToServer(rsF)
                        Catch ex As Exception
                            XtraMessageBox.Show(ml_string(6119, "GREŠKA Identifikatori !") & vbCrLf & vbCrLf & ex.Message, ml_string(6098, "KOPIRENJE MATIČNIH PODATAKA NA UDALJENE LOKACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return False
                        End Try
                    End If

                    trans.Commit()

                ElseIf mBrojTablice = 6 Then '6-Artikli_Identifikatori

                    Try
                        ' Replaces only the identifier links of one article; unlike branch 1, the
                        ' article row and its other tables are left as they are on the remote
                        ' side.
                        cmdstring = "DELETE FROM Artikli_Identifikatori where IDArtikla = " & mID
                        cmd.CommandText = cmdstring
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        XtraMessageBox.Show((ml_string(6120, "GREŠKA PRI BRISANJU Artikli_Identifikatori !") & vbCrLf & "ID: " & mID & vbCrLf & ex.Message), ml_string(6098, "KOPIRENJE MATIČNIH PODATAKA NA UDALJENE LOKACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End Try

                    rsF = SelectResultThread("Select * from Artikli_Identifikatori where IDArtikla=" & mID)
                    If rsF.Rows.Count > 0 Then
                        Try
                            Dim bulkCopy As New SqlClient.SqlBulkCopy(IIf(mKojaKonekcijaRadi = 1, K1, K2), SqlBulkCopyOptions.KeepIdentity, trans)
                            For k As Integer = 0 To rsF.Columns.Count - 1
                                bulkCopy.ColumnMappings.Add(rsF.Columns(k).ColumnName, rsF.Columns(k).ColumnName)
                            Next
                            bulkCopy.DestinationTableName = "Artikli_Identifikatori"
                            bulkCopy.WriteToServer(rsF)
                        Catch ex As Exception
                            XtraMessageBox.Show(ml_string(6103, "GREŠKA ARTIKLI IDENTIFIKATORI !") & vbCrLf & vbCrLf & ex.Message, ml_string(6098, "KOPIRENJE MATIČNIH PODATAKA NA UDALJENE LOKACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return False
                        End Try
                    End If

                    trans.Commit()

                ElseIf mBrojTablice = 7 Then '7-Artikli_Akcija

                    Try
                        ' Promotion rows for one article; all rows with IDArtikla = mID are
                        ' replaced and nothing else is touched.
                        cmdstring = "DELETE FROM Artikli_Akcija where IDArtikla = " & mID
                        cmd.CommandText = cmdstring
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        XtraMessageBox.Show((ml_string(6121, "GREŠKA PRI BRISANJU Artikli_Akcija !") & vbCrLf & "ID: " & mID & vbCrLf & ex.Message), ml_string(6098, "KOPIRENJE MATIČNIH PODATAKA NA UDALJENE LOKACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End Try

                    rsF = SelectResultThread("Select * from Artikli_Akcija where IDArtikla=" & mID)
                    If rsF.Rows.Count > 0 Then
                        Try
                            Dim bulkCopy As New SqlClient.SqlBulkCopy(IIf(mKojaKonekcijaRadi = 1, K1, K2), SqlBulkCopyOptions.KeepIdentity, trans)
                            For k As Integer = 0 To rsF.Columns.Count - 1
                                bulkCopy.ColumnMappings.Add(rsF.Columns(k).ColumnName, rsF.Columns(k).ColumnName)
                            Next
                            bulkCopy.DestinationTableName = "Artikli_Akcija"
                            bulkCopy.WriteToServer(rsF)
                        Catch ex As Exception
                            XtraMessageBox.Show(ml_string(6104, "GREŠKA ARTIKLI AKCIJA !") & vbCrLf & vbCrLf & ex.Message, ml_string(6098, "KOPIRENJE MATIČNIH PODATAKA NA UDALJENE LOKACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return False
                        End Try
                    End If

                    trans.Commit()

                ElseIf mBrojTablice = 8 Then '8-JMJ

                    Try
                        ' Units of measure use IDJMJ as the key column in both the delete and the
                        ' select.
                        cmdstring = "DELETE FROM JMJ where IDJMJ = " & mID
                        cmd.CommandText = cmdstring
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        XtraMessageBox.Show((ml_string(6122, "GREŠKA PRI BRISANJU JMJ !") & vbCrLf & "ID: " & mID & vbCrLf & ex.Message), ml_string(6098, "KOPIRENJE MATIČNIH PODATAKA NA UDALJENE LOKACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End Try

                    rsF = SelectResultThread("Select * from JMJ where IDJMJ=" & mID)
                    If rsF.Rows.Count > 0 Then
                        ' JMJ is one of the tables whose copy is wrapped in
                        ' mIdentityON/mIdentityOFF.
                        Call mIdentityON("JMJ")
                        Try
                            Dim bulkCopy As New SqlClient.SqlBulkCopy(IIf(mKojaKonekcijaRadi = 1, K1, K2), SqlBulkCopyOptions.KeepIdentity, trans)
                            For k As Integer = 0 To rsF.Columns.Count - 1
                                bulkCopy.ColumnMappings.Add(rsF.Columns(k).ColumnName, rsF.Columns(k).ColumnName)
                            Next
                            bulkCopy.DestinationTableName = "JMJ"
                            bulkCopy.WriteToServer(rsF)
                            Call mIdentityOFF("JMJ")
                        Catch ex As Exception
                            Call mIdentityOFF("JMJ")
                            XtraMessageBox.Show(ml_string(6123, "GREŠKA ARTIKLI JMJ !") & vbCrLf & vbCrLf & ex.Message, ml_string(6098, "KOPIRENJE MATIČNIH PODATAKA NA UDALJENE LOKACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return False
                        End Try
                    End If

                    trans.Commit()

                ElseIf mBrojTablice = 9 Then '9-VrstePlacanja

                    Try
                        ' Payment types, keyed by ID, copied without the mIdentityON/OFF pair.
                        cmdstring = "DELETE FROM VrstePlacanja where ID = " & mID
                        cmd.CommandText = cmdstring
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        XtraMessageBox.Show((ml_string(6124, "GREŠKA PRI BRISANJU VrstePlacanja !") & vbCrLf & "ID: " & mID & vbCrLf & ex.Message), ml_string(6098, "KOPIRENJE MATIČNIH PODATAKA NA UDALJENE LOKACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End Try

                    rsF = SelectResultThread("Select * from VrstePlacanja where ID=" & mID)
                    If rsF.Rows.Count > 0 Then
                        Try
                            Dim bulkCopy As New SqlClient.SqlBulkCopy(IIf(mKojaKonekcijaRadi = 1, K1, K2), SqlBulkCopyOptions.KeepIdentity, trans)
                            For k As Integer = 0 To rsF.Columns.Count - 1
                                bulkCopy.ColumnMappings.Add(rsF.Columns(k).ColumnName, rsF.Columns(k).ColumnName)
                            Next
                            bulkCopy.DestinationTableName = "VrstePlacanja"
                            bulkCopy.WriteToServer(rsF)
                        Catch ex As Exception
                            XtraMessageBox.Show(ml_string(6125, "GREŠKA ARTIKLI VrstePlacanja !") & vbCrLf & vbCrLf & ex.Message, ml_string(6098, "KOPIRENJE MATIČNIH PODATAKA NA UDALJENE LOKACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return False
                        End Try
                    End If

                    trans.Commit()

                ElseIf mBrojTablice = 14 Then '14-FinTroskovi

                    Try
                        ' This branch passes mID as a parameter; the other branches build the SQL
                        ' text with mID appended to it.
                        cmd.CommandText = "DELETE FROM FinTroskovi where id_fintrosak = @id_fintrosak"
                        cmd.Parameters.AddWithValue("@id_fintrosak", mID)
                        cmd.ExecuteNonQuery()
                        ' Clearing leaves the command without parameters after a successful
                        ' delete. It is skipped if ExecuteNonQuery throws, but in that case the
                        ' function returns anyway.
                        cmd.Parameters.Clear()
                    Catch ex As Exception
                        XtraMessageBox.Show((ml_string(3382, "GREŠKA") & " FinTroskovi" & vbCrLf & "ID: " & mID & vbCrLf & ex.Message), ml_string(6098, "KOPIRENJE MATIČNIH PODATAKA NA UDALJENE LOKACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End Try

                    ' SelectResultPar receives the SQL with an @p0 placeholder and mID as a
                    ' separate argument.
                    rsF = SelectResultPar("Select * from FinTroskovi where id_fintrosak=@p0", mID)
                    If rsF.Rows.Count > 0 Then
                        Try
                            Dim bulkCopy As New SqlClient.SqlBulkCopy(IIf(mKojaKonekcijaRadi = 1, K1, K2), SqlBulkCopyOptions.KeepIdentity, trans)
                            For k As Integer = 0 To rsF.Columns.Count - 1
                                bulkCopy.ColumnMappings.Add(rsF.Columns(k).ColumnName, rsF.Columns(k).ColumnName)
                            Next
                            bulkCopy.DestinationTableName = "FinTroskovi"
                            bulkCopy.WriteToServer(rsF)
                        Catch ex As Exception
                            XtraMessageBox.Show(ml_string(3382, "GREŠKA") & " FinTroskovi" & vbCrLf & vbCrLf & ex.Message, ml_string(6098, "KOPIRENJE MATIČNIH PODATAKA NA UDALJENE LOKACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return False
                        End Try
                    End If

                    ' As in every branch, this commit is the only point at which the remote change
                    ' becomes permanent.
                    trans.Commit()
                End If

                ' Reached after any branch, or with no branch at all when mBrojTablice matches
                ' none of the handled numbers. In that case the transaction was begun but never
                ' used, and closing the connection ends it.
                If K1.State = ConnectionState.Open Then K1.Close()
                If K2.State = ConnectionState.Open Then K2.Close()

            Next

            ' Reached only when every target row was processed without a Return False; an empty
            ' target list also ends here.
            Return True

        Catch ex As Exception
            ' Split cuts the connection string at ";Persist Security Info", so for "Data
            ' Source=srv,1433;Initial Catalog=db;Persist Security Info=True;..." the message shows
            ' "Data Source=srv,1433;Initial Catalog=db". sSQLKonekcija holds the last string
            ' built, which is the second server's if the fallback was tried. Exceptions not caught
            ' inside a branch, such as a failed BeginTransaction or Commit, end up here.
            XtraMessageBox.Show((ml_string(6126, "GREŠKA PRI KOPIRANJU MATIČNIH PODATAKA NA DRUGE LOKACIJE !") & vbCrLf & ml_string(3766, "Konekcija: ") & Split(sSQLKonekcija, ";Persist Security Info")(0) & vbCrLf & ex.Message), ml_string(6127, "KOPIRANJE MATIČNIH PODATAKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            ' Closing rolls back any transaction that was not committed.
            If K1 IsNot Nothing AndAlso K1.State = ConnectionState.Open Then K1.Close()
            ' The check for Nothing covers an exception thrown before K1 and K2 were first
            ' created, for example when reading the target list fails.
            If K2 IsNot Nothing AndAlso K2.State = ConnectionState.Open Then K2.Close()
        End Try

    End Function

End Module
