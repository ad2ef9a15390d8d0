' Closes a Zapisnik record, identified by its ZapisnikG ID, on every database the current setup
' involves, then passes the summed Zaliha*(NovaMPC-StaraMPC) of its detail rows to SrediKP.
' ZakljuciZapisnik reads OvaBaza and DictPostavkeRadaMT for the record's MT to choose which remote
' databases take part. Slanje_RucnogZapisnika copies the header and detail rows into one target
' database inside a single transaction. Remote work runs in two phases: every target must accept
' the copy before any target is activated, and a failure in either phase deletes the copies
' through Brisi_RucniZapisnik. Remote connections come from ProvjeriSpajanje and are closed here
' after each call, while local work goes through the shared myConnection.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors


Partial Module modSmartOffice

#Region "ZAKLJUCIVANJE MP FUNKCIJE"

    ''' <summary>
    ''' Returns True only after the record is activated where this branch requires it and the
    ''' SrediKP step has run. Any early False leaves the local record unactivated, and any exception
    ''' is shown to the user and also ends in False. The mMT argument is not trusted: it is replaced
    ''' by the MT stored on the header row.
    ''' </summary>
    Public Function ZakljuciZapisnik(ByVal mIDZapisnik As Long, _
                             ByVal mMT As Long, _
                             ByVal mDatumZapisnika As DateTime, _
                             ByVal mBrojZapisnika As Long) As Boolean

        ' noviDT is reused three times: for the header lookup, for the price-difference sum and,
        ' before the final return, set to Nothing.
        Dim noviDT As DataTable = Nothing
        Dim Provjera As Integer = 0
        Dim vrijednost As Decimal = 0.0
        Dim uspjesno As Boolean = False
        Dim DatumPogona As DateTime


        Try

            ' The query string is built by concatenating the numeric ID, so it always contains a
            ' plain number. No header row means there is nothing to close, and the method returns
            ' False before touching any remote database.
            noviDT = SelectResult("select MT, Datum from ZapisnikG where ID=" & mIDZapisnik, Nothing, True)
            If noviDT.Rows.Count = 0 Then Return False
            ' Every branch below uses this stored MT to index DictPostavkeRadaMT and to pick
            ' connections, so the caller's mMT has no effect past this point.
            mMT = noviDT.Rows(0).Item("MT")

            DatumPogona = ZBO_Datum(mMT)

            Dim FiskalniDanround As Boolean = False
            ' GetSetting reads the per-user application setting and falls back to "1" when it is
            ' absent. With no stored value, the close date therefore comes from ZBO_Datum.
            If GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1" Then
                FiskalniDanround = True
            Else
                FiskalniDanround = False
            End If


            ' The close timestamp is built as a string and converted to DateTime. Its date part
            ' comes either from DatumPogona or from the header's Datum, and its time part is
            ' always the current clock time. IIf evaluates both branches before choosing one, so
            ' the header's Datum is formatted even when the setting is "1".
            Dim DatumZakljucenjaZapisnika As DateTime = IIf(FiskalniDanround, DatumPogona & " " & Format(Date.Now, "HH:mm:ss"), Format(noviDT.Rows(0).Item("Datum"), "yyyy-MM-dd") & " " & Format(Date.Now, "HH:mm:ss")) 'Datum pogona preuzima iz Zapisnaka gdje je zaključen


            ' blnAktiviranoNaCentrali carries the result of the latest remote step through each
            ' loop. The checks after every call read it to decide between going on and rolling
            ' back.
            Dim blnAktiviranoNaCentrali As Boolean = False
            Dim AktivacijaCentrala As Integer = -1

            ' The branches below cover these cases. This database holds the MT's data and is the
            ' main one; it holds the MT's data but is not the main one; it is the main one but
            ' does not hold the MT's data. When none of these matches, no remote work and no
            ' activation happens here.
            If OvaBaza.ImaUdaljeneKonekcije Then
                If OvaBaza.IDDB = DictPostavkeRadaMT(mMT).IDDB_MTDB And OvaBaza.IsGlavna Then

                    ' Remote copying happens only when ImaOffLineKasa reports true. Otherwise the
                    ' record is activated on the local connection alone.
                    If ImaOffLineKasa(mMT, OvaBaza.IDDB_GLAVNADB, DictPostavkeRadaMT(mMT).IDDB_MTDB) Then

                        Dim TempDT As DataTable = Nothing
                        Dim ServerConnection As New SqlConnection

                        ' Lists each distinct other database registered for this MT that allows
                        ' direct communication, is not a Centrala entry and is linked to an active
                        ' Brivovik row. GROUP BY removes duplicate IDDB values, so each target is
                        ' visited once per phase. With zero rows, this branch neither copies nor
                        ' activates anything.
                        TempDT = SelectResult("Select uk.IDDB from UdaljeneKonekcije uk inner join Brivovik on Brivovik.BrBrivovik = uk.BrBrivovik where uk.MT=" & mMT & " and uk.IDDB <> '" & OvaBaza.IDDB & "' and uk.SlanjeDirektnaKomunikacija=1 and uk.Centrala=0 and Brivovik.Aktivno=1 group by iddb", Nothing, True)
                        If TempDT.Rows.Count > 0 Then
                            For j = 0 To TempDT.Rows.Count - 1
                                ' Phase one copies the record to target j. A Nothing connection
                                ' counts as a failure for that target.
                                ServerConnection = ProvjeriSpajanje(mMT, TempDT.Rows(j).Item("IDDB"))
                                If Not IsNothing(ServerConnection) Then
                                    If ServerConnection.State = ConnectionState.Open Then
                                        blnAktiviranoNaCentrali = Slanje_RucnogZapisnika(ServerConnection, mMT, TempDT.Rows(j).Item("IDDB"), mIDZapisnik)
                                        If Not ServerConnection.State = ConnectionState.Closed Then
                                            ServerConnection.Close()
                                        End If
                                    End If
                                Else
                                    blnAktiviranoNaCentrali = False
                                End If

                                ' On a copy failure at position j, only positions 0 to j-1
                                ' received a copy, so only those are deleted. For example, with
                                ' three targets and a failure at j=2, targets 0 and 1 are cleaned
                                ' and the method returns False.
                                If Not blnAktiviranoNaCentrali Then
                                    For k = 0 To j - 1
                                        ServerConnection = ProvjeriSpajanje(mMT, TempDT.Rows(k).Item("IDDB"))
                                        If Not IsNothing(ServerConnection) Then
                                            If ServerConnection.State = ConnectionState.Open Then
                                                blnAktiviranoNaCentrali = Brisi_RucniZapisnik(ServerConnection, mMT, TempDT.Rows(k).Item("IDDB"), mIDZapisnik)
                                                If Not ServerConnection.State = ConnectionState.Closed Then
                                                    ServerConnection.Close()
                                                End If
                                            End If
                                        Else
                                            ' If a target cannot be reached during cleanup, the
                                            ' method returns at once, and targets later in the
                                            ' list keep their copy.
                                            Return False
                                        End If
                                    Next
                                    Return False
                                End If

                            Next

                            ' Second phase. This runs only after every remote database has
                            ' accepted the copy. A failed activation at any position deletes the
                            ' copies from all positions and abandons the close.
                            If blnAktiviranoNaCentrali Then
                                For i = 0 To TempDT.Rows.Count - 1
                                    ServerConnection = ProvjeriSpajanje(mMT, TempDT.Rows(i).Item("IDDB"))
                                    If Not IsNothing(ServerConnection) Then
                                        If ServerConnection.State = ConnectionState.Open Then
                                            ' Passing False as the last argument here, and True
                                            ' for the local call further down, separates remote
                                            ' activation from local activation. The status call
                                            ' follows on the same open connection.
                                            blnAktiviranoNaCentrali = Aktiviraj_RucniZapisnik(ServerConnection, mMT, TempDT.Rows(i).Item("IDDB"), mIDZapisnik, DatumZakljucenjaZapisnika, False)
                                            StaviStatusNaRucniZapisnik(ServerConnection, mIDZapisnik, 1, 2)
                                            If Not ServerConnection.State = ConnectionState.Closed Then
                                                ServerConnection.Close()
                                            End If
                                        End If
                                    Else
                                        blnAktiviranoNaCentrali = False
                                    End If

                                    If Not blnAktiviranoNaCentrali Then
                                        ' A failed activation at position i deletes the record
                                        ' from every target, including those already activated,
                                        ' because phase one put a copy on all of them.
                                        For k = 0 To TempDT.Rows.Count - 1
                                            ServerConnection = ProvjeriSpajanje(mMT, TempDT.Rows(k).Item("IDDB"))
                                            If Not IsNothing(ServerConnection) Then
                                                If ServerConnection.State = ConnectionState.Open Then
                                                    blnAktiviranoNaCentrali = Brisi_RucniZapisnik(ServerConnection, mMT, TempDT.Rows(k).Item("IDDB"), mIDZapisnik)
                                                    If Not ServerConnection.State = ConnectionState.Closed Then
                                                        ServerConnection.Close()
                                                    End If
                                                End If
                                            Else
                                                Return False
                                            End If
                                        Next
                                        Return False
                                    End If

                                Next
                                ' Local activation comes last, so the local record is only closed
                                ' after every remote target has activated its copy.
                                If blnAktiviranoNaCentrali Then
                                    If Not Aktiviraj_RucniZapisnik(myConnection, mMT, OvaBaza.IDDB, mIDZapisnik, DatumZakljucenjaZapisnika, True) Then
                                        Return False
                                    End If
                                    StaviStatusNaRucniZapisnik(myConnection, mIDZapisnik, 1, 2)
                                End If
                            End If

                        End If
                    Else
                        ' Without ImaOffLineKasa, only the local database is involved, and a
                        ' failed local activation returns False before SrediKP runs.
                        If Not Aktiviraj_RucniZapisnik(myConnection, mMT, OvaBaza.IDDB, mIDZapisnik, DatumZakljucenjaZapisnika, True) Then
                            Return False
                        End If
                        StaviStatusNaRucniZapisnik(myConnection, mIDZapisnik, 1, 2)
                    End If
                ElseIf OvaBaza.IDDB = DictPostavkeRadaMT(mMT).IDDB_MTDB And Not OvaBaza.IsGlavna Then

                    Dim TempDT As DataTable = Nothing
                    Dim ServerConnection As New SqlConnection

                    ' For a database that holds the MT's data but is not the main one, the steps
                    ' are the same as above, plus one more activation on the main database
                    ' (IDDB_GLAVNADB) before the local one.
                    If ImaOffLineKasa(mMT, OvaBaza.IDDB_GLAVNADB, DictPostavkeRadaMT(mMT).IDDB_MTDB) Then

                        ' Same target query as the main-database branch. It excludes OvaBaza.IDDB,
                        ' so the local copy is never sent to itself.
                        TempDT = SelectResult("Select uk.IDDB from UdaljeneKonekcije uk inner join Brivovik on Brivovik.BrBrivovik = uk.BrBrivovik where uk.MT=" & mMT & " and uk.IDDB <> '" & OvaBaza.IDDB & "' and uk.SlanjeDirektnaKomunikacija=1 and uk.Centrala=0 and Brivovik.Aktivno=1 group by iddb", Nothing, True)
                        If TempDT.Rows.Count > 0 Then
                            For j = 0 To TempDT.Rows.Count - 1
                                ServerConnection = ProvjeriSpajanje(mMT, TempDT.Rows(j).Item("IDDB"))
                                If Not IsNothing(ServerConnection) Then
                                    If ServerConnection.State = ConnectionState.Open Then
                                        blnAktiviranoNaCentrali = Slanje_RucnogZapisnika(ServerConnection, mMT, TempDT.Rows(j).Item("IDDB"), mIDZapisnik)
                                        If Not ServerConnection.State = ConnectionState.Closed Then
                                            ServerConnection.Close()
                                        End If
                                    End If
                                Else
                                    blnAktiviranoNaCentrali = False
                                End If

                                ' Cleanup after a phase-one failure uses the same rule as before:
                                ' only positions already copied are deleted.
                                If Not blnAktiviranoNaCentrali Then
                                    For k = 0 To j - 1
                                        ServerConnection = ProvjeriSpajanje(mMT, TempDT.Rows(k).Item("IDDB"))
                                        If Not IsNothing(ServerConnection) Then
                                            If ServerConnection.State = ConnectionState.Open Then
                                                blnAktiviranoNaCentrali = Brisi_RucniZapisnik(ServerConnection, mMT, TempDT.Rows(k).Item("IDDB"), mIDZapisnik)
                                                If Not ServerConnection.State = ConnectionState.Closed Then
                                                    ServerConnection.Close()
                                                End If
                                            End If
                                        Else
                                            Return False
                                        End If
                                    Next
                                    Return False
                                End If

                            Next
                            ' Phase two is reached only when the last copy succeeded. Because
                            ' every failure returns early, that means every copy succeeded.
                            If blnAktiviranoNaCentrali Then
                                For i = 0 To TempDT.Rows.Count - 1
                                    ServerConnection = ProvjeriSpajanje(mMT, TempDT.Rows(i).Item("IDDB"))
                                    If Not IsNothing(ServerConnection) Then
                                        If ServerConnection.State = ConnectionState.Open Then
                                            blnAktiviranoNaCentrali = Aktiviraj_RucniZapisnik(ServerConnection, mMT, TempDT.Rows(i).Item("IDDB"), mIDZapisnik, DatumZakljucenjaZapisnika, False)
                                            StaviStatusNaRucniZapisnik(ServerConnection, mIDZapisnik, 1, 2)
                                            If Not ServerConnection.State = ConnectionState.Closed Then
                                                ServerConnection.Close()
                                            End If
                                        End If
                                    Else
                                        blnAktiviranoNaCentrali = False
                                    End If

                                    If Not blnAktiviranoNaCentrali Then
                                        For k = 0 To TempDT.Rows.Count - 1
                                            ServerConnection = ProvjeriSpajanje(mMT, TempDT.Rows(k).Item("IDDB"))
                                            If Not IsNothing(ServerConnection) Then
                                                If ServerConnection.State = ConnectionState.Open Then
                                                    blnAktiviranoNaCentrali = Brisi_RucniZapisnik(ServerConnection, mMT, TempDT.Rows(k).Item("IDDB"), mIDZapisnik)
                                                    If Not ServerConnection.State = ConnectionState.Closed Then
                                                        ServerConnection.Close()
                                                    End If
                                                End If
                                            Else
                                                Return False
                                            End If
                                        Next
                                        Return False
                                    End If

                                Next
                                If blnAktiviranoNaCentrali Then
                                    ' After all targets are activated, the main database is
                                    ' activated next. The local activation runs only when that
                                    ' connection opened. An unreachable or closed main connection
                                    ' returns False, leaving the local record unactivated.
                                    ServerConnection = ProvjeriSpajanje(mMT, OvaBaza.IDDB_GLAVNADB)
                                    If Not IsNothing(ServerConnection) Then
                                        If ServerConnection.State = ConnectionState.Open Then
                                            blnAktiviranoNaCentrali = Aktiviraj_RucniZapisnik(ServerConnection, mMT, OvaBaza.IDDB_GLAVNADB, mIDZapisnik, DatumZakljucenjaZapisnika, False)
                                            StaviStatusNaRucniZapisnik(ServerConnection, mIDZapisnik, 1, 2)
                                            If Not ServerConnection.State = ConnectionState.Closed Then
                                                ServerConnection.Close()
                                            End If
                                            If Not Aktiviraj_RucniZapisnik(myConnection, mMT, OvaBaza.IDDB, mIDZapisnik, DatumZakljucenjaZapisnika, True) Then
                                                Return False
                                            End If
                                            StaviStatusNaRucniZapisnik(myConnection, mIDZapisnik, 1, 2)
                                        Else
                                            Return False
                                        End If
                                    Else
                                        Return False
                                    End If
                                End If
                            End If


                        End If

                    Else

                        ' Without ImaOffLineKasa, the main database is activated without first
                        ' copying the record to it.
                        ServerConnection = ProvjeriSpajanje(mMT, OvaBaza.IDDB_GLAVNADB)
                        If Not IsNothing(ServerConnection) Then
                            If ServerConnection.State = ConnectionState.Open Then
                                blnAktiviranoNaCentrali = Aktiviraj_RucniZapisnik(ServerConnection, mMT, OvaBaza.IDDB_GLAVNADB, mIDZapisnik, DatumZakljucenjaZapisnika, False)
                                StaviStatusNaRucniZapisnik(ServerConnection, mIDZapisnik, 1, 2)
                                If Not ServerConnection.State = ConnectionState.Closed Then
                                    ServerConnection.Close()
                                End If
                                ' Here the local activation flag follows MT_KALKTRG instead of
                                ' being fixed at True as in the other branches.
                                If Not Aktiviraj_RucniZapisnik(myConnection, mMT, OvaBaza.IDDB, mIDZapisnik, DatumZakljucenjaZapisnika, IIf(DictPostavkeRadaMT(mMT).MT_KALKTRG, True, False)) Then
                                    Return False
                                End If
                                StaviStatusNaRucniZapisnik(myConnection, mIDZapisnik, 1, 2)
                            Else
                                Return False
                            End If
                        Else
                            Return False
                        End If

                    End If

                ElseIf Not OvaBaza.IDDB = DictPostavkeRadaMT(mMT).IDDB_MTDB And OvaBaza.IsGlavna Then

                    ' When this main database does not hold the MT's data, the record is only sent
                    ' when MT_KALKTRG is false and ImaBazuMT reports a separate database for the
                    ' MT.
                    If Not DictPostavkeRadaMT(mMT).MT_KALKTRG Then

                        ' kada se zapisnik treba slati na neki IDDB i on se salje
                        If ImaBazuMT(mMT) Then
                            Dim TempDT As DataTable = Nothing
                            Dim ServerConnection As New SqlConnection
                            ' Unlike the register query above, this one does not join Brivovik, so it
                            ' does not depend on any register being active. It only checks that
                            ' the store's own database is configured for direct communication.
                            TempDT = SelectResult("Select IDDB from UdaljeneKonekcije where MT=" & mMT & " and IDDB = '" & DictPostavkeRadaMT(mMT).IDDB_MTDB & "' and SlanjeDirektnaKomunikacija=1 and Centrala=0 group by iddb", Nothing, True)
                            ' Nothing is sent when that database has no matching UdaljeneKonekcije
                            ' row or the connection is not open. In that case the method still
                            ' goes on to the SrediKP check below and returns True.
                            If TempDT.Rows.Count > 0 Then
                                ServerConnection = ProvjeriSpajanje(mMT, DictPostavkeRadaMT(mMT).IDDB_MTDB)
                                If Not IsNothing(ServerConnection) Then
                                    If ServerConnection.State = ConnectionState.Open Then
                                        ' A failed copy closes the connection before returning, so
                                        ' the target keeps nothing, because Slanje_RucnogZapisnika
                                        ' rolled back its own transaction.
                                        If Not Slanje_RucnogZapisnika(ServerConnection, mMT, DictPostavkeRadaMT(mMT).IDDB_MTDB, mIDZapisnik) Then
                                            If Not ServerConnection.State = ConnectionState.Closed Then
                                                ServerConnection.Close()
                                            End If
                                            Return False
                                        End If
                                        ' No activation happens in this branch. The remote status
                                        ' is set to 0,0, and the local status becomes 1,1 instead
                                        ' of the 1,2 used after activations elsewhere. Both are
                                        ' set only when the remote status call reports success.
                                        blnAktiviranoNaCentrali = StaviStatusNaRucniZapisnik(ServerConnection, mIDZapisnik, 0, 0)
                                        If Not ServerConnection.State = ConnectionState.Closed Then
                                            ServerConnection.Close()
                                        End If
                                        If blnAktiviranoNaCentrali Then
                                            StaviStatusNaRucniZapisnik(myConnection, mIDZapisnik, 1, 1)
                                        Else
                                            Return False
                                        End If

                                    End If
                                End If
                            End If
                        End If

                    End If

                End If


            Else

                ' Without remote connections, the record is activated locally with True, and its
                ' status is set to 1,2.
                If Not Aktiviraj_RucniZapisnik(myConnection, mMT, OvaBaza.IDDB, mIDZapisnik, DatumZakljucenjaZapisnika, True) Then
                    Return False
                End If
                StaviStatusNaRucniZapisnik(myConnection, mIDZapisnik, 1, 2)

            End If

            If OvaBaza.ImaUdaljeneKonekcije Then
                ' With remote connections, SrediKP runs only on the database that holds the MT's
                ' data, so the amount is applied once and not on every database.
                If DictPostavkeRadaMT(mMT).MT_ULDOK And OvaBaza.IDDB = DictPostavkeRadaMT(mMT).IDDB_MTDB Then

                    'Ide samo tamo gdje se desava promjena cijena pa treba smanjiti promet KP-a za iznos iz Zapisnika

                    noviDT = SelectResult("Select sum(Zaliha*(NovaMPC-StaraMPC)) as Iznos from ZapisnikS where IDZapisnika=" & mIDZapisnik, Nothing, True)
                    ' SUM returns NULL when the record has no detail rows, which is treated as
                    ' zero. For example, rows (Zaliha 10, StaraMPC 5.00, NovaMPC 5.50) and (Zaliha
                    ' 4, StaraMPC 3.00, NovaMPC 2.50) give 5.00 + (-2.00) = 3.00.
                    If noviDT.Rows.Count = 0 OrElse IsDBNull(noviDT.Rows(0).Item("Iznos")) Then
                        vrijednost = 0
                    Else
                        vrijednost = noviDT.Rows(0).Item("Iznos")
                    End If

                    noviDT = Nothing
                    ' The year and date passed to SrediKP come from the close timestamp built
                    ' above, not from the header's stored Datum.
                    SrediKP(mMT, Year(DatumZakljucenjaZapisnika), DatumZakljucenjaZapisnika, mBrojZapisnika, 9, mIDZapisnik, vrijednost, 0)

                End If
            Else
                ' Without remote connections, the same sum and SrediKP call always run after a
                ' successful local activation.
                noviDT = SelectResult("Select sum(Zaliha*(NovaMPC-StaraMPC)) as Iznos from ZapisnikS where IDZapisnika=" & mIDZapisnik, Nothing, True)
                If noviDT.Rows.Count = 0 OrElse IsDBNull(noviDT.Rows(0).Item("Iznos")) Then
                    vrijednost = 0
                Else
                    vrijednost = noviDT.Rows(0).Item("Iznos")
                End If

                noviDT = Nothing
                SrediKP(mMT, Year(DatumZakljucenjaZapisnika), DatumZakljucenjaZapisnika, mBrojZapisnika, 9, mIDZapisnik, vrijednost, 0)

            End If

            poruka_radim(True, "", "")
            Poruka(MLString.ml_string(6193, "ZAPISNIK USPJEŠNO ZAKLJUČEN !"))
            ' DoEvents lets the form process pending messages, so the result message is drawn
            ' before control returns to the caller.
            System.Windows.Forms.Application.DoEvents()

            noviDT = Nothing
            Return True

        Catch ex As Exception
            ' Any exception, whether from a query, a connection or a dictionary lookup, is caught
            ' here. Work already done on remote databases is not undone on this path.
            XtraMessageBox.Show(ex.Message, MLString.ml_string(6194, "ZAKLJUČENJE ZAPISNIKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Copies the header and detail rows of one record from the local database onto the given open
    ''' connection, replacing any copy already there. It returns True only after the transaction
    ''' commits. The connection stays open; the caller closes it.
    ''' </summary>
    Private Function Slanje_RucnogZapisnika(ByVal sqlconnection As SqlConnection, ByVal mMT As Long, ByVal IDDB As String, ByVal IDZapisnika As Long) As Boolean

        Dim lokalnaKomanda As SqlCommand
        Dim noviDTG As DataTable = Nothing
        Dim noviDTS As DataTable = Nothing
        Dim noviDTA As DataTable = Nothing
        Dim SqlTransakcija As SqlTransaction
        Dim myCommand As SqlCommand
        Dim BrojArtikala As Integer = 0
        Dim bulkCopy As SqlBulkCopy
        Dim writer As SqlDataReader

        Try

            ' All three reads happen before any remote transaction begins, so a read failure
            ' leaves the target untouched.
            noviDTG = SelectResultThread("Select * from ZapisnikG where ID=" & IDZapisnika)
            noviDTS = SelectResultThread("Select * from ZapisnikS where IDZapisnika=" & IDZapisnika)
            noviDTA = SelectResultThread("Select IDArtikla from ZapisnikS where IDZapisnika=" & IDZapisnika & " group by IDArtikla")

            ' The number of distinct IDArtikla values is kept, to be compared later with how many
            ' of those articles exist on the target.
            BrojArtikala = noviDTA.Rows.Count

            ' The method goes on when either the header or the detail rows were found; only when
            ' both are empty does it return False.
            If noviDTG.Rows.Count = 0 And noviDTS.Rows.Count = 0 Then
                Return False
            End If

        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(6195, "GREŠKA PRI SLANJU ZAPISNIKA !"), MLString.ml_string(6194, "ZAKLJUČENJE ZAPISNIKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

        lokalnaKomanda = New SqlCommand("", myConnection)

        Dim status As Boolean = False
        SqlTransakcija = Nothing

        myCommand = New SqlCommand("", sqlconnection)
        ' A CommandTimeout of 0 lets the deletes and the article check run without a time limit.
        myCommand.CommandTimeout = 0

        Try
            ' Everything from here until Commit runs in one transaction on the target, so a failed
            ' check or bulk copy leaves the target as it was.
            SqlTransakcija = sqlconnection.BeginTransaction()
            myCommand.Transaction = SqlTransakcija


            Dim sqlStatement As String

            ' Deleting any existing copy first means a repeated send replaces the record instead
            ' of adding a duplicate. The detail rows are removed before the header.
            sqlStatement = "DELETE FROM ZapisnikS where IDZapisnika=" & IDZapisnika
            myCommand.CommandText = sqlStatement
            myCommand.ExecuteNonQuery()

            sqlStatement = "DELETE FROM ZapisnikG where ID=" & IDZapisnika
            myCommand.CommandText = sqlStatement
            myCommand.ExecuteNonQuery()

            ' IDENTITY_INSERT together with KeepIdentity writes the header with the same ID as
            ' locally. Later calls, such as activation, status and deletion, find the remote
            ' record by that same mIDZapisnik.
            sqlStatement = "SET IDENTITY_INSERT ZapisnikG ON"
            myCommand.CommandText = sqlStatement
            myCommand.ExecuteNonQuery()

            If noviDTG.Rows.Count > 0 Then
                bulkCopy = New SqlBulkCopy(sqlconnection, SqlBulkCopyOptions.KeepIdentity, SqlTransakcija)
                bulkCopy.BulkCopyTimeout = 300
                ' Columns are mapped by name, so column order may differ between databases, but
                ' every source column name must exist in the target table.
                For i As Integer = 0 To noviDTG.Columns.Count - 1
                    bulkCopy.ColumnMappings.Add(noviDTG.Columns(i).ColumnName, noviDTG.Columns(i).ColumnName)
                Next
                bulkCopy.DestinationTableName = "ZapisnikG"
                bulkCopy.WriteToServer(noviDTG)
                bulkCopy.Close()
            End If

            ' IDENTITY_INSERT is switched off before the detail copy. With the Default option,
            ' SqlBulkCopy lets the target assign values to any identity column in ZapisnikS.
            sqlStatement = "SET IDENTITY_INSERT ZapisnikG OFF"
            myCommand.CommandText = sqlStatement
            myCommand.ExecuteNonQuery()


            If noviDTS.Rows.Count > 0 Then
                bulkCopy = New SqlBulkCopy(sqlconnection, SqlBulkCopyOptions.Default, SqlTransakcija)
                bulkCopy.BulkCopyTimeout = 300
                For i As Integer = 0 To noviDTS.Columns.Count - 1
                    bulkCopy.ColumnMappings.Add(noviDTS.Columns(i).ColumnName, noviDTS.Columns(i).ColumnName)
                Next
                bulkCopy.DestinationTableName = "ZapisnikS"
                bulkCopy.WriteToServer(noviDTS)
                bulkCopy.Close()
            End If

            Try
                noviDTA = New DataTable
                ' This check runs inside the same transaction, so it can see the uncommitted
                ' detail rows just inserted.
                myCommand.CommandText = "Select ID from Artikli where ID in (Select IDArtikla from ZapisnikS where IDZapisnika=" & IDZapisnika & " group by IDArtikla)"
                myCommand.Connection = sqlconnection
                writer = myCommand.ExecuteReader()
                noviDTA.Load(writer)
                writer.Close()
                writer = Nothing

                ' The counts must match exactly. For example, if the record lists 3 distinct
                ' articles and only 2 exist on the target, 2 ≠ 3, so the copy is rolled back and
                ' the user is told to send the articles first.
                If Not noviDTA.Rows.Count = BrojArtikala Then

                    poruka_radim(True, "", "")
                    XtraMessageBox.Show(MLString.ml_string(6196, "NA UDALJENOJ LOKACIJI NEDOSTAJU ARTIKLI KOJI SE NALAZE NA ZAPISNIKU.") & vbNewLine & MLString.ml_string(6197, "DIREKTNOM KOMUNIKACIJOM POŠALJITE ARTIKLE NA UDALJENE LOKACIJE"), MLString.ml_string(6198, "PROVJERA ARTIKALA"), _
                               MessageBoxButtons.OK, MessageBoxIcon.Information)
                    SqlTransakcija.Rollback()
                    Return False
                End If
            Catch ex As Exception
                XtraMessageBox.Show(MLString.ml_string(6199, "GREŠKA PRI PROVJERI ARTIKALA NA UDALJENIM LOKACIJAMA") & vbNewLine & ex.Message, MLString.ml_string(6198, "PROVJERA ARTIKALA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                SqlTransakcija.Rollback()
                Return False
            End Try

            SqlTransakcija.Commit()
            status = True

        Catch ex As Exception
            status = False
        End Try

        ' Any failure outside the article check ends here. The rollback is wrapped because the
        ' transaction may never have started or may already have ended, and either case must still
        ' return False.
        If status Then
            Return True
        Else
            Try
                SqlTransakcija.Rollback()
            Catch ex As Exception
            End Try
            Return False
        End If

    End Function

#End Region

End Module
