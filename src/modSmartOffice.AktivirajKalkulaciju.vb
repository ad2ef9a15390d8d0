' Closes a costing by turning its items into price rows for every Kasa of one MT, and separately
' sets its status flags. Aktiviraj_Kalkulaciju first reads the Kasa numbers outside any
' transaction. It then opens one transaction on the caller's connection, checks Z for an
' Otvoreno=1 row, writes each item into Cjenik or CjenikPriprema, and stamps KalkulacijeG last.
' StaviStatusNaKalkulaciju updates only Zakljuceno and SmartCommStatus on the same KalkulacijeG
' row, in its own transaction. Both need an open connection with no pending transaction, and both
' return True only after Commit.
Imports DevExpress
Imports System.Data.SqlClient

Partial Module modSmartOffice

    ''' <summary>
    ''' Returns True only after every price write and the KalkulacijeG stamp have committed
    ''' together. Any failure inside the transaction rolls all of them back and returns False. A
    ''' message box appears only when the Kasa lookup or the Z check fails.
    ''' </summary>
    Private Function Aktiviraj_Kalkulaciju(ByVal sqlconnection As SqlConnection, ByVal mMT As Long, ByVal IDDB As String, ByVal IDKalkulacije As Long, ByVal DatumZaklj As DateTime, ByVal NaOvojDB_SeRadi_Cjenik As Boolean) As Boolean
        Dim BrivovikNaMT As DataTable = Nothing
        Try
            If OvaBaza.ImaUdaljeneKonekcije Then
                ' With remote connections, a price list built on this database, or a costing of
                ' the main database, goes to every Kasa of the MT across all databases; otherwise
                ' only the Kasa numbers registered for IDDB are used. Only rows with
                ' SlanjeDirektnaKomunikacija=1 count, and GROUP BY lists each Kasa once, so no key
                ' is written twice below.
                If NaOvojDB_SeRadi_Cjenik Or OvaBaza.IDDB_GLAVNADB = IDDB Then
                    BrivovikNaMT = SelectResult("Select BrBrivovik from UdaljeneKonekcije where MT=" & mMT & " and SlanjeDirektnaKomunikacija=1 group by BrBrivovik order by BrBrivovik", Nothing, True)
                Else
                    BrivovikNaMT = SelectResult("Select BrBrivovik from UdaljeneKonekcije where IDDB='" & Replace(IDDB, "'", "''") & "' and MT=" & mMT & " and SlanjeDirektnaKomunikacija=1 group by BrBrivovik order by BrBrivovik", Nothing, True)
                End If
            Else
                ' Without remote connections, the Kasa list comes straight from Brivovik for the
                ' MT, with no grouping.
                BrivovikNaMT = SelectResult("Select BrBrivovik from Brivovik where MT=" & mMT, Nothing, True)
            End If
        Catch ex As Exception
            ' This failure returns before any transaction exists, so there is nothing to roll
            ' back.
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(6231, "GREŠKA PRI AKTIVIRANJU KALKULACIJE !"), MLString.ml_string(6225, "ZAKLJUČENJE KALKULACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Aktiviraj_Kalkulaciju = False
            Exit Function
        End Try

        Dim b_Rez As Boolean = False
        Dim sqlTransaction As SqlTransaction = Nothing
        Dim sSQL As String
        Dim sqlcommand As New SqlCommand("", sqlconnection)
        ' Zero disables the command timeout, so a long run of deletes and inserts is not cut off
        ' partway through the transaction.
        sqlcommand.CommandTimeout = 0
        ' Both names are bound once as parameters and reused by every statement below; a Nothing
        ' name is stored as an empty string.
        sqlcommand.Parameters.AddWithValue("@gUserName", If(gUserName, String.Empty))
        sqlcommand.Parameters.AddWithValue("@myUserName", If(myUserName, String.Empty))
        Dim NastaviKomunikaciju As Boolean = True
        Try
            ' Everything from here to the commit, including the Z check, runs in this one
            ' transaction, so the price rows and the closing stamp are written all or nothing.
            sqlTransaction = sqlconnection.BeginTransaction()
            sqlcommand.Transaction = sqlTransaction

            Dim tZ As New DataTable
            Try
                ' Only the row count of this result is used: at least one open row for the MT lets
                ' items take effect at once.
                sqlcommand.CommandText = "Select Datum from Z where mt=" & mMT & " and Otvoreno=1"
                sqlcommand.Connection = sqlconnection
                Dim dr As SqlDataReader = sqlcommand.ExecuteReader()
                tZ.Load(dr)
                dr.Close()
                dr = Nothing
            Catch exF As Exception
                NastaviKomunikaciju = False
                DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3739, "NE MOGU PROVJERITI FISKALNI DATUM NA UDALJENOJ LOKACIJI") & vbNewLine & vbNewLine & exF.Message, MLString.ml_string(3740, "SLANJE CJENIKA - DIREKTNA KOMUNIKACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Rollback errors are ignored so the function still returns False.
                Try
                    sqlTransaction.Rollback()
                Catch ex As Exception

                End Try
                Aktiviraj_Kalkulaciju = False
                Exit Function
            End Try

            ' With no open row, NastaviKomunikaciju stays False and every item goes to
            ' CjenikPriprema whatever its VrijediOd, so nothing becomes active without that row.
            If tZ.Rows.Count = 0 Then
                'ne radi se o fisknom datumu nego o datumu vazenja tj. datuma aktivacije
                'ako je tZ.Rows.Count=0 znaci da se ovaj cjenik aktivira u buducnosti , sve dok je ovaj cjenik neaktivan od danasnjuh dana
                'ne zelim da se bilo koji cjenik aktivira a da prije nije zakljucen

                NastaviKomunikaciju = False
            End If

            Dim t_Art_MPC_RAB As DataTable = Nothing
            ' Loaded through SelectResultThread, not through the transaction's command: one row
            ' per KalkulacijeS line, carrying its header's VrijediOd. If there are no lines, no
            ' price rows are written, but the header is still stamped as closed.
            t_Art_MPC_RAB = SelectResultThread("Select KalkulacijeS.IDArtikla,KalkulacijeS.NC,KalkulacijeS.UkupniRabat_P,KalkulacijeS.MPC,KalkulacijeG.VrijediOd from KalkulacijeS inner join KalkulacijeG on KalkulacijeG.ID = KalkulacijeS.ID where KalkulacijeG.ID=" & IDKalkulacije)
            If NastaviKomunikaciju Then
                If t_Art_MPC_RAB.Rows.Count > 0 Then
                    'provjeriti datum vazenja
                    'napraviti insert u CjenikPriprema
                    'napraviti delete stavke cjenika

                    For i As Integer = 0 To t_Art_MPC_RAB.Rows.Count - 1
                        ' Items already valid by ZBO_Datum(mMT) go live in Cjenik, and later ones
                        ' wait in CjenikPriprema. For example, with VrijediOd equal to that date
                        ' the item goes live; one day later it is staged.
                        If t_Art_MPC_RAB.Rows(i).Item("VrijediOd") <= ZBO_Datum(mMT) Then
                            'obrisati sve stavke u cjeniku na CijenaMPC -- artikl iz kalkulacije , snimiti u cjenik inser u cjeniku
                            'obrisati stavke iz cjeniku PRIPREMA tih artikala

                            For nQ As Integer = 0 To BrivovikNaMT.Rows.Count - 1
                                'ovdje treba ZApisati cjenik prema tome gdje ide

                                sSQL = "DELETE FROM Cjenik WHERE MT = " & mMT & " AND Kasa = " & BrivovikNaMT.Rows(nQ).Item("BrBrivovik") & " AND IDArtikla = " & t_Art_MPC_RAB.Rows(i).Item("IDArtikla")
                                ' Deleting before inserting keeps one Cjenik row per MT, Kasa and
                                ' IDArtikla, so running the activation again replaces prices
                                ' instead of duplicating them.
                                sqlcommand.CommandText = sSQL
                                sqlcommand.ExecuteNonQuery()

                                ' Only MPC1 carries the price, and MPC2 to MPC5 are zeroed.
                                ' Replace turns a decimal comma into the dot SQL expects, so an
                                ' MPC whose text is 12,50 is written as 12.50. gUserName is both
                                ' creator and activator, and the row is inserted with Aktivan 1
                                ' and OtvorenaCijena 0.
                                sSQL = "INSERT INTO Cjenik (MT, Kasa, IDArtikla, MPC1, MPC2, MPC3, MPC4, MPC5, NC, Rabat, UserKreiranja, DatumKreiranja, UserAktiviranja, DatumAktiviranja, Aktivan, OtvorenaCijena) VALUES (" & mMT & "," & BrivovikNaMT.Rows(nQ).Item("BrBrivovik") & "," & t_Art_MPC_RAB.Rows(i).Item("IDArtikla") & "," & Replace(t_Art_MPC_RAB.Rows(i).Item("MPC"), ",", ".") & ",0,0,0,0," & Replace(t_Art_MPC_RAB.Rows(i).Item("NC"), ",", ".") & "," & Replace(t_Art_MPC_RAB.Rows(i).Item("UkupniRabat_P"), ",", ".") & ",@gUserName,'" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "',@gUserName,'" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "',1,0)"
                                sqlcommand.CommandText = sSQL
                                sqlcommand.ExecuteNonQuery()

                                ' Removing the staged row for the same key means an article is not
                                ' left both live and staged for that Kasa.
                                sSQL = "DELETE FROM CjenikPriprema WHERE MT = " & mMT & " AND Kasa = " & BrivovikNaMT.Rows(nQ).Item("BrBrivovik") & " AND IDArtikla = " & t_Art_MPC_RAB.Rows(i).Item("IDArtikla")
                                sqlcommand.CommandText = sSQL
                                sqlcommand.ExecuteNonQuery()
                            Next

                        Else
                            'napraviti sve stavke u cjeniku PRIPREMA --- artikl iz kalkulacije
                            For nQ As Integer = 0 To BrivovikNaMT.Rows.Count - 1
                                'ovdje treba ZApisati cjenik prema tome gdje ide

                                sSQL = "DELETE FROM CjenikPriprema WHERE MT = " & mMT & " AND Kasa = " & BrivovikNaMT.Rows(nQ).Item("BrBrivovik") & " AND IDArtikla = " & t_Art_MPC_RAB.Rows(i).Item("IDArtikla")
                                sqlcommand.CommandText = sSQL
                                sqlcommand.ExecuteNonQuery()

                                ' DatumOd keeps only the date part of VrijediOd. DatumKreiranja is
                                ' the current time, formatted again for each statement, so rows
                                ' from one run may differ by seconds.
                                sSQL = "INSERT INTO CjenikPriprema (MT, Kasa, IDArtikla, MPC1, MPC2, MPC3, MPC4, MPC5, NC, Rabat, UserKreiranja, DatumKreiranja,DatumOd) VALUES (" & mMT & "," & BrivovikNaMT.Rows(nQ).Item("BrBrivovik") & "," & t_Art_MPC_RAB.Rows(i).Item("IDArtikla") & "," & Replace(t_Art_MPC_RAB.Rows(i).Item("MPC"), ",", ".") & ",0,0,0,0," & Replace(t_Art_MPC_RAB.Rows(i).Item("NC"), ",", ".") & "," & Replace(t_Art_MPC_RAB.Rows(i).Item("UkupniRabat_P"), ",", ".") & ",@gUserName,'" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "','" & Format(t_Art_MPC_RAB.Rows(i).Item("VrijediOd"), "yyyy-MM-dd") & "')"
                                sqlcommand.CommandText = sSQL
                                sqlcommand.ExecuteNonQuery()
                            Next
                        End If
                    Next

                End If
            Else
                'kalkulacija je izgubljena u prenosu
                'obrisati sve stavke iz cjeniku pripreme
                'napraviti inser love

                For i As Integer = 0 To t_Art_MPC_RAB.Rows.Count - 1
                    ' This is the same staging write as the future-dated branch; with an empty
                    ' Kasa list, nothing is written here or above.
                    For nQ As Integer = 0 To BrivovikNaMT.Rows.Count - 1
                        'ovdje treba ZApisati cjenik prema tome gdje ide

                        sSQL = "DELETE FROM CjenikPriprema WHERE MT = " & mMT & " AND Kasa = " & BrivovikNaMT.Rows(nQ).Item("BrBrivovik") & " AND IDArtikla = " & t_Art_MPC_RAB.Rows(i).Item("IDArtikla")
                        sqlcommand.CommandText = sSQL
                        sqlcommand.ExecuteNonQuery()

                        sSQL = "INSERT INTO CjenikPriprema (MT, Kasa, IDArtikla, MPC1, MPC2, MPC3, MPC4, MPC5, NC, Rabat, UserKreiranja, DatumKreiranja,DatumOd) VALUES (" & mMT & "," & BrivovikNaMT.Rows(nQ).Item("BrBrivovik") & "," & t_Art_MPC_RAB.Rows(i).Item("IDArtikla") & "," & Replace(t_Art_MPC_RAB.Rows(i).Item("MPC"), ",", ".") & ",0,0,0,0," & Replace(t_Art_MPC_RAB.Rows(i).Item("NC"), ",", ".") & "," & Replace(t_Art_MPC_RAB.Rows(i).Item("UkupniRabat_P"), ",", ".") & ",@gUserName,'" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "','" & Format(t_Art_MPC_RAB.Rows(i).Item("VrijediOd"), "yyyy-MM-dd") & "')"
                        sqlcommand.CommandText = sSQL
                        sqlcommand.ExecuteNonQuery()
                    Next
                Next

            End If

            ' Runs last, so the costing is marked closed only after every price row has been
            ' written. RealDatumZaklj takes the moment of closing, and UserZaklj takes myUserName,
            ' not gUserName.
            sSQL = "UPDATE KalkulacijeG SET DatumZaklj='" & Format(DatumZaklj, "yyyy-MM-dd HH:mm:ss") & "',RealDatumZaklj='" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "',UserZaklj=@myUserName where ID=" & IDKalkulacije
            sqlcommand.CommandText = sSQL
            sqlcommand.ExecuteNonQuery()

            ' A failure anywhere before this point leaves the transaction uncommitted for the
            ' rollback below. The exception itself is discarded, so callers only see False.
            sqlTransaction.Commit()
            b_Rez = True

        Catch ex As Exception
            b_Rez = False
        End Try

        If (b_Rez) Then
            Aktiviraj_Kalkulaciju = True
        Else
            Try
                ' If BeginTransaction itself failed, sqlTransaction is Nothing, and the resulting
                ' error is absorbed by the empty Catch.
                sqlTransaction.Rollback()
            Catch ex As Exception

            End Try
            Aktiviraj_Kalkulaciju = False
        End If
    End Function


    ''' <summary>
    ''' Sets both flags on one KalkulacijeG row in a transaction of its own, separate from
    ''' Aktiviraj_Kalkulaciju. The values are written as given, and an ID that matches no row still
    ''' commits and returns True.
    ''' </summary>
    Private Function StaviStatusNaKalkulaciju(ByVal sqlconnection As SqlConnection, ByVal IDKalkulacije As Long, ByVal Zakljuceno As Integer, ByVal SmartCommStatus As Integer) As Boolean
        Dim b_Rez As Boolean = False
        Dim sqlTransaction As SqlTransaction = Nothing
        Dim sSQL As String
        Dim sqlcommand As New SqlCommand("", sqlconnection)
        sqlcommand.CommandTimeout = 0

        Try
            sqlTransaction = sqlconnection.BeginTransaction()
            sqlcommand.Transaction = sqlTransaction

            sSQL = "UPDATE KalkulacijeG SET Zakljuceno=" & Zakljuceno & ",SmartCommStatus=" & SmartCommStatus & " where ID=" & IDKalkulacije
            sqlcommand.CommandText = sSQL
            sqlcommand.ExecuteNonQuery()

            sqlTransaction.Commit()
            b_Rez = True

        Catch ex As Exception

            b_Rez = False
        End Try

        If (b_Rez) Then
            StaviStatusNaKalkulaciju = True
        Else
            Try
                ' Failure is silent: no message is shown, and the caller only gets False.
                sqlTransaction.Rollback()
            Catch ex As Exception

            End Try
            StaviStatusNaKalkulaciju = False
        End If

    End Function


End Module
