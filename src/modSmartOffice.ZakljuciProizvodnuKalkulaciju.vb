' Reopens header rows in three tables by clearing their Zakljuceno flag, and closes or reverses a
' production calculation by stamping a date and a user on its KalkulacijeProizvG row. Each method
' opens its own connection from SmartOffice.myConnection and runs its UPDATE inside a transaction
' on that connection. On success it commits and returns True. On any exception it rolls back,
' closes the connection, shows the message in a dialog and returns False.
' ZakljuciProizvodnuKalkulaciju also picks a SmartCommStatus from the database setup or registry
' settings, derives the closing timestamp, refuses the close when PostojiInventura reports one,
' and after commit may call AzurirajDatumZakljUCentraliProizvodnaKalkulaciju.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports DevExpress.XtraEditors

Partial Module modSmartOffice


    ''' <summary>
    ''' Sets Zakljuceno to 0 and SmartCommStatus to 1 on the AmbalazaG row with ID mID, and records
    ''' the unlock time and user. The affected row count is not checked, so an ID that matches no
    ''' row still commits and returns True.
    ''' </summary>
    Public Function OtkljucajAmbalazu(ByVal mID As Long) As Boolean
        Dim sql As String = ""

        Dim cnPoslovi As SqlConnection = New SqlConnection(SmartOffice.myConnection.ConnectionString)
        Dim cmPoslovi As SqlCommand = New SqlCommand(sql, cnPoslovi)
        Dim mSQLTrans As SqlTransaction = Nothing

        Try
            cnPoslovi.Open()
            mSQLTrans = cnPoslovi.BeginTransaction()
            cmPoslovi.Transaction = mSQLTrans

            ' The local clock time is written into the SQL text as yyyy-MM-dd HH:mm:ss, while the
            ' user goes in as a parameter, with Nothing replaced by an empty string.
            sql = " UPDATE AmbalazaG SET Zakljuceno = 0, SmartCommStatus=1, DatumOtklj = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "',  UserOtklj = @UserOtklj where ID = " & mID
            cmPoslovi.CommandText = sql
            cmPoslovi.Parameters.AddWithValue("@UserOtklj", If(gUserName, ""))
            cmPoslovi.ExecuteNonQuery()

            mSQLTrans.Commit()
            cnPoslovi.Close()
            Return True
        Catch ex As Exception
            ' mSQLTrans is still Nothing when Open or BeginTransaction threw, so a rollback is
            ' attempted only once a transaction exists.
            If mSQLTrans IsNot Nothing Then mSQLTrans.Rollback()
            cnPoslovi.Close()
            XtraMessageBox.Show(ex.Message, ml_string(6186, "OTKLJUČAVANJE AMBALAŽE"), MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Same pattern as OtkljucajAmbalazu for OtpisG, but without an unlock date or user.
    ''' </summary>
    Public Function OtkljucajOtpis(ByVal mIDOtpisa As Long) As Boolean
        Dim sql As String = ""

        Dim cnPoslovi As SqlConnection = New SqlConnection(SmartOffice.myConnection.ConnectionString)
        Dim cmPoslovi As SqlCommand = New SqlCommand(sql, cnPoslovi)
        Dim mSQLTrans As SqlTransaction = Nothing

        Try
            cnPoslovi.Open()
            mSQLTrans = cnPoslovi.BeginTransaction()
            cmPoslovi.Transaction = mSQLTrans

            sql = " UPDATE OtpisG SET Zakljuceno = 0, SmartCommStatus=1 where ID = " & mIDOtpisa
            cmPoslovi.CommandText = sql
            cmPoslovi.ExecuteNonQuery()

            mSQLTrans.Commit()
            cnPoslovi.Close()
            Return True
        Catch ex As Exception
            If mSQLTrans IsNot Nothing Then mSQLTrans.Rollback()
            cnPoslovi.Close()
            XtraMessageBox.Show(ex.Message, "OTKLJUČAVANJE OTPISA", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Same pattern for IzdatniceG: the flag is cleared and SmartCommStatus is set to 1, with no
    ''' date or user.
    ''' </summary>
    Public Function OtkljucajIzdatnicu(ByVal mIDIzdatnice As Long) As Boolean
        Dim sql As String = ""

        Dim cnPoslovi As SqlConnection = New SqlConnection(SmartOffice.myConnection.ConnectionString)
        Dim cmPoslovi As SqlCommand = New SqlCommand(sql, cnPoslovi)
        Dim mSQLTrans As SqlTransaction = Nothing

        Try
            cnPoslovi.Open()
            mSQLTrans = cnPoslovi.BeginTransaction()
            cmPoslovi.Transaction = mSQLTrans

            sql = " UPDATE IzdatniceG SET Zakljuceno = 0, SmartCommStatus=1 where ID = " & mIDIzdatnice
            cmPoslovi.CommandText = sql
            cmPoslovi.ExecuteNonQuery()

            mSQLTrans.Commit()
            cnPoslovi.Close()
            Return True
        Catch ex As Exception
            If mSQLTrans IsNot Nothing Then mSQLTrans.Rollback()
            cnPoslovi.Close()
            XtraMessageBox.Show(ex.Message, "OTKLJUČAVANJE IZDATNICE", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Closes the calculation when Storno is False and reverses it when Storno is True. mMT selects
    ''' the MT row, the dictionary entry and the inventory check used below.
    ''' </summary>
    Public Function ZakljuciProizvodnuKalkulaciju(ByVal mIDKalkulacije As Long, ByVal Storno As Boolean, ByVal mMT As Long) As Boolean
        Dim sql As String = ""

        Dim cnPoslovi As SqlConnection = New SqlConnection(SmartOffice.myConnection.ConnectionString)
        Dim cmPoslovi As SqlCommand = New SqlCommand(sql, cnPoslovi)
        Dim mSQLTrans As SqlTransaction = Nothing
        Dim sifra As Integer = 0


        ' This runs before the Try, so an exception from ZBO_Datum reaches the caller instead of
        ' the error dialog.
        Dim mDatumZakljDok As Date = ZBO_Datum(CInt(mMT))
        Dim DataTempProiz As DataTable = Nothing

        Dim PostojiInven As Boolean = False
        Dim bCentrala As Boolean = False

        Try

            cnPoslovi.Open()
            mSQLTrans = cnPoslovi.BeginTransaction()
            cmPoslovi.Transaction = mSQLTrans

            bCentrala = False
            ' If there is no MT row, bCentrala stays False.
            Dim DTMTOpcinaInfo As DataTable = SelectResult("Select Centrala from MT where MT=" & mMT, Nothing, True)
            If DTMTOpcinaInfo.Rows.Count > 0 Then
                bCentrala = DTMTOpcinaInfo.Rows(0)("Centrala")
            End If

            ' With remote connections: 2 when this database is the MT's database and is the main
            ' one, 0 when it is another database and this one is main, 1 when it is the MT's
            ' database but not main. Otherwise the value stays 0. Without remote connections, the
            ' registry value Aplikacija (default "1") decides: "0" gives 2 for a Centrala MT and 0
            ' for any other, "1" or "2" give 2, and any other value leaves 0.
            Dim mSmartStatus As Integer = 0
            If OvaBaza.ImaUdaljeneKonekcije Then
                ' A missing mMT key throws, which the Catch handles.
                If DictPostavkeRadaMT(mMT).IDDB_MTDB = OvaBaza.IDDB And OvaBaza.IsGlavna Then
                    mSmartStatus = 2
                ElseIf DictPostavkeRadaMT(mMT).IDDB_MTDB <> OvaBaza.IDDB And OvaBaza.IsGlavna Then
                    mSmartStatus = 0
                ElseIf DictPostavkeRadaMT(mMT).IDDB_MTDB = OvaBaza.IDDB And Not OvaBaza.IsGlavna Then
                    mSmartStatus = 1
                End If
            Else
                If GetSetting("Bratenex", "OM", "Aplikacija", "1") = "0" Then
                    If bCentrala = True Then
                        mSmartStatus = 2
                    Else
                        mSmartStatus = 0
                    End If

                ElseIf GetSetting("Bratenex", "OM", "Aplikacija", "1") = "2" Then
                    mSmartStatus = 2
                ElseIf GetSetting("Bratenex", "OM", "Aplikacija", "1") = "1" Then
                    mSmartStatus = 2
                End If
            End If

            Dim bFiskalniDan As Boolean = False
            ' FiskalniDan defaults to "1", so the date from ZBO_Datum is used unless the setting
            ' is explicitly "0".
            If GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1" Then
                bFiskalniDan = True
            Else
                bFiskalniDan = False
            End If
            DataTempProiz = SelectResult("select Datum,VrstaSkladista from KalkulacijeProizvG where ID=" & mIDKalkulacije, Nothing, True)
            ' An unknown calculation ID rolls back and returns False with no message.
            If DataTempProiz.Rows.Count = 0 Then
                mSQLTrans.Rollback()
                cnPoslovi.Close()
                Return False
            End If

            ' IIf evaluates both branches, so the document's Datum is formatted even when
            ' bFiskalniDan is True. Example: with FiskalniDan "0" and a document dated day D, the
            ' string becomes D as yyyy-MM-dd plus the current HH:mm:ss, which is then converted
            ' back to a Date.
            Dim mDatumZaklj As Date = IIf(bFiskalniDan, mDatumZakljDok & " " & Format(Date.Now, "HH:mm:ss"), Format(DataTempProiz.Rows(0)("Datum"), "yyyy-MM-dd") & " " & Format(Date.Now, "HH:mm:ss"))

            ' Date is a value type, so this copy keeps the derived value even if DatumZakljDok
            ' changes mDatumZaklj.
            Dim mRealDatumZaklj As Date = mDatumZaklj

            ' The literal 7 is passed together with the date, the storage type and MT.
            DatumZakljDok(7, mDatumZaklj, CStr(DataTempProiz.Rows(0)("VrstaSkladista")), mMT)

            ' A True result rolls back, shows a warning and returns False, so a document can't be
            ' dated before a closed inventory.
            PostojiInven = PostojiInventura(mDatumZaklj, mMT, CStr(DataTempProiz.Rows(0)("VrstaSkladista")))

            If PostojiInven = True Then
                mSQLTrans.Rollback()
                cnPoslovi.Close()
                XtraMessageBox.Show(ml_string(4167, "Datum zaključenja dokumenta ne može biti prije već zaključene inventure!"), ml_string(4168, "Provjera da li postoji zaključena inventura"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Return False
            End If

            ' The same timestamp pair fills either the closing columns or the reversal (Storno)
            ' columns.
            If Not Storno Then
                sql = "Update KalkulacijeProizvG SET Zakljuceno=1,SmartCommStatus=" & CStr(mSmartStatus) & ",DatumZaklj='" & Format(mDatumZaklj, "yyyy-MM-dd HH:mm:ss") & "', UserZaklj=@User,RealDatumZaklj='" & Format(mRealDatumZaklj, "yyyy-MM-dd HH:mm:ss") & "' WHERE ID=" & mIDKalkulacije
            Else
                sql = "Update KalkulacijeProizvG SET Storno=1,SmartCommStatus=" & CStr(mSmartStatus) & ",DatumStorno='" & Format(mDatumZaklj, "yyyy-MM-dd HH:mm:ss") & "', UserStorno=@User,RealDatumStorno='" & Format(mRealDatumZaklj, "yyyy-MM-dd HH:mm:ss") & "' WHERE ID=" & mIDKalkulacije
            End If

            cmPoslovi.CommandText = sql
            ' Records My.User.Name, not the gUserName used in OtkljucajAmbalazu.
            cmPoslovi.Parameters.AddWithValue("@User", If(My.User.Name, ""))
            cmPoslovi.ExecuteNonQuery()


            mSQLTrans.Commit()
            cnPoslovi.Close()
            poruka_radim(True, "", "")
            If Not Storno Then
                Poruka(ml_string(6187, "PROIZVODNA KALKULACIJA USPJEŠNO ZAKLJUČENA !"))
                Application.DoEvents()
            Else
                Poruka(ml_string(6188, "PROIZVODNA KALKULACIJA USPJEŠNO STORNIRANA !"))
                Application.DoEvents()
            End If


            DataTempProiz = Nothing

            ' Runs only after the commit and only when Lorraren is "0" and Aplikacija is "1". Its
            ' outcome changes just the dialog shown, and the function returns True either way.
            If GetSetting("Bratenex", "OM", "Lorraren", "0") = "0" And GetSetting("Bratenex", "OM", "Aplikacija", "1") = "1" Then
                If AzurirajDatumZakljUCentraliProizvodnaKalk(mIDKalkulacije, mDatumZaklj, mRealDatumZaklj) = True Then
                    poruka_radim(True, "", "")
                    XtraMessageBox.Show(ml_string(6189, "DATUM ZAKLJUČENJA USPJEŠNO AŽURIRAN U CENTRALI !"), ml_string(4259, "PROIZVODNA KALKULACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Else
                    poruka_radim(True, "", "")
                    XtraMessageBox.Show(ml_string(6190, "DATUM ZAKLJUČENJA NIJE USPJEŠNO AŽURIRAN U CENTRALI !"), ml_string(4259, "PROIZVODNA KALKULACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Hand)
                End If
            End If

            Return True

        Catch ex As Exception
            If mSQLTrans IsNot Nothing Then mSQLTrans.Rollback()
            cnPoslovi.Close()
            If Not Storno Then
                XtraMessageBox.Show(ex.Message, ml_string(6191, "ZAKLJUČENJE PROIZVODNE KALKULACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Else
                XtraMessageBox.Show(ex.Message, ml_string(6192, "STORNO PROIZVODNE KALKULACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Hand)
            End If
            Return False
        End Try

    End Function

End Module
