' Closes a production record, or reverses it as a storno, and returns whether it succeeded. It
' first reads the ProizvodnjaG header and refuses to go on when any item row lacks a matching
' normative row. It then works out the closing time and marks the header in a transaction on a
' connection of its own. Only after that commit, and only when TrgDok is True, it sums the item
' and normative values and posts two SrediKP entries, with the signs flipped for a reversal. It
' ends with a status message and a ZadnjaPromjena call, while any exception shows the error and
' returns False.
Imports DevExpress.XtraEditors

Partial Module modSmartOffice

    ''' <summary>
    ''' Returns False when the header row is missing, when normatives are missing, or when an
    ''' exception is caught; otherwise it returns True.
    ''' </summary>
    Public Function ZakljuciSastavnicu(ByVal mIDSas As Long, ByVal Storno As Boolean, ByVal TrgDok As Boolean, ByVal mMT As Long) As Boolean
        'TrgDok 1-Trg 2-Det
        'Ako je Storno False onda zakljucuje ako ne storno 
        Dim mSQL As String = ""
        Dim myConnection As SqlClient.SqlConnection
        ' Only the connection string is taken from the shared connection, so the transaction below
        ' runs on this separate connection.
        myConnection = New SqlClient.SqlConnection(modSmartOffice.myConnection.ConnectionString)
        Dim mySqlCommand As SqlClient.SqlCommand
        ' The command starts with empty text; the UPDATE is assigned once Storno decides which
        ' columns to set.
        mySqlCommand = New SqlClient.SqlCommand(mSQL, myConnection)
        Dim myTrans As SqlClient.SqlTransaction = Nothing, Odgovor As Boolean, BrDok As Integer = 0
        Dim Datum As Date = ZBO_Datum(mMT)
        Dim DTSAS As DataTable = Nothing, DTSTAV As DataTable = Nothing
        Dim ZaklVrijeme As Date
        Dim IznosS As Decimal = 0, IznosN As Decimal = 0, Iznos As Decimal = 0

        Dim DD As DataTable
        Dim Mtble As DataTable
        Dim DTNORM As DataTable
        Dim DTIZNOS As DataTable
        Dim StaSmartMT As Integer

        Try
            DTSAS = SelectResult("select Datum from ProizvodnjaG where ID=" & mIDSas, Nothing, True)
            If DTSAS.Rows.Count = 0 Then
                Return False
            End If
            ' The left join keeps the item rows of this header that have no normative row with the
            ' same BrStavke, so a single such row stops the function before anything is written.
            DD = SelectResult("select idglave, proizvodnjaS.brstavke  from proizvodnjaS " & _
                " left join ProizvodnjaN on ProizvodnjaS.IDGlave = ProizvodnjaN.Id and ProizvodnjaS.BrStavke = ProizvodnjaN.BrStavke " & _
                " where proizvodnjaS.IDGlave=" & mIDSas & " and proizvodnjan.BrStavke Is null", Nothing, True)
            If DD.Rows.Count > 0 Then
                moj_msgbox("Nedostaju normativi za pojedine artikle na sastavnici !!!", "Greška", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Return False
            End If

            Datum = ZBO_Datum(mMT)
            Dim mBlagajna As Boolean = False
            ' The setting defaults to "1" when absent, so by default the closing date comes from
            ' ZBO_Datum rather than from the header's own Datum.
            If GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1" Then
                mBlagajna = True
            Else
                mBlagajna = False
            End If
            ' IIf evaluates both branches, so the header Datum is always formatted. The date part
            ' comes from Datum or the header, and the time part is the current clock time, for
            ' example 14:05:09.
            ZaklVrijeme = IIf(mBlagajna, Datum & " " & Format(Date.Now, "HH:mm:ss"), Format(DTSAS.Rows(0)("Datum"), "yyyy-MM-dd") & " " & Format(Date.Now, "HH:mm:ss"))
            If TrgDok = False Then
                ' Only this branch keeps the value returned by DatumZakljDok; the TrgDok branch
                ' calls it with 7 and "T" and leaves ZaklVrijeme unchanged.
                ZaklVrijeme = DatumZakljDok(3, ZaklVrijeme, "U", mMT)
            Else
                DatumZakljDok(7, ZaklVrijeme, "T", mMT)
            End If

            myConnection.Open()
            myTrans = myConnection.BeginTransaction()
            mySqlCommand.Transaction = myTrans

            ' The status is 2 only when remote connections exist, this database is the main one,
            ' and the work place's database is this one; every other case leaves it at 1.
            StaSmartMT = 1
            If OvaBaza.ImaUdaljeneKonekcije Then
                If DictPostavkeRadaMT(mMT).IDDB_MTDB = OvaBaza.IDDB And OvaBaza.IsGlavna Then
                    StaSmartMT = 2
                ElseIf DictPostavkeRadaMT(mMT).IDDB_MTDB <> OvaBaza.IDDB And OvaBaza.IsGlavna Then
                    StaSmartMT = 1
                ElseIf DictPostavkeRadaMT(mMT).IDDB_MTDB = OvaBaza.IDDB And OvaBaza.IsGlavna = False Then
                    StaSmartMT = 1
                End If
            End If

            If Storno = False Then
                ' DatumZaklj stores the computed closing time, while RealDatumZaklj stores the
                ' actual clock time of the update.
                mSQL = "Update ProizvodnjaG SET Zakljuceno=1,SmartCommStatus=" & StaSmartMT & ",DatumZaklj='" & Format(ZaklVrijeme, "yyyy-MM-dd HH:mm:ss") & "', UserZaklj=@UserName,RealDatumZaklj='" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE ID=" & mIDSas
            Else
                mSQL = "Update ProizvodnjaG SET Storno=1,SmartCommStatus=" & StaSmartMT & ",DatumStorno='" & Format(ZaklVrijeme, "yyyy-MM-dd HH:mm:ss") & "', UserStorno=@UserName,RealDatumStorno='" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE ID=" & mIDSas
            End If
            mySqlCommand.CommandText = mSQL
            mySqlCommand.Parameters.AddWithValue("@UserName", My.User.Name)
            mySqlCommand.ExecuteNonQuery()

            ' The commit covers only the header update; the value postings below run after it on
            ' other calls, outside this transaction.
            myTrans.Commit()
            myConnection.Close()

            If TrgDok = True Then
                If Storno = False Then
                    'Ucinak Proizvodnja 
                    Mtble = SelectResult("Select MT,Godina,DatumZaklj,BrojProizvodnje from ProizvodnjaG where ID=" & mIDSas, Nothing, True)
                    If Mtble.Rows.Count > 0 Then
                        ' IznosS is the sum of kolicina*mpc over the items and IznosN is the sum
                        ' of kolicina*NormativNetto*mpc over the normatives. For example, 2 at mpc
                        ' 5 gives 10, and 2 * 0.5 at mpc 4 gives 4.
                        DTIZNOS = SelectResult("Select sum(kolicina*mpc) as IznosS from ProizvodnjaS where IDGlave=" & mIDSas, Nothing, True)
                        DTNORM = SelectResult("Select sum(kolicina*NormativNetto*mpc) as IznosN from ProizvodnjaN where ID=" & mIDSas, Nothing, True)
                        ' With no items, or a null item sum, both totals stay 0 and nothing is
                        ' posted; only the item sum is checked for null.
                        If DTIZNOS.Rows.Count = 0 OrElse IsDBNull(DTIZNOS.Rows(0)("IznosS")) Then
                            IznosS = 0
                            IznosN = 0
                        Else
                            IznosS = DTIZNOS.Rows(0)("IznosS")
                            IznosN = DTNORM.Rows(0)("IznosN")

                            ' Closing posts IznosS under code 21 and the negated IznosN under code
                            ' 25. Unless the setting is "1", the date is the DatumZaklj that was
                            ' just committed.
                            SrediKP(Mtble.Rows(0)("MT"), Mtble.Rows(0)("Godina"), IIf(GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1", Format(Datum, "yyyy-MM-dd ") & Format(Date.Now, "HH:mm:ss"), Mtble.Rows(0)("DatumZaklj")), Mtble.Rows(0)("BrojProizvodnje"), 21, mIDSas, IznosS, 0)
                            SrediKP(Mtble.Rows(0)("MT"), Mtble.Rows(0)("Godina"), IIf(GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1", Format(Datum, "yyyy-MM-dd ") & Format(Date.Now, "HH:mm:ss"), Mtble.Rows(0)("DatumZaklj")), Mtble.Rows(0)("BrojProizvodnje"), 25, mIDSas, -IznosN, 0)
                        End If
                    End If
                Else
                    'PROIZVODNJA STORNO 
                    Mtble = SelectResult("Select MT,Godina,DatumZaklj,BrojProizvodnje from ProizvodnjaG where ID=" & mIDSas, Nothing, True)
                    If Mtble.Rows.Count > 0 Then
                        DTIZNOS = SelectResult("Select sum(kolicina*mpc) as IznosS from ProizvodnjaS where IDGlave=" & mIDSas, Nothing, True)
                        DTNORM = SelectResult("Select sum(kolicina*NormativNetto*mpc) as IznosN from ProizvodnjaN where ID=" & mIDSas, Nothing, True)
                        If DTIZNOS.Rows.Count = 0 OrElse IsDBNull(DTIZNOS.Rows(0)("IznosS")) Then
                            IznosS = 0
                            IznosN = 0
                        Else
                            IznosS = DTIZNOS.Rows(0)("IznosS")
                            IznosN = DTNORM.Rows(0)("IznosN")

                            ' The reversal mirrors the closing entries, using codes 22 and 26 with
                            ' the opposite signs: -IznosS and +IznosN.
                            SrediKP(Mtble.Rows(0)("MT"), Mtble.Rows(0)("Godina"), IIf(GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1", Format(Datum, "yyyy-MM-dd ") & Format(Date.Now, "HH:mm:ss"), Mtble.Rows(0)("DatumZaklj")), Mtble.Rows(0)("BrojProizvodnje"), 22, mIDSas, -IznosS, 0)
                            SrediKP(Mtble.Rows(0)("MT"), Mtble.Rows(0)("Godina"), IIf(GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1", Format(Datum, "yyyy-MM-dd ") & Format(Date.Now, "HH:mm:ss"), Mtble.Rows(0)("DatumZaklj")), Mtble.Rows(0)("BrojProizvodnje"), 26, mIDSas, IznosN, 0)
                        End If
                    End If
                End If
            End If
            If Storno = False Then


                Poruka(MLString.ml_string(6203, "SASTAVNICA USPJEŠNO ZAKLJUČENA !"))
                ' DoEvents lets the UI process pending messages so the notice appears before the
                ' remaining work.
                Application.DoEvents()
            Else
                Poruka(MLString.ml_string(6204, "SASTAVNICA USPJEŠNO STORNIRANA !"))
                Application.DoEvents()
            End If
            DTSAS = Nothing : DTSTAV = Nothing : Mtble = Nothing
            DTIZNOS = Nothing : DTNORM = Nothing
            ' This receives the work place and the computed closing time, not the actual clock
            ' time.
            ZadnjaPromjena(mMT, ZaklVrijeme, Nothing, Date.MinValue)
            Return True
        Catch ex As Exception
            ' After a Commit the transaction's Connection is Nothing, so the rollback runs only if
            ' the failure came before the commit.
            If myTrans IsNot Nothing AndAlso myTrans.Connection IsNot Nothing Then
                myTrans.Rollback()
            End If
            myConnection.Close()
            If Storno = False Then
                XtraMessageBox.Show(ex.Message, MLString.ml_string(6205, "ZAKLJUČENJE SASTAVNICE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                XtraMessageBox.Show(ex.Message, MLString.ml_string(6206, "STORNO SASTAVNICE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return False
        End Try
    End Function

End Module
