' Copies a calculation, identified by ID and made of a header table (KalkulacijeG) and two row
' tables (KalkulacijeS, KalkulacijeT), onto a second SQL Server connection, or removes it there.
' Both functions first read the rows through SelectResultThread. Each then opens one transaction
' on the given connection and deletes S, T and G for that ID in that order. It commits only when
' every step succeeds. Slanje_Kalkulacije also bulk-inserts the rows it read and checks, before
' committing, that the target already has the supplier and every article they reference. Each
' function reports its outcome as a Boolean and shows a message box for most failures.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Partial Module modSmartOffice

#Region "Kalkulacije"


    ''' <summary>
    ''' Replaces the target's copy of calculation IDKalkulacije with the rows read here. It returns
    ''' False without changing the target when there are neither header nor S rows, or when the
    ''' supplier is missing. It also returns False when articles are missing or on any error. It
    ''' returns True only after the commit.
    ''' </summary>
    Private Function Slanje_Kalkulacije(ByVal sqlconnection As SqlConnection, ByVal mMT As Long, ByVal IDDB As String, ByVal IDKalkulacije As Long) As Boolean

        Dim DTTMPKalkulacijeG As DataTable = Nothing
        Dim DTTMPKalkulacijeS As DataTable = Nothing
        Dim DTTMPKalkulacijeT As DataTable = Nothing
        Dim DTTMPKalkulacijeGSGT As DataTable = Nothing
        Dim BrojArtikala As Integer = 0


        Try
            DTTMPKalkulacijeG = SelectResultThread("Select * from KalkulacijeG where ID=" & IDKalkulacije)
            DTTMPKalkulacijeS = SelectResultThread("Select * from KalkulacijeS where ID=" & IDKalkulacije)
            DTTMPKalkulacijeT = SelectResultThread("Select * from KalkulacijeT where ID=" & IDKalkulacije)
            ' Counts the distinct article IDs in the S rows, which is how many Artikli rows the
            ' target must return in the later check; for example, S rows with articles 5, 5 and 7
            ' give 2.
            DTTMPKalkulacijeGSGT = SelectResultThread("Select IDArtikla from KalkulacijeS where ID=" & IDKalkulacije & " group by IDArtikla")
            BrojArtikala = DTTMPKalkulacijeGSGT.Rows.Count

            ' A calculation that has only T rows still counts as empty here, and the function
            ' returns False without a message.
            If DTTMPKalkulacijeG.Rows.Count = 0 And DTTMPKalkulacijeS.Rows.Count = 0 Then
                Return False
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(6224, "GREŠKA PRI SLANJU KALKULACIJE !"), ml_string(6225, "ZAKLJUČENJE KALKULACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

        Dim localmycommand As New SqlCommand("", myConnection)

        Dim strSQL As String
        Dim Uspijeh As Boolean = False
        Dim mytransaction As SqlTransaction = Nothing

        Dim MyComm_udaljeno__ As New SqlCommand("", sqlconnection)
        ' Zero means no command timeout, so the deletes and checks below can wait without limit.
        MyComm_udaljeno__.CommandTimeout = 0

        Try
            Dim readerUdaljeno As SqlDataReader
            Dim SQL_UDALJENO As String


            Try
                Dim DTPROVJERA_ADRESAR As New DataTable

                ' Takes the supplier from the first header row. When there is no header row but S
                ' rows exist, Rows(0) throws, and the catch below reports it as an address-book
                ' check error.
                SQL_UDALJENO = "Select ID from Adresar where ID=" & DTTMPKalkulacijeG.Rows(0)("Dobavljac")

                MyComm_udaljeno__.CommandText = SQL_UDALJENO

                MyComm_udaljeno__.Connection = sqlconnection
                readerUdaljeno = MyComm_udaljeno__.ExecuteReader()
                DTPROVJERA_ADRESAR.Load(readerUdaljeno)
                readerUdaljeno.Close()
                readerUdaljeno = Nothing

                If DTPROVJERA_ADRESAR.Rows.Count = 0 Then
                    poruka_radim(True, "", "")
                    XtraMessageBox.Show(ml_string(6226, "NA UDALJENOJ LOKACIJI NEDOSTAJE PARTNER.") & vbCrLf & ml_string(6227, "DIREKTNOM KOMUNIKACIJOM POŠALJITE ADRESAR NA UDALJENE LOKACIJE"), ml_string(6228, "PROVJERA ADRESARA"), MessageBoxButtons.OK, MessageBoxIcon.Information)

                    ' This return comes before BeginTransaction, so nothing on the target has
                    ' changed yet.
                    Return False

                End If
            Catch ex As Exception

                XtraMessageBox.Show(ml_string(6229, "GREŠKA PRI PROVJERI ADRESARA NA UDALJENIM LOKACIJAMA") & vbCrLf & ex.Message, ml_string(6228, "PROVJERA ADRESARA"), MessageBoxButtons.OK, MessageBoxIcon.Error)

                Return False

            End Try


            ' From here on, everything runs in one transaction on the target, so the deletes and
            ' inserts take effect together or not at all.
            mytransaction = sqlconnection.BeginTransaction
            MyComm_udaljeno__.Transaction = mytransaction

            'Obrisati kalkulaciju koja se nalazi na udaljenoj lokaciji
            strSQL = "DELETE FROM KalkulacijeS where ID=" & IDKalkulacije
            ' Rows are removed from S, then T, then G, so the header goes last. When the target
            ' has no earlier copy, the deletes affect no rows and the send works as a plain
            ' insert.
            MyComm_udaljeno__.CommandText = strSQL
            MyComm_udaljeno__.ExecuteNonQuery()


            strSQL = "DELETE FROM KalkulacijeT where ID=" & IDKalkulacije
            MyComm_udaljeno__.CommandText = strSQL
            MyComm_udaljeno__.ExecuteNonQuery()

            strSQL = "DELETE FROM KalkulacijeG where ID=" & IDKalkulacije
            MyComm_udaljeno__.CommandText = strSQL
            MyComm_udaljeno__.ExecuteNonQuery()


            'Unos kalkulacije
            strSQL = "SET IDENTITY_INSERT KalkulacijeG ON"
            ' IDENTITY_INSERT is switched on so the header keeps its source ID, which the S and T
            ' rows share. It is switched off again after the copy, even when there is no header
            ' row to copy.
            MyComm_udaljeno__.CommandText = strSQL
            MyComm_udaljeno__.ExecuteNonQuery()

            If DTTMPKalkulacijeG.Rows.Count > 0 Then
                ' KeepIdentity writes the source ID values instead of letting the target generate
                ' new ones. Passing mytransaction makes the bulk copy part of the same
                ' transaction, so a rollback also removes these rows.
                Dim bcpKALIZLAZG As New SqlClient.SqlBulkCopy(sqlconnection, _
                                                SqlClient.SqlBulkCopyOptions.KeepIdentity, mytransaction)

                bcpKALIZLAZG.BulkCopyTimeout = 300

                ' Columns are mapped by name, so the target's column order may differ, but every
                ' column that was read must exist on the target under the same name.
                For i = 0 To DTTMPKalkulacijeG.Columns.Count - 1
                    bcpKALIZLAZG.ColumnMappings.Add(DTTMPKalkulacijeG.Columns(i).ColumnName, DTTMPKalkulacijeG.Columns(i).ColumnName)
                Next
                bcpKALIZLAZG.DestinationTableName = "KalkulacijeG"

                bcpKALIZLAZG.WriteToServer(DTTMPKalkulacijeG)
                bcpKALIZLAZG.Close()

            End If
            strSQL = "SET IDENTITY_INSERT KalkulacijeG OFF"
            MyComm_udaljeno__.CommandText = strSQL
            MyComm_udaljeno__.ExecuteNonQuery()


            If DTTMPKalkulacijeS.Rows.Count > 0 Then
                ' With Default options, the target assigns its own values to any identity column
                ' in KalkulacijeS; only the header keeps its source ID.
                Dim bcpKALIZLAZS As New SqlClient.SqlBulkCopy(sqlconnection, _
                                                SqlClient.SqlBulkCopyOptions.Default, mytransaction)

                bcpKALIZLAZS.BulkCopyTimeout = 300

                For i = 0 To DTTMPKalkulacijeS.Columns.Count - 1
                    bcpKALIZLAZS.ColumnMappings.Add(DTTMPKalkulacijeS.Columns(i).ColumnName, DTTMPKalkulacijeS.Columns(i).ColumnName)
                Next
                bcpKALIZLAZS.DestinationTableName = "KalkulacijeS"

                bcpKALIZLAZS.WriteToServer(DTTMPKalkulacijeS)
                bcpKALIZLAZS.Close()

            End If

            ' T rows are copied in the same way, even though the empty check above ignores T rows
            ' on their own.
            If DTTMPKalkulacijeT.Rows.Count > 0 Then
                Dim bcpKALIZLAZT As New SqlClient.SqlBulkCopy(sqlconnection, _
                                                SqlClient.SqlBulkCopyOptions.Default, mytransaction)

                bcpKALIZLAZT.BulkCopyTimeout = 300

                For i = 0 To DTTMPKalkulacijeT.Columns.Count - 1
                    bcpKALIZLAZT.ColumnMappings.Add(DTTMPKalkulacijeT.Columns(i).ColumnName, DTTMPKalkulacijeT.Columns(i).ColumnName)
                Next
                bcpKALIZLAZT.DestinationTableName = "KalkulacijeT"

                bcpKALIZLAZT.WriteToServer(DTTMPKalkulacijeT)
                bcpKALIZLAZT.Close()

            End If


            Try

                Dim DTTMP_PROVJERA3 As New DataTable


                ' This query runs inside the transaction, so it sees the S rows just inserted; it
                ' returns the target's Artikli rows whose IDs match their article IDs.
                SQL_UDALJENO = "Select ID from Artikli where ID in (Select IDArtikla from KalkulacijeS where ID=" & IDKalkulacije & " group by IDArtikla)"

                MyComm_udaljeno__.CommandText = SQL_UDALJENO

                MyComm_udaljeno__.Connection = sqlconnection
                readerUdaljeno = MyComm_udaljeno__.ExecuteReader()
                DTTMP_PROVJERA3.Load(readerUdaljeno)
                readerUdaljeno.Close()
                readerUdaljeno = Nothing

                ' Fewer matches than BrojArtikala means some article is missing. For example, with
                ' articles 5 and 7 and only 5 on the target, 1 ≠ 2 and the whole send is rolled
                ' back.
                If DTTMP_PROVJERA3.Rows.Count <> BrojArtikala Then
                    poruka_radim(True, "", "")
                    XtraMessageBox.Show(ml_string(6230, "NA UDALJENOJ LOKACIJI NEDOSTAJU ARTIKLI KOJI SE NALAZE NA KALKULACIJI.") & vbCrLf & ml_string(6197, "DIREKTNOM KOMUNIKACIJOM POŠALJITE ARTIKLE NA UDALJENE LOKACIJE"), ml_string(6198, "PROVJERA ARTIKALA"), MessageBoxButtons.OK, MessageBoxIcon.Information)

                    mytransaction.Rollback()
                    Return False

                End If

            Catch ex As Exception
                XtraMessageBox.Show(ml_string(6199, "GREŠKA PRI PROVJERI ARTIKALA NA UDALJENIM LOKACIJAMA") & vbCrLf & ex.Message, ml_string(6198, "PROVJERA ARTIKALA"), MessageBoxButtons.OK, MessageBoxIcon.Error)

                ' If this Rollback throws, the outer catch takes over, and its own rollback
                ' attempt fails silently.
                mytransaction.Rollback()
                Return False

            End Try

            mytransaction.Commit()
            Uspijeh = True
        Catch ex As Exception
            ' Errors from the deletes, bulk copies or commit end here without a message; the
            ' caller only sees False.
            Uspijeh = False
        End Try

        If Uspijeh = True Then

            Return True
        Else

            Try
                ' mytransaction is Nothing when BeginTransaction failed, or is already finished;
                ' the empty catch absorbs either case.
                mytransaction.Rollback()
            Catch ex As Exception
            End Try

            Return False
        End If

    End Function

    ''' <summary>
    ''' Deletes calculation IDKalkulacije from the target connection. Only the header read here is
    ''' required: without a KalkulacijeG row the function returns False and leaves the target
    ''' unchanged. The S and T rows it reads are not used further.
    ''' </summary>
    Private Function Brisi_Kalkulaciju(ByVal sqlconnection As SqlConnection, ByVal mMT As Long, ByVal IDDB As String, ByVal IDKalkulacije As Long) As Boolean

        Dim DTTMPKalkulacijeG As DataTable = Nothing
        Dim DTTMPKalkulacijeS As DataTable = Nothing
        Dim DTTMPKalkulacijeT As DataTable = Nothing


        Try
            DTTMPKalkulacijeG = SelectResultThread("Select * from KalkulacijeG where ID=" & IDKalkulacije)
            DTTMPKalkulacijeS = SelectResultThread("Select * from KalkulacijeS where ID=" & IDKalkulacije)
            DTTMPKalkulacijeT = SelectResultThread("Select * from KalkulacijeT where ID=" & IDKalkulacije)

            If DTTMPKalkulacijeG.Rows.Count = 0 Then
                Return False
            End If

        Catch ex As Exception
            XtraMessageBox.Show(ml_string(4273, "GREŠKA PRI BRISANJU KALKULACIJE !"), ml_string(6225, "ZAKLJUČENJE KALKULACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

        Dim localmycommand As New SqlCommand("", myConnection)

        Dim strSQL As String
        Dim Uspijeh As Boolean = False
        Dim mytransaction As SqlTransaction = Nothing


        Dim MyComm_udaljeno__ As New SqlCommand("", sqlconnection)
        MyComm_udaljeno__.CommandTimeout = 0


        Try


            ' The three deletes share one transaction, so a failure in any of them leaves all
            ' three tables on the target unchanged.
            mytransaction = sqlconnection.BeginTransaction
            MyComm_udaljeno__.Transaction = mytransaction

            'Obrisati kalkulaciju koja se nalazi na udaljenoj lokaciji
            strSQL = "DELETE FROM KalkulacijeS where ID=" & IDKalkulacije
            MyComm_udaljeno__.CommandText = strSQL
            MyComm_udaljeno__.ExecuteNonQuery()


            strSQL = "DELETE FROM KalkulacijeT where ID=" & IDKalkulacije
            MyComm_udaljeno__.CommandText = strSQL
            MyComm_udaljeno__.ExecuteNonQuery()

            strSQL = "DELETE FROM KalkulacijeG where ID=" & IDKalkulacije
            MyComm_udaljeno__.CommandText = strSQL
            MyComm_udaljeno__.ExecuteNonQuery()


            mytransaction.Commit()
            Uspijeh = True
        Catch ex As Exception
            ' No message is shown here; the rollback below is attempted and False is returned.
            Uspijeh = False
        End Try

        If Uspijeh = True Then
            Return True
        Else

            Try
                mytransaction.Rollback()
            Catch ex As Exception
            End Try

            Return False
        End If

    End Function


#End Region

End Module
