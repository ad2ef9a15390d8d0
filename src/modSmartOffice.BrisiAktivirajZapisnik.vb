' Deletes or activates price records made of a ZapisnikG header and its ZapisnikS item lines, and
' sets the status flags on a header. Each function does its work in its own transaction on the
' connection it is given, which must already be open. It returns True only after Commit. On any
' error it attempts a rollback and returns False. Activation copies each item's prices to every
' register number found for the location. It writes to Cjenik straight away or queues the rows in
' CjenikPriprema, depending on the closing date and on whether the location has an open Z row.
#Region "Imports"
Imports DevExpress.XtraEditors
Imports System.Reflection
Imports DevExpress.XtraBars
Imports DevExpress.XtraCharts
Imports System.Runtime.CompilerServices
Imports System.ServiceModel
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI

#End Region

Partial Module modSmartOffice

#Region "Deklaracije"

#End Region

#Region "Brisanje / Aktiviranje RUČNIH zapisnika"

    ''' <summary>
    ''' Deletes the items and header for IDZapisnika in one transaction. It returns False, without a
    ''' message, when no header row exists. It shows an error box and returns False when the
    ''' preliminary reads fail.
    ''' </summary>
    Private Function Brisi_RucniZapisnik(ByVal sqlconnection As SqlClient.SqlConnection, ByVal mMT As Long, ByVal IDDB As String, ByVal IDZapisnika As Long) As Boolean

        Dim dt_RucniZapisnik As DataTable = Nothing
        Dim dt_Artikli As DataTable = Nothing
        Dim sqlcmd As SqlClient.SqlCommand
        Dim strSQL As String
        Dim sqltransaction As SqlClient.SqlTransaction = Nothing
        Dim Uspjesno As Boolean
        Dim sqlcommandTrans As SqlClient.SqlCommand

        Try
            ' These reads go through SelectResultThread, not through sqlconnection, so they happen
            ' outside the delete transaction.
            dt_RucniZapisnik = SelectResultThread("Select * from ZapisnikG where ID=" & IDZapisnika)
            dt_Artikli = SelectResultThread("Select * from ZapisnikS where IDZapisnika=" & IDZapisnika)
            If dt_RucniZapisnik.Rows.Count = 0 Then Return False

        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(6200, "GREŠKA PRI BRISANJU ZAPISNIKA !"), MLString.ml_string(6194, "ZAKLJUČENJE ZAPISNIKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)

            Return False
        End Try

        sqlcmd = New SqlClient.SqlCommand("", myConnection)

        Uspjesno = False
        sqlcommandTrans = New SqlClient.SqlCommand("", sqlconnection)
        sqlcommandTrans.CommandTimeout = 0

        Debug.Print("Brisem zapisnik ID = " & IDZapisnika)

        Try

            sqltransaction = sqlconnection.BeginTransaction

            sqlcommandTrans.Transaction = sqltransaction

            ' The loop runs once per matching header row. Both deletes are keyed on IDZapisnika
            ' rather than on row data, so a second pass finds nothing left to remove.
            For i As Integer = 0 To dt_RucniZapisnik.Rows.Count - 1

                ' Item rows are deleted first and the header second, so both disappear together
                ' or, after a rollback, not at all.
                strSQL = "DELETE FROM ZapisnikS where IDZapisnika=" & IDZapisnika
                Debug.Print("Delete ZapisnikS - strSQL=" & strSQL)
                sqlcommandTrans.CommandText = strSQL
                sqlcommandTrans.ExecuteNonQuery()

                strSQL = "DELETE FROM ZapisnikG where ID=" & IDZapisnika
                Debug.Print("Delete ZapisnikG - strSQL=" & strSQL)
                sqlcommandTrans.CommandText = strSQL
                sqlcommandTrans.ExecuteNonQuery()
            Next

            sqltransaction.Commit()

            Uspjesno = True

        Catch ex As Exception

            Uspjesno = False
        End Try

        If Uspjesno Then Return True

        ' The rollback is wrapped in its own Try because sqltransaction is still Nothing if
        ' BeginTransaction failed, and a failed Commit may leave nothing to roll back. The result
        ' is False in every such case.
        Try
            sqltransaction.Rollback()
        Catch ex_ As Exception
        End Try

        Return False

    End Function
    ''' <summary>
    ''' Publishes the item prices of IDZapisnika to each register of location mMT and stamps the
    ''' header as closed, all inside one transaction. Items are read as IDArtikla, NC, UkupniRabat_P
    ''' and MPC. Each item is then written per register, either to the live Cjenik or to
    ''' CjenikPriprema with DatumOd set to DatumZaklj.
    ''' </summary>
    Private Function Aktiviraj_RucniZapisnik(ByVal sqlconnection As SqlClient.SqlConnection, ByVal mMT As Long, ByVal IDDB As String, ByVal IDZapisnika As Long, ByVal DatumZaklj As Date, ByVal NaOvojDB_SeRadi_Cjenik As Boolean) As Boolean

        Dim dt_Brivovik As DataTable = Nothing
        Dim sqlcommandTrans As SqlClient.SqlCommand
        Dim strSQL As String
        Dim sqltransaction As SqlClient.SqlTransaction = Nothing
        Dim Uspjesno As Boolean

        Try
            ' With remote connections, registers come from UdaljeneKonekcije rows that have direct
            ' communication enabled. GROUP BY yields each BrBrivovik once. The IDDB filter is
            ' skipped when this database runs the price list or IDDB is the main database. Without
            ' remote connections the Brivovik table is used.
            If OvaBaza.ImaUdaljeneKonekcije Then

                If NaOvojDB_SeRadi_Cjenik Or OvaBaza.IDDB_GLAVNADB = IDDB Then

                    dt_Brivovik = SelectResult("Select BrBrivovik from UdaljeneKonekcije where MT=" & mMT & " and SlanjeDirektnaKomunikacija=1 group by BrBrivovik order by BrBrivovik", Nothing, True)
                Else
                    ' Apostrophes in IDDB are doubled so the value stays inside its SQL string
                    ' literal.
                    dt_Brivovik = SelectResult("Select BrBrivovik from UdaljeneKonekcije where IDDB='" & Replace(IDDB, "'", "''") & "' and MT=" & mMT & " and SlanjeDirektnaKomunikacija=1 group by BrBrivovik order by BrBrivovik", Nothing, True)
                End If
            Else
                dt_Brivovik = SelectResult("Select BrBrivovik from Brivovik where MT=" & mMT, Nothing, True)
            End If
        Catch ex As Exception

            XtraMessageBox.Show(MLString.ml_string(6201, "GREŠKA PRI AKTIVIRANJU ZAPISNIKA !"), MLString.ml_string(6194, "ZAKLJUČENJE ZAPISNIKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)

            Return False
        End Try

        Uspjesno = False
        sqltransaction = Nothing
        sqlcommandTrans = New SqlClient.SqlCommand("", sqlconnection)
        sqlcommandTrans.CommandTimeout = 0

        ' Stays True only if the open Z query succeeds and returns at least one row. When it is
        ' False, every item goes to CjenikPriprema whatever the closing date.
        Dim FiskalniDatumOK As Boolean = True

        Try
            sqltransaction = sqlconnection.BeginTransaction

            sqlcommandTrans.Transaction = sqltransaction

            Dim dt_TempZ As New DataTable

            Try
                ' The query runs on the transaction's command. If it throws, the transaction is
                ' rolled back and the function returns False after the message.
                strSQL = "Select Datum from Z where mt=" & mMT & " and Otvoreno=1"
                sqlcommandTrans.CommandText = strSQL
                sqlcommandTrans.Connection = sqlconnection

                Dim reader As SqlClient.SqlDataReader
                reader = sqlcommandTrans.ExecuteReader()

                dt_TempZ.Load(reader)

                reader.Close()
                reader = Nothing

            Catch ex As Exception
                FiskalniDatumOK = False

                XtraMessageBox.Show(MLString.ml_string(3739, "NE MOGU PROVJERITI FISKALNI DATUM NA UDALJENOJ LOKACIJI") & vbNewLine & vbNewLine & ex.Message, MLString.ml_string(6202, "SLANJE ZAPISNIKA - DIREKTNA KOMUNIKACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Error)

                Try
                    sqltransaction.Rollback()
                Catch ex_ As Exception
                End Try
                Return False
            End Try

            If dt_TempZ.Rows.Count = 0 Then
                FiskalniDatumOK = False
            End If

            Dim dt_Artikli As DataTable = Nothing

            ' Items are read outside the transaction. NovaMPC and Rabat are aliased to the column
            ' names the insert statements below expect.
            dt_Artikli = SelectResultThread("Select IDArtikla,NC,Rabat as UkupniRabat_P,NovaMPC as MPC from ZapisnikS where IDZapisnika=" & IDZapisnika)

            If FiskalniDatumOK Then
                If dt_Artikli.Rows.Count > 0 Then

                    For x As Integer = 0 To dt_Artikli.Rows.Count - 1

                        'ukoliko se zakljucuje zapisnik na danasnji datum, potrebno je 
                        'obrisati cjenik sa pripreme u CjenikPripremu po svim Kasama i 
                        'staviti cjenik sa zapisnika kao tekuce stanje cjenika u CJENIK
                        If DatumZaklj <= ZBO_Datum(CInt(mMT)) Then

                            ' This branch runs when DatumZaklj is on or before ZBO_Datum for the
                            ' location. For 3 items and 2 registers it issues 6 rounds of delete,
                            ' insert into Cjenik and delete from CjenikPriprema.
                            For i As Integer = 0 To dt_Brivovik.Rows.Count - 1

                                ' Deleting first makes the following insert replace any existing
                                ' Cjenik row for the same MT, Kasa and IDArtikla instead of adding
                                ' a second one.
                                strSQL = "DELETE FROM Cjenik" & " WHERE MT = " & mMT & " AND Kasa = " & dt_Brivovik.Rows(i)("BrBrivovik") & " AND IDArtikla = " & dt_Artikli.Rows(x)("IDArtikla")
                                sqlcommandTrans.CommandText = strSQL
                                sqlcommandTrans.ExecuteNonQuery()

                                'ubacujem stavke zapisnika u cjenik
                                strSQL = "INSERT INTO Cjenik" & " (MT, Kasa, IDArtikla, MPC1, MPC2, MPC3, MPC4, MPC5, NC, Rabat, UserKreiranja, DatumKreiranja, UserAktiviranja, DatumAktiviranja, Aktivan, OtvorenaCijena) " & "VALUES (" & mMT & "," & dt_Brivovik.Rows(i)("BrBrivovik") & "," & dt_Artikli.Rows(x)("IDArtikla") & "," & Replace(dt_Artikli.Rows(x)("MPC"), ",", ".") & ",0,0,0,0," & Replace(dt_Artikli.Rows(x)("NC"), ",", ".") & "," & Replace(dt_Artikli.Rows(x)("UkupniRabat_P"), ",", ".") & ",'" & Replace(gUserName, "'", "''") & "','" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "','" & Replace(gUserName, "'", "''") & "','" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "',1,0)"
                                ' MPC fills MPC1, and MPC2 to MPC5 are written as 0. Decimal
                                ' commas become dots so the literal parses in SQL; for example
                                ' 12,50 becomes 12.50. The row is inserted active with
                                ' OtvorenaCijena 0. It carries gUserName and the current time as
                                ' both creator and activator.
                                sqlcommandTrans.CommandText = strSQL
                                sqlcommandTrans.ExecuteNonQuery()

                                'brisem stavke zapisnika iz cjenika pripreme
                                strSQL = "DELETE FROM CjenikPriprema" & " WHERE MT = " & mMT & " AND Kasa = " & dt_Brivovik.Rows(i)("BrBrivovik") & " AND IDArtikla = " & dt_Artikli.Rows(x)("IDArtikla")
                                ' Any pending CjenikPriprema row for the same key is removed, so
                                ' that key has no leftover queued price.
                                sqlcommandTrans.CommandText = strSQL
                                sqlcommandTrans.ExecuteNonQuery()

                            Next

                        Else

                            ' A closing date after ZBO_Datum queues the prices instead. Each key's
                            ' pending row is replaced by one taking effect on DatumZaklj.
                            For i_ As Integer = 0 To dt_Brivovik.Rows.Count - 1

                                'brisem stavke zapisnika iz cjenika pripreme
                                strSQL = "DELETE FROM CjenikPriprema" & " WHERE MT = " & mMT & " AND Kasa = " & dt_Brivovik.Rows(i_)("BrBrivovik") & " AND IDArtikla = " & dt_Artikli.Rows(x)("IDArtikla")
                                sqlcommandTrans.CommandText = strSQL
                                sqlcommandTrans.ExecuteNonQuery()

                                'upisujem stavke zapisnika u cjenik pripreme
                                strSQL = "INSERT INTO CjenikPriprema" & " (MT, Kasa, IDArtikla, MPC1, MPC2, MPC3, MPC4, MPC5, NC, Rabat, UserKreiranja, DatumKreiranja,DatumOd) " & "VALUES (" & mMT & "," & dt_Brivovik.Rows(i_)("BrBrivovik") & "," & dt_Artikli.Rows(x)("IDArtikla") & "," & Replace(dt_Artikli.Rows(x)("MPC"), ",", ".") & ",0,0,0,0," & Replace(dt_Artikli.Rows(x)("NC"), ",", ".") & "," & Replace(dt_Artikli.Rows(x)("UkupniRabat_P"), ",", ".") & ",'" & Replace(gUserName, "'", "''") & "','" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "','" & Format(DatumZaklj, "yyyy-MM-dd") & "')"
                                ' DatumOd keeps only the date part of DatumZaklj, while
                                ' DatumKreiranja records the current time.
                                sqlcommandTrans.CommandText = strSQL
                                sqlcommandTrans.ExecuteNonQuery()

                            Next

                        End If
                    Next

                End If

            Else

                ' No open Z row for the location, so prices are only queued, in the same way as
                ' the future-date branch.
                For jj As Integer = 0 To dt_Artikli.Rows.Count - 1

                    For ii As Integer = 0 To dt_Brivovik.Rows.Count - 1

                        'brisem stavke zapisnika iz cjenika pripreme
                        strSQL = "DELETE FROM CjenikPriprema" & " WHERE MT = " & mMT & " AND Kasa = " & dt_Brivovik.Rows(ii)("BrBrivovik") & " AND IDArtikla = " & dt_Artikli.Rows(jj)("IDArtikla")
                        sqlcommandTrans.CommandText = strSQL
                        sqlcommandTrans.ExecuteNonQuery()

                        'upisujem stavke zapisnika u cjenik pripreme
                        strSQL = "INSERT INTO CjenikPriprema" & " (MT, Kasa, IDArtikla, MPC1, MPC2, MPC3, MPC4, MPC5, NC, Rabat, UserKreiranja, DatumKreiranja,DatumOd) " & "VALUES (" & mMT & "," & dt_Brivovik.Rows(ii)("BrBrivovik") & "," & dt_Artikli.Rows(jj)("IDArtikla") & "," & Replace(dt_Artikli.Rows(jj)("MPC"), ",", ".") & ",0,0,0,0," & Replace(dt_Artikli.Rows(jj)("NC"), ",", ".") & "," & Replace(dt_Artikli.Rows(jj)("UkupniRabat_P"), ",", ".") & ",'" & Replace(gUserName, "'", "''") & "','" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "','" & Format(DatumZaklj, "yyyy-MM-dd") & "')"
                        sqlcommandTrans.CommandText = strSQL
                        sqlcommandTrans.ExecuteNonQuery()

                    Next

                Next

            End If

            ' The header stores DatumZaklj with its time and the real current time. UserZaklj
            ' comes from myUserName, while the price rows above use gUserName.
            strSQL = "UPDATE ZapisnikG SET DatumZaklj='" & Format(DatumZaklj, "yyyy-MM-dd HH:mm:ss") & "',RealDatumZaklj='" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "',UserZaklj='" & Replace(myUserName, "'", "''") & "' where ID=" & IDZapisnika
            sqlcommandTrans.CommandText = strSQL
            sqlcommandTrans.ExecuteNonQuery()

            ' Price writes and the header stamp commit together, so a failure anywhere leaves
            ' prices and header unchanged after the rollback.
            sqltransaction.Commit()

            Uspjesno = True

        Catch ex As Exception

            Uspjesno = False

        End Try

        If Uspjesno Then Return True

        Try
            ' As in the delete routine, a missing or unusable transaction is tolerated and the
            ' result is False.
            sqltransaction.Rollback()
        Catch ex_ As Exception
        End Try

        Return False

    End Function
    ''' <summary>
    ''' Sets Zakljuceno and SmartCommStatus on one header in a single-statement transaction. An ID
    ''' that matches no row still commits and returns True.
    ''' </summary>
    Private Function StaviStatusNaRucniZapisnik(ByVal sqlconnection As SqlClient.SqlConnection, ByVal IDZapisnika As Long, ByVal Zakljuceno As Integer, ByVal SmartCommStatus As Integer) As Boolean

        Dim Uspjesno As Boolean = False
        Dim sqltransaction As SqlClient.SqlTransaction
        sqltransaction = Nothing

        Dim strSQL As String
        Dim sqlcmd As SqlClient.SqlCommand
        sqlcmd = New SqlClient.SqlCommand("", sqlconnection)
        sqlcmd.CommandTimeout = 0

        Dim FiskalniDatumOK As Boolean = True

        Try
            sqltransaction = sqlconnection.BeginTransaction
            sqlcmd.Transaction = sqltransaction

            ' Both values are integers concatenated straight into the statement, so no quoting is
            ' needed.
            strSQL = "UPDATE ZapisnikG SET Zakljuceno=" & Zakljuceno & ",SmartCommStatus=" & SmartCommStatus & " where ID=" & IDZapisnika
            sqlcmd.CommandText = strSQL
            sqlcmd.ExecuteNonQuery()

            sqltransaction.Commit()

            Uspjesno = True

        Catch ex As Exception

            Uspjesno = False

        End Try

        If Uspjesno Then Return True

        Try
            sqltransaction.Rollback()
        Catch ex_ As Exception
        End Try

        Return False

    End Function

#End Region

End Module
