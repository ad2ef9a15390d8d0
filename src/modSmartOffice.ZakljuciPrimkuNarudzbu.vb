' Opens the shared SQL Server connection and closes, cancels (storno) or unlocks stored documents:
' receipts in PrimkeG/PrimkeS, orders in NarGlava, production headers in ProizvodnjaG and returns
' in PovratG. ConnectDB must run first, because most of the other functions build a private
' SqlConnection from the shared connection's ConnectionString. OtkljucajSastavnicu is the
' exception: it runs on the shared connection itself. ZakljuciPrimku is the longest path. It reads
' the header, works out the closing timestamp, and on retail documents checks that every item has
' a price. It then refreshes supplier links, flags the header and posts the amount through
' SrediKP. Every function reports failure in a message box and returns False rather than letting
' the exception escape.
Imports System.Data.SqlClient
Imports ChilkatDotNet2
Imports SmartOffice.modSmartOffice
Imports DevExpress.XtraEditors
Imports System.Math


Partial Module modSmartOffice

#Region "MIOS"
    ''' <summary>
    ''' If the shared connection is already open, it returns True at once and the passed string is
    ''' ignored. Assigning ConnectionString to an open SqlConnection throws, so the check must come
    ''' first. Otherwise it sets the string and tries clsTrySQLConnect.QuickOpen. Any failure,
    ''' whether a False result or an exception, shows the same error box and returns False.
    ''' </summary>
    Function ConnectDB(ByVal myConnectionString) As Boolean

        If myConnection.State = ConnectionState.Open Then Return True

        Try
            myConnection.ConnectionString = myConnectionString

            If clsTrySQLConnect.QuickOpen(myConnection, 3) Then
                Return True
            End If
            ' The failed connection is replaced by a new closed one that still carries the
            ' connection string. Later functions read that string through
            ' modSmartOffice.myConnection.ConnectionString.
            If myConnection.State <> ConnectionState.Open Then
                myConnection.Close()
                myConnection.Dispose()
                myConnection = New SqlConnection(myConnectionString)
            End If

            XtraMessageBox.Show(ml_string(4485, "GREŠKA PRI KONEKCIJI !"), ml_string(6178, "KONEKCIJA NA BAZU"), MessageBoxButtons.OK, MessageBoxIcon.Error)

            Return False
        Catch ex As Exception
            If myConnection.State <> ConnectionState.Open Then
                myConnection.Close()
                myConnection.Dispose()
                myConnection = New SqlConnection(myConnectionString)
            End If
            XtraMessageBox.Show(ml_string(4485, "GREŠKA PRI KONEKCIJI !"), ml_string(6178, "KONEKCIJA NA BAZU"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Storno switches from closing to cancelling. TrgDok selects the retail path, which adds the
    ''' price check and the SrediKP posting. Konsignacija only changes the document code passed to
    ''' SrediKP. The result is False when the header is missing or an exception occurs, and True
    ''' otherwise, including the early exits in the retail path.
    ''' </summary>
    Function ZakljuciPrimku(ByVal mIDPrimke As Long, ByVal Storno As Boolean, ByVal TrgDok As Boolean, Optional ByVal Konsignacija As Boolean = False) As Boolean
        Dim mCommand As String = ""
        ' This local connection hides the module-level one, so only the commands run through
        ' mySQLCommand use it.
        Dim myConnection As New SqlConnection(modSmartOffice.myConnection.ConnectionString)
        Dim mySQLCommand As New SqlClient.SqlCommand(mCommand, myConnection)
        Dim p As Integer = 0
        Dim mMTPrimke As Integer = 0
        Dim mIDPartnera As Long = 0
        Dim Primka As DataTable = Nothing
        Dim Iznos As Decimal = 0
        Dim mIznos As Decimal = 0
        Dim mBrojPrimke As Long = 0
        Dim mtArtikli As DataTable
        Dim AIzDok As DataTable

        Try
            Primka = SelectResult("select MT,PartnerID,Datum,BrojPrimke from PrimkeG where ID=" & mIDPrimke, Nothing, True)
            If Primka.Rows.Count = 0 Then
                Return False
            End If
            mMTPrimke = Primka.Rows(0)("MT")
            mIDPartnera = Primka.Rows(0)("PartnerID")
            mBrojPrimke = Primka.Rows(0)("BrojPrimke")

            ' With the default setting "1", fiscal-day mode is on unless the stored setting says
            ' otherwise.
            Dim mDatumDok As Date = ZBO_Datum(mMTPrimke)
            Dim FiskalnaRacuni As Boolean = False
            If GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1" Then
                FiskalnaRacuni = True
            Else
                FiskalnaRacuni = False
            End If
            ' The date part comes from ZBO_Datum in fiscal mode and from the header Datum
            ' otherwise. The time is the current clock. For example, header date D at 14:07:33
            ' gives "D 14:07:33", which is converted back to Date implicitly. IIf evaluates both
            ' branches, so the header Datum is formatted even in fiscal mode.
            Dim mDatumZaklj As Date = IIf(FiskalnaRacuni = True, mDatumDok & " " & Format(Date.Now, "HH:mm:ss"), Format(Primka.Rows(0)("Datum"), "yyyy-MM-dd") & " " & Format(Date.Now, "HH:mm:ss"))
            ' In non-retail mode, the result of DatumZakljDok replaces the timestamp. In retail
            ' mode it is called with 7 and "T" and its result is discarded, so the timestamp stays
            ' as computed above.
            If TrgDok = False Then

                mDatumZaklj = DatumZakljDok(1, mDatumZaklj, "U", mMTPrimke)
            Else

                DatumZakljDok(7, mDatumZaklj, "T", mMTPrimke)

            End If

            myConnection.Open()
            ' Items are grouped by article and every price column. Two lines of the same article
            ' with equal prices, for example quantities 2 and 3, become one row with Kolicina 5.
            ' Lines with differing prices stay as separate rows.
            Primka = SelectResult("SELECT PrimkeS.IDArtikla, SUM(PrimkeS.Kolicina) as Kolicina, PrimkeS.NC, PrimkeS.MarzaIznos,  PrimkeS.PDVID, PrimkeS.PDVStopa, PrimkeS.PDVIznos, PrimkeS.MPC, PrimkeS.Ambalaza, PrimkeS.EAN, Artikli.Naziv, PrimkeS.Marza  FROM PrimkeS inner join Artikli on Artikli.ID = PrimkeS.IDArtikla WHERE PrimkeS.IDGlave=" & mIDPrimke & " Group by PrimkeS.IDArtikla, PrimkeS.NC, PrimkeS.MarzaIznos,  PrimkeS.PDVID, PrimkeS.PDVStopa, PrimkeS.PDVIznos, PrimkeS.MPC, PrimkeS.Ambalaza, PrimkeS.EAN, Artikli.Naziv, PrimkeS.Marza", Nothing, True)
            If TrgDok = True Then
                Dim RezDataTable As DataTable = Nothing
                Dim dtMS As New DataTable("dtMS")
                Dim ColumnEAN As New DataColumn("EAN", GetType(System.String))
                Dim Columnria As New DataColumn("Naziv", GetType(System.String))
                Dim ColumnSifra As New DataColumn("IDArtikla", GetType(System.Int64))
                dtMS.Columns.Add(ColumnEAN)
                dtMS.Columns.Add(Columnria)
                dtMS.Columns.Add(ColumnSifra)

                ' A retail receipt with no items returns True without marking the header closed.
                If Primka.Rows.Count = 0 Then
                    Primka = Nothing
                    myConnection.Close()
                    Return True
                End If
                Dim brojacMS As Integer = 0
                If Primka.Rows.Count > 0 Then
                    ' An article counts as lacking a retail price when ZadnjaMpcTRG returns no row
                    ' or a null MPC. Each such article is added to dtMS for display.
                    For i As Integer = 0 To Primka.Rows.Count - 1
                        RezDataTable = ZadnjaMpcTRG(mMTPrimke, Date.Now, Primka.Rows(i)("IDArtikla"))
                        If RezDataTable.Rows.Count = 0 Then
                            Dim drMS As DataRow
                            drMS = dtMS.NewRow()
                            drMS("EAN") = Primka.Rows(i)("EAN")
                            drMS("Naziv") = Primka.Rows(i)("Naziv")
                            drMS("IDArtikla") = Primka.Rows(i)("IDArtikla")
                            dtMS.Rows.Add(drMS)
                            brojacMS = brojacMS + 1
                        Else
                            If IsDBNull(RezDataTable.Rows(0)("MPC")) Then
                                Dim drMS As DataRow
                                drMS = dtMS.NewRow()
                                drMS("EAN") = Primka.Rows(i)("EAN")
                                drMS("Naziv") = Primka.Rows(i)("Naziv")
                                drMS("IDArtikla") = Primka.Rows(i)("IDArtikla")
                                dtMS.Rows.Add(drMS)
                                brojacMS = brojacMS + 1
                            End If
                        End If
                    Next
                End If
                ' If any price is missing, the header is not updated. The list goes to
                ' frmArtikliBezKalkulacije together with the document number, MT and timestamp.
                ' The connection is closed before the modal dialog, and the function still returns
                ' True.
                If brojacMS > 0 Then
                    poruka_radim(True, "", "")
                    Application.DoEvents()
                    frmArtikliBezKalkulacije.dgvArtBezKalk.DataSource = dtMS
                    frmArtikliBezKalkulacije.dgvArtBezKalk.Columns("EAN").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    frmArtikliBezKalkulacije.dgvArtBezKalk.Columns("Naziv").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    frmArtikliBezKalkulacije.dgvArtBezKalk.Columns("IDArtikla").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    frmArtikliBezKalkulacije.dgvArtBezKalk.Columns("EAN").Width = 120
                    frmArtikliBezKalkulacije.dgvArtBezKalk.Columns("Naziv").Width = 340
                    frmArtikliBezKalkulacije.dgvArtBezKalk.Columns("IDArtikla").Width = 100
                    frmArtikliBezKalkulacije.mVrstaDokMSBezKalk = "PRIMKA"
                    frmArtikliBezKalkulacije.mBrDokBezKalk = mBrojPrimke
                    frmArtikliBezKalkulacije.mDopremnoBezKalk = mMTPrimke
                    frmArtikliBezKalkulacije.mOtpremnoBezKalk = mMTPrimke
                    frmArtikliBezKalkulacije.mDatumDokBezKalk = mDatumZaklj
                    myConnection.Close()
                    frmArtikliBezKalkulacije.ShowDialog()
                    Return True
                End If
            End If

            ' On closing, each item row gets a delete-then-insert, so exactly one
            ' Artikli_Dobavljaci row per article and supplier remains. A repeated article, from
            ' rows with differing prices, just repeats the pair.
            For j As Integer = 0 To Primka.Rows.Count - 1
                If Not Storno Then

                    mySQLCommand.CommandText = "DELETE FROM Artikli_Dobavljaci WHERE IDArtikla=" & Primka.Rows(j)("IDArtikla") & " AND IDDobavljaca=" & mIDPartnera
                    mySQLCommand.ExecuteNonQuery()
                    mySQLCommand.CommandText = "Insert INTO Artikli_Dobavljaci (IDArtikla, IDDobavljaca) VALUES (" & Primka.Rows(j)("IDArtikla") & "," & mIDPartnera & ")"
                    mySQLCommand.ExecuteNonQuery()

                End If
            Next

            ' The status is 2 only when remote connections exist, the MT's database is this one
            ' and this database is the main one. Every other case leaves 1. A MT missing from
            ' DictPostavkeRadaMT raises KeyNotFoundException, which the catch reports.
            Dim mSmartCommStatus As Integer = 1

            If OvaBaza.ImaUdaljeneKonekcije Then
                If DictPostavkeRadaMT.Item(mMTPrimke).IDDB_MTDB = OvaBaza.IDDB And OvaBaza.IsGlavna = True Then
                    mSmartCommStatus = 2
                ElseIf DictPostavkeRadaMT.Item(mMTPrimke).IDDB_MTDB <> OvaBaza.IDDB And OvaBaza.IsGlavna = True Then
                    mSmartCommStatus = 1
                ElseIf DictPostavkeRadaMT.Item(mMTPrimke).IDDB_MTDB = OvaBaza.IDDB And OvaBaza.IsGlavna = False Then
                    mSmartCommStatus = 1
                End If

            End If

            If Storno = False Then

                Debug.Print(Format(mDatumZaklj, "yyyy-MM-dd HH:mm:ss.fff"))

                ' DatumZaklj or DatumStorno stores the computed business timestamp to
                ' milliseconds. RealDatumZaklj or RealDatumStorno takes the server clock through
                ' getdate().
                mCommand = "Update PrimkeG SET Zakljuceno=1,SmartCommStatus=" & mSmartCommStatus & ",DatumZaklj='" & Format(mDatumZaklj, "yyyy-MM-dd HH:mm:ss.fff") & "', UserZaklj=@UserName,RealDatumZaklj=getdate() WHERE ID=" & mIDPrimke
            Else
                mCommand = "Update PrimkeG SET Storno=1,SmartCommStatus=" & mSmartCommStatus & ",DatumStorno='" & Format(mDatumZaklj, "yyyy-MM-dd HH:mm:ss.fff") & "', UserStorno=@UserName,RealDatumStorno=getdate() WHERE ID=" & mIDPrimke
            End If
            ' A null user name is bound as an empty string.
            mySQLCommand.Parameters.AddWithValue("@UserName", If(My.User.Name, ""))
            mySQLCommand.CommandText = mCommand
            mySQLCommand.ExecuteNonQuery()

            myConnection.Close()

            ' The header is read again to get the stored Godina and DatumZaklj. The amount is
            ' sum(kolicina*mpc). For example, 3×10.00 + 2×5.00 gives 40.00. Closing posts +40.00
            ' with code 2 (29 for consignment). Storno posts -40.00 with code 12 (30 for
            ' consignment).
            If TrgDok = True Then

                If Storno = False Then

                    Dim BrojPrimke As DataTable
                    BrojPrimke = SelectResult("Select MT,Godina,DatumZaklj,BrojPrimke from PrimkeG where ID=" & mIDPrimke, Nothing, True)
                    If BrojPrimke.Rows.Count > 0 Then

                        Dim IznosPrimke As DataTable = SelectResult("Select sum(kolicina*mpc) as Iznos from PrimkeS where IDGlave=" & mIDPrimke, Nothing, True)
                        If IznosPrimke.Rows.Count = 0 Then
                            Iznos = 0
                        Else
                            Iznos = IznosPrimke.Rows(0)("Iznos")
                            SrediKP(BrojPrimke.Rows(0)("MT"), BrojPrimke.Rows(0)("Godina"), BrojPrimke.Rows(0)("DatumZaklj"), BrojPrimke.Rows(0)("BrojPrimke"), IIf(Konsignacija, 29, 2), mIDPrimke, Iznos, 0)
                        End If

                    End If

                Else
                    Dim BrojPrimke As DataTable
                    BrojPrimke = SelectResult("Select MT,Godina,DatumZaklj,BrojPrimke from PrimkeG where ID=" & mIDPrimke, Nothing, True)
                    If BrojPrimke.Rows.Count > 0 Then

                        Dim IznosPrimke As DataTable = SelectResult("Select sum(kolicina*mpc) as Iznos from PrimkeS where IDGlave=" & mIDPrimke, Nothing, True)
                        If IznosPrimke.Rows.Count = 0 Then
                            Iznos = 0
                        Else
                            Iznos = IznosPrimke.Rows(0)("Iznos")
                            SrediKP(BrojPrimke.Rows(0)("MT"), BrojPrimke.Rows(0)("Godina"), BrojPrimke.Rows(0)("DatumZaklj"), BrojPrimke.Rows(0)("BrojPrimke"), IIf(Konsignacija, 30, 12), mIDPrimke, -Iznos, 0)
                        End If

                    End If
                End If

            End If

            If Storno = False Then

                Poruka(ml_string(6179, "PRIMKA USPJEŠNO ZAKLJUČENA !"))
                Application.DoEvents()

            Else

                Poruka(ml_string(6180, "PRIMKA USPJEŠNO STORNIRANA !"))
                Application.DoEvents()

            End If

            Primka = Nothing

            mtArtikli = Nothing
            AIzDok = Nothing

            ' ZadnjaPromjena gets the MT and closing timestamp only after all steps have
            ' succeeded.
            ZadnjaPromjena(mMTPrimke, mDatumZaklj, Nothing, Date.MinValue)

            Return True
        Catch ex As Exception
            ' No transaction is used here, so supplier-link changes and the header update made
            ' before the error stay in the database. The dialog title shows whether closing or
            ' storno failed.
            myConnection.Close()
            If Not Storno Then
                XtraMessageBox.Show(ex.Message, ml_string(6181, "ZAKLJUČENJE PRIMKE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else

                XtraMessageBox.Show(ex.Message, ml_string(6182, "STORNO PRIMKE"), MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If
            Return False
        End Try

    End Function

    ''' <summary>
    ''' A simpler counterpart for orders. The timestamp is always the header date plus the current
    ''' time, precise to seconds. No fiscal-day or DatumZakljDok adjustment is made, SmartCommStatus
    ''' is always 1 and no server-time column is written.
    ''' </summary>
    Function ZakljuciNarudzbu(ByVal mID As Long, ByVal Storno As Boolean) As Boolean
        Dim mCommand As String = ""
        Dim myConnection As New SqlConnection(modSmartOffice.myConnection.ConnectionString)
        Dim mySQLCommand As New SqlClient.SqlCommand(mCommand, myConnection)
        Dim mMTPrimke As Integer = 0
        Dim mIDPartnera As Long = 0
        Dim Primka As DataTable = Nothing
        Dim Iznos As Decimal = 0
        Dim Marza As Decimal = 0
        Dim mTJ As DataTable
        Dim mStavke As DataTable
        Dim mBroj As Long = 0

        Try
            Primka = SelectResult("select MT,PartnerID,Datum,Broj from NarGlava where ID=" & mID, Nothing, True)

            If Primka.Rows.Count = 0 Then
                Return False
            End If
            mMTPrimke = Primka.Rows(0)("MT")
            mIDPartnera = Primka.Rows(0)("PartnerID")
            mBroj = Primka.Rows(0)("Broj")
            ' The formatted string is converted to Date implicitly.
            Dim mDatumZaklj As Date = Format(Primka.Rows(0)("Datum"), "yyyy-MM-dd") & " " & Format(Date.Now, "HH:mm:ss")

            myConnection.Open()
            If Not Storno Then
                ' Closing sets Zakljuceno and cancelling sets Storno. Neither clears the other
                ' flag.
                mCommand = "Update NarGlava SET Zakljuceno=1,SmartCommStatus=1,DatumZaklj='" & Format(mDatumZaklj, "yyyy-MM-dd HH:mm:ss") & "', UserZaklj=@UserName WHERE ID=" & mID
            Else
                mCommand = "Update NarGlava SET Storno=1,SmartCommStatus=1,DatumStorno='" & Format(mDatumZaklj, "yyyy-MM-dd HH:mm:ss") & "', UserStorno=@UserName WHERE ID=" & mID
            End If

            mySQLCommand.Parameters.AddWithValue("@UserName", If(My.User.Name, ""))
            mySQLCommand.CommandText = mCommand
            mySQLCommand.ExecuteNonQuery()

            myConnection.Close()

            If Not Storno Then

                Poruka(ml_string(6183, "NARUDŽBA USPJEŠNO ZAKLJUČENA !"))
                Application.DoEvents()

            Else

                Poruka(ml_string(6184, "NARUDŽBA USPJEŠNO STORNIRANA !"))
                Application.DoEvents()

            End If

            Primka = Nothing
            mTJ = Nothing
            mStavke = Nothing
            Return True
        Catch ex As Exception
            myConnection.Close()
            If Not Storno Then
                XtraMessageBox.Show(ex.Message, ml_string(6185, "ZAKLJUČENJE NARUDŽBE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else

                XtraMessageBox.Show(ex.Message, ml_string(5209, "STORNO NARUDŽBE"), MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Only Zakljuceno is cleared; Storno is untouched. DatumOtklj uses the client clock and
    ''' UserOtklj uses the bound user name. The single update runs in a transaction that is rolled
    ''' back on error.
    ''' </summary>
    Function OtkljucajPrimku(ByVal mIDPrimke As Long) As Boolean
        Dim mCommand As String = ""
        Dim myConnection As New SqlConnection(modSmartOffice.myConnection.ConnectionString)
        Dim mySQLCommand As New SqlClient.SqlCommand(mCommand, myConnection)
        Dim tr As SqlTransaction = Nothing
        Try

            myConnection.Open()
            tr = myConnection.BeginTransaction()
            mySQLCommand.Transaction = tr
            mCommand = " UPDATE PrimkeG SET Zakljuceno = 0, SmartCommStatus=1, DatumOtklj = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "', " & _
                       " UserOtklj = @UserName where ID = " & mIDPrimke
            mySQLCommand.Parameters.AddWithValue("@UserName", If(My.User.Name, ""))
            mySQLCommand.CommandText = mCommand
            mySQLCommand.ExecuteNonQuery()
            tr.Commit()
            myConnection.Close()

            Return True
        Catch ex As Exception
            ' tr is still Nothing if Open or BeginTransaction failed, so the rollback is guarded.
            If tr IsNot Nothing Then tr.Rollback()
            myConnection.Close()
            XtraMessageBox.Show(ex.Message, ml_string(5403, "OTKLJUČAVANJE PRIMKE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Runs on the shared module connection without opening or closing it, and without a
    ''' transaction. The caller must therefore have opened that connection, for example through
    ''' ConnectDB. A CommandTimeout of 0 lets the update wait without a time limit.
    ''' </summary>
    Function OtkljucajSastavnicu(ByVal mIDSastavnice As Long) As Boolean
        Dim mCommand As String = ""
        Dim mySQLCommand As New SqlClient.SqlCommand(mCommand, myConnection)
        mySQLCommand.CommandTimeout = 0
        Try

            mCommand = " UPDATE ProizvodnjaG SET Zakljuceno = 0, SmartCommStatus=1,  DatumOtklj = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "', " & _
        " UserOtklj = @UserName where ID = " & mIDSastavnice
            mySQLCommand.Parameters.AddWithValue("@UserName", If(My.User.Name, ""))
            mySQLCommand.CommandText = mCommand
            mySQLCommand.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, ml_string(5285, "OTKLJUČAVANJE SASTAVNICE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Clears Zakljuceno on the PrimkeG row and on the KalkulacijeG row that has the same ID, in
    ''' one transaction, so either both are unlocked or neither is. Only the PrimkeG update records
    ''' the unlock date and user.
    ''' </summary>
    Function OtkljucajPrimkuKalkulaciju(ByVal mIDPrimke As Long) As Boolean
        Dim mCommand As String = ""
        Dim myConnection As New SqlConnection(modSmartOffice.myConnection.ConnectionString)
        Dim mySQLCommand As New SqlClient.SqlCommand(mCommand, myConnection)
        Dim tr As SqlTransaction = Nothing
        Try

            myConnection.Open()
            tr = myConnection.BeginTransaction()
            mySQLCommand.Transaction = tr
            mCommand = " UPDATE PrimkeG SET Zakljuceno = 0, SmartCommStatus=1,  DatumOtklj = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "', " & _
                       " UserOtklj = @UserName where ID = " & mIDPrimke
            mySQLCommand.Parameters.AddWithValue("@UserName", If(My.User.Name, ""))
            mySQLCommand.CommandText = mCommand
            mySQLCommand.ExecuteNonQuery()
            mCommand = " UPDATE KalkulacijeG SET Zakljuceno = 0, SmartCommStatus=1 where ID = " & mIDPrimke
            mySQLCommand.CommandText = mCommand
            mySQLCommand.ExecuteNonQuery()
            tr.Commit()
            myConnection.Close()

            Return True
        Catch ex As Exception
            If tr IsNot Nothing Then tr.Rollback()
            myConnection.Close()
            XtraMessageBox.Show(ex.Message, ml_string(5403, "OTKLJUČAVANJE PRIMKE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Follows the same transactional unlock pattern as OtkljucajPrimku, applied to PovratG.
    ''' </summary>
    Function OtkljucajPovrat(ByVal mIDPovrata As Long) As Boolean

        Dim mCommand As String = ""
        Dim myConnection As New SqlConnection(modSmartOffice.myConnection.ConnectionString)
        Dim mySQLCommand As New SqlClient.SqlCommand(mCommand, myConnection)
        Dim tr As SqlTransaction = Nothing
        Try

            myConnection.Open()
            tr = myConnection.BeginTransaction()
            mySQLCommand.Transaction = tr
            mCommand = " UPDATE PovratG SET Zakljuceno = 0, SmartCommStatus=1, DatumOtklj = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "', " & _
                       " UserOtklj = @UserName where ID = " & mIDPovrata
            mySQLCommand.Parameters.AddWithValue("@UserName", If(My.User.Name, ""))
            mySQLCommand.CommandText = mCommand
            mySQLCommand.ExecuteNonQuery()
            tr.Commit()
            myConnection.Close()

            Return True
        Catch ex As Exception
            If tr IsNot Nothing Then tr.Rollback()
            myConnection.Close()
            XtraMessageBox.Show(ex.Message, ml_string(4941, "OTKLJUČAVANJE POVRATA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function

#End Region

End Module
