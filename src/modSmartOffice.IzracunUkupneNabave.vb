' Computes movement totals for one article at one location over a date range, switches identity
' insert on or off for a table, and starts two stored procedures that update data for a location
' over whole days. IzracunUkupneNabave builds one UNION ALL query over transfers, write-offs,
' returns and receipts, each with a reversal branch. It runs the query through SelectResultThread
' and folds the rows into four totals keyed by the Dok1 code. mIdentityON and mIdentityOFF act on
' the shared myConnection session, so the inserts they bracket must run on that connection. The
' two Azuriraj subs pass day-bounded parameters to SelectFromSP and show errors in a message box
' instead of throwing.
Partial Module modSmartOffice

    ''' <summary>
    ''' Returns a one-row table with the net quantity (Ulaz minus Izlaz) for receipts, outbound
    ''' transfers, write-offs and returns of one article at one location. Returns Nothing when no
    ''' document matches; any exception is passed on to the caller.
    ''' </summary>
    Public Function IzracunUkupneNabave(ByVal MT As Integer, ByVal IDArtikla As Int64, ByVal OdDatuma As Date, ByVal DoDatuma As Date) As DataTable

        ' The one-row result table; its columns are added only after the query has returned rows.
        Dim mDataTable As New DataTable
        Dim mSQLString As String = ""
        Dim myCommand As SqlClient.SqlCommand
        myCommand = New SqlClient.SqlCommand(mSQLString, myConnection)
        myCommand.CommandTimeout = 0
        ' Despite the NC in their names, these sum quantities (Ulaz minus Izlaz), not prices.
        Dim UkupnoNCPrimke, UkupnoNCMSIzlazi, UkupnoNCOtpis, UkupnoNCPovrat As Decimal
        Dim mRezultat As DataTable

        UkupnoNCPrimke = 0
        UkupnoNCMSIzlazi = 0
        UkupnoNCOtpis = 0
        UkupnoNCPovrat = 0

        Try
            ' Branch Dok1 = 2: closed transfers leaving location MT (Otpremno, outbound side
            ' Ulaz=0), with the quantity in Izlaz. Both date bounds are inclusive and sent as
            ' yyyy-MM-dd HH:mm:ss text. Datum1 drops the time through style 101. Ident is 1 for
            ' outgoing rows and 0 for incoming ones.
            mSQLString = "SELECT 1 as Ident,MedjusklG.Godina," & _
            "  " & "'MEĐUSKLADIŠNI IZLAZ'" & " as Dok,2 as Dok1, RBMedjuSkl as BrDok,MedjusklG.DatumZaklj as Datum, " & _
            "cast(CONVERT(varchar,MedjusklG.DatumZaklj,101)as DateTime) as Datum1, " & _
            "0 as Ulaz, MedjusklS.Kolicina as Izlaz, MedjusklS.NC, MedjusklS.MPC, 0 As Saldo, MedjusklG.ID " & _
            "FROM MedjusklS INNER JOIN  MedjusklG ON MedjusklS.IDGlave = MedjusklG.ID " & _
            "WHERE MedjuSklG.Zakljuceno=1 AND Otpremno = " & MT & " AND (MedjusklS.IDArtikla = " & IDArtikla & ") " & _
            "and (Ulaz=0) and MedjuSklG.DatumZaklj >= '" & Format(OdDatuma, "yyyy-MM-dd HH:mm:ss") & "' " & _
            "and MedjuSklG.DatumZaklj <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' "

            ' Branch Dok1 = 3 takes reversed transfers by DatumStorno with a negated quantity, so
            ' summing cancels the original. For example, 5 sent and later reversed gives Izlaz 5
            ' and -5, net 0. If only one of the two dates falls in the range, only that row
            ' counts.
            mSQLString = mSQLString & "UNION ALL SELECT 1 as Ident,MedjusklG.Godina, " & _
            " " & "'MEĐUSKLADIŠNI IZLAZ - STORNO'" & " as Dok,3 as Dok1, " & _
            "RBMedjuSkl as BrDok,MedjusklG.DatumStorno as Datum, " & _
            "cast(CONVERT(varchar,MedjusklG.DatumStorno,101)as DateTime) as Datum1, 0 as Ulaz, " & _
            "-MedjusklS.Kolicina as Izlaz, MedjusklS.NC, MedjusklS.MPC, 0 As Saldo, MedjusklG.ID FROM MedjusklS INNER JOIN  MedjusklG ON " & _
            "MedjusklS.IDGlave = MedjusklG.ID " & _
            "WHERE MedjuSklG.Zakljuceno=1 and MedjuSklG.Storno=1 AND (Otpremno = " & MT & ") AND (MedjusklS.IDArtikla = " & IDArtikla & ") " & _
            "and (Ulaz=0) and MedjuSklG.DatumStorno >= '" & Format(OdDatuma, "yyyy-MM-dd HH:mm:ss") & "' " & _
            "and MedjuSklG.DatumStorno <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' "

            ' Branch Dok1 = 4: transfers arriving at MT (Dopremno, Ulaz=1). Rows with Dok1 4 and 5
            ' are returned but not added to any total below.
            mSQLString = mSQLString & "UNION ALL SELECT 0 as Ident,MedjusklG.Godina, " & _
            " " & "'MEĐUSKLADIŠNI ULAZ'" & " as Dok,4 as Dok1, " & _
            "RBMedjuSkl as BrDok,MedjusklG.DatumZaklj as Datum, " & _
            "cast(CONVERT(varchar,MedjusklG.DatumZaklj,101)as DateTime) as Datum1, " & _
            "MedjusklS.Kolicina as Ulaz, 0 as Izlaz , MedjusklS.NC, MedjusklS.MPC, 0 As Saldo, MedjusklG.ID FROM MedjusklS INNER JOIN MedjusklG ON MedjusklS.IDGlave = MedjusklG.ID " & _
            "WHERE MedjuSklG.Zakljuceno=1 AND (Dopremno = " & MT & ") AND (MedjusklS.IDArtikla = " & IDArtikla & ") " & _
            "and (Ulaz=1) and MedjuSklG.DatumZaklj >= '" & Format(OdDatuma, "yyyy-MM-dd HH:mm:ss") & "' " & _
            "and MedjuSklG.DatumZaklj <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' "

            ' Branch Dok1 = 5 is the reversal of an incoming transfer, dated by DatumStorno, with
            ' a negated Ulaz.
            mSQLString = mSQLString & "UNION ALL SELECT 0 as Ident,MedjusklG.Godina, " & _
            " " & "'MEĐUSKLADIŠNI ULAZ - STORNO'" & " as Dok,5 as Dok1, " & _
            "RBMedjuSkl as BrDok,MedjusklG.DatumStorno as Datum, " & _
            "cast(CONVERT(varchar,MedjusklG.DatumStorno,101)as DateTime) as Datum1, " & _
            "-MedjusklS.Kolicina as Ulaz, 0 as Izlaz , MedjusklS.NC, MedjusklS.MPC, 0 As Saldo, MedjusklG.ID FROM MedjusklS INNER JOIN MedjusklG ON MedjusklS.IDGlave = MedjusklG.ID " & _
            "WHERE MedjuSklG.Zakljuceno=1 and (MedjuSklG.Storno=1) AND (Dopremno = " & MT & ") AND (MedjusklS.IDArtikla = " & IDArtikla & ") " & _
            "and (Ulaz=1) and MedjuSklG.DatumStorno >= '" & Format(OdDatuma, "yyyy-MM-dd HH:mm:ss") & "' " & _
            "and MedjuSklG.DatumStorno <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' "

            ' Branch Dok1 = 8: closed write-offs at MT, with the quantity in Izlaz.
            mSQLString = mSQLString & "UNION ALL SELECT 1 as Ident,OtpisG.Godina," & _
            "  " & "'OTPIS ROBE'" & " as Dok,8 as Dok1, OtpisG.BrojOtpisa as BrDok,OtpisG.DatumZaklj as Datum, " & _
            "cast(CONVERT(varchar,OtpisG.DatumZaklj,101)as DateTime) as Datum1, " & _
            "0 as ulaz, OtpisS.Kolicina as Izlaz, OtpisS.NC, OtpisS.MPC, 0 As Saldo, OtpisG.ID " & _
            "FROM OtpisG INNER JOIN OtpisS ON OtpisG.ID = OtpisS.IDGlave " & _
            "WHERE OtpisG.Zakljuceno=1 AND (OtpisG.MT = " & MT & ") AND (OtpisS.IDArtikla = " & IDArtikla & ")and OtpisG.DatumZaklj >= '" & Format(OdDatuma, "yyyy-MM-dd HH:mm:ss") & "' " & _
            "and OtpisG.DatumZaklj <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' "
            ' Branch Dok1 = 9: reversed write-offs with a negated Izlaz, so they offset branch 8
            ' in the sum.
            mSQLString = mSQLString & "UNION ALL SELECT 1 as Ident,OtpisG.Godina," & _
            "  " & "'OTPIS ROBE - STORNO'" & " as Dok,9 as Dok1, OtpisG.BrojOtpisa as BrDok," & _
            "OtpisG.DatumStorno as Datum, cast(CONVERT(varchar,OtpisG.DatumStorno,101)as DateTime) as Datum1, " & _
            "0 as ulaz, -OtpisS.Kolicina as Izlaz, OtpisS.NC, OtpisS.MPC, 0 As Saldo, OtpisG.ID FROM OtpisG INNER JOIN " & _
            "OtpisS ON OtpisG.ID = OtpisS.IDGlave " & _
            "WHERE OtpisG.Zakljuceno=1 AND (OtpisG.Storno=1) AND (OtpisG.MT = " & MT & ") AND (OtpisS.IDArtikla = " & IDArtikla & ")and OtpisG.DatumStorno >= '" & Format(OdDatuma, "yyyy-MM-dd HH:mm:ss") & "' " & _
            "and OtpisG.DatumStorno <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' "

            ' Branch Dok1 = 10: returns put the quantity into Ulaz with a minus sign, so Ulaz
            ' minus Izlaz comes out negative. A return of 3 contributes -3.
            mSQLString = mSQLString & "UNION ALL SELECT 1 as Ident,PovratG.Godina," & _
            "  " & "'POVRAT ROBE'" & " as Dok,10 as Dok1, PovratG.BrojPovrata as BrDok,PovratG.DatumZaklj as Datum, " & _
            "cast(CONVERT(varchar,PovratG.DatumZaklj,101)as DateTime) as Datum1, " & _
            "-PovratS.Kolicina as ulaz, 0 as Izlaz, PovratS.NC, PovratS.MPC, 0 As Saldo, PovratG.ID FROM PovratG INNER JOIN PovratS ON PovratG.ID = PovratS.IDGlave " & _
            "WHERE PovratG.Zakljuceno=1 AND (PovratG.MT = " & MT & ") AND (PovratS.IDArtikla = " & IDArtikla & ")" & _
            "and PovratG.DatumZaklj >= '" & Format(OdDatuma, "yyyy-MM-dd HH:mm:ss") & "' " & _
            "and PovratG.DatumZaklj <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' "
            ' Branch Dok1 = 11: reversed returns carry a positive Ulaz, which cancels the -3 of
            ' the example above.
            mSQLString = mSQLString & "UNION ALL SELECT 1 as Ident,PovratG.Godina," & _
            "  " & "'POVRAT ROBE - STORNO'" & " as Dok,11 as Dok1, PovratG.BrojPovrata as BrDok," & _
            "PovratG.DatumStorno as Datum, cast(CONVERT(varchar,PovratG.DatumStorno,101)as DateTime) as Datum1, " & _
            "PovratS.Kolicina as ulaz, 0 as Izlaz, PovratS.NC, PovratS.MPC, 0 As Saldo, PovratG.ID FROM PovratG INNER JOIN PovratS ON PovratG.ID = PovratS.IDGlave " & _
            "WHERE PovratG.Zakljuceno=1 AND (PovratG.Storno=1) AND (PovratG.MT = " & MT & ") AND (PovratS.IDArtikla = " & IDArtikla & ")" & _
            "and PovratG.DatumStorno >= '" & Format(OdDatuma, "yyyy-MM-dd HH:mm:ss") & "' " & _
            "and PovratG.DatumStorno <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' "
            ' Branch Dok1 = 12: closed receipts at MT, with a positive Ulaz.
            mSQLString = mSQLString & "UNION ALL SELECT 0 as Ident,PrimkeG.Godina," & _
            "  " & "'PRIMKA'" & " as Dok,12 as Dok1, PrimkeG.BrojPrimke as BrDok,PrimkeG.DatumZaklj as Datum, " & _
            "cast(CONVERT(varchar,PrimkeG.DatumZaklj,101)as DateTime) as Datum1, " & _
            "PrimkeS.Kolicina as ulaz, 0 as Izlaz, PrimkeS.NC, PrimkeS.MPC, 0 As Saldo, PrimkeG.ID FROM PrimkeG INNER JOIN PrimkeS ON PrimkeG.ID = PrimkeS.IDGlave " & _
            "WHERE PrimkeG.Zakljuceno=1 AND (PrimkeG.MT = " & MT & ") AND (PrimkeS.IDArtikla = " & IDArtikla & ")" & _
            "and PrimkeG.DatumZaklj >= '" & Format(OdDatuma, "yyyy-MM-dd HH:mm:ss") & "' " & _
            "and PrimkeG.DatumZaklj <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' "
            ' Branch Dok1 = 13: reversed receipts with a negated Ulaz. The trailing Order by Datum
            ' sorts the whole union, and the sums below do not depend on that order.
            mSQLString = mSQLString & "UNION ALL SELECT 1 as Ident,PrimkeG.Godina," & _
            "  " & "'PRIMKA - STORNO'" & " as Dok,13 as Dok1, PrimkeG.BrojPrimke as BrDok,PrimkeG.DatumStorno as Datum, " & _
            "cast(CONVERT(varchar,PrimkeG.DatumStorno,101)as DateTime) as Datum1, -PrimkeS.Kolicina as ulaz, " & _
            "0 as Izlaz, PrimkeS.NC, PrimkeS.MPC, 0 As Saldo, PrimkeG.ID FROM PrimkeG INNER JOIN PrimkeS ON PrimkeG.ID = PrimkeS.IDGlave " & _
            "WHERE PrimkeG.Zakljuceno=1 AND  PrimkeG.Storno=1 AND (PrimkeG.MT = " & MT & ") AND (PrimkeS.IDArtikla = " & IDArtikla & ")" & _
            "and PrimkeG.DatumStorno >= '" & Format(OdDatuma, "yyyy-MM-dd HH:mm:ss") & "' " & _
            "and PrimkeG.DatumStorno <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' " & _
            "Order by Datum"

            ' The combined query is run through SelectResultThread. The code below reads
            ' Rows.Count, so the result must not be Nothing.
            mRezultat = SelectResultThread(mSQLString)

            ' With no matching rows the caller gets Nothing rather than a row of zeros, so callers
            ' must test for Nothing before reading columns.
            If mRezultat.Rows.Count = 0 Then
                Return Nothing
            End If

            ' These column names are the keys callers use to read the four totals.
            Dim ColUkupnePrimke As New DataColumn("UkupnoPrimke", GetType(Decimal))
            Dim ColUkpunoMs As New DataColumn("UkupnoMS", GetType(Decimal))
            Dim ColUkupnoOtpis As New DataColumn("UkupnoOtpis", GetType(Decimal))
            Dim ColUkupnoPovrat As New DataColumn("UkupnoPovrat", GetType(Decimal))

            mDataTable.Columns.Add(ColUkupnePrimke)
            mDataTable.Columns.Add(ColUkpunoMs)
            mDataTable.Columns.Add(ColUkupnoOtpis)
            mDataTable.Columns.Add(ColUkupnoPovrat)

            ' Each row falls into at most one bucket according to Dok1. Row values are Object, so
            ' the comparisons and arithmetic rely on late binding. Example: a receipt of 10 and a
            ' reversed receipt of 4 give UkupnoPrimke = (10 - 0) + (-4 - 0) = 6.
            For i As Integer = 0 To mRezultat.Rows.Count - 1

                If mRezultat.Rows(i)("Dok1") = 12 Or mRezultat.Rows(i)("Dok1") = 13 Then
                    UkupnoNCPrimke = UkupnoNCPrimke + mRezultat.Rows(i)("Ulaz") - mRezultat.Rows(i)("Izlaz")
                End If

                If mRezultat.Rows(i)("Dok1") = 2 Or mRezultat.Rows(i)("Dok1") = 3 Then
                    ' Outgoing transfers fill only Izlaz, so this total is negative. Sending 5
                    ' gives 0 - 5 = -5.
                    UkupnoNCMSIzlazi = UkupnoNCMSIzlazi + mRezultat.Rows(i)("Ulaz") - mRezultat.Rows(i)("Izlaz")
                End If

                If mRezultat.Rows(i)("Dok1") = 8 Or mRezultat.Rows(i)("Dok1") = 9 Then
                    ' Write-offs also fill only Izlaz, so this total is zero or negative unless
                    ' reversals outweigh the originals.
                    UkupnoNCOtpis = UkupnoNCOtpis + mRezultat.Rows(i)("Ulaz") - mRezultat.Rows(i)("Izlaz")
                End If

                If mRezultat.Rows(i)("Dok1") = 10 Or mRezultat.Rows(i)("Dok1") = 11 Then
                    UkupnoNCPovrat = UkupnoNCPovrat + mRezultat.Rows(i)("Ulaz") - mRezultat.Rows(i)("Izlaz")
                End If
            Next

            Dim mRow As DataRow
            ' Exactly one row is added, holding all four totals.
            mRow = mDataTable.NewRow
            mRow("UkupnoPrimke") = UkupnoNCPrimke
            mRow("UkupnoMS") = UkupnoNCMSIzlazi
            mRow("UkupnoOtpis") = UkupnoNCOtpis
            mRow("UkupnoPovrat") = UkupnoNCPovrat
            mDataTable.Rows.Add(mRow)

            Return mDataTable

        Catch ex As Exception
            ' A bare Throw rethrows the exception with its original stack trace.
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Runs the setting on myConnection, so myConnection must be set and open first. Any failure is
    ''' swallowed and the caller is not told.
    ''' </summary>
    Public Sub mIdentityON(ByVal TableName As String)
        ' SET IDENTITY_INSERT is session-scoped in SQL Server, so it affects only the connection
        ' that runs it.
        Dim strsql As String = ""
        Dim SqlConnect_temp As New SqlClient.SqlConnection
        SqlConnect_temp.ConnectionString = myConnection.ConnectionString

        Dim myExec As New SqlClient.SqlCommand

        Try
            ' Only the temporary connection is opened here. The statement itself executes on
            ' myConnection, so the setting lands on the shared session.
            SqlConnect_temp.Open()
            ' TableName is concatenated as it stands, so it must be a valid, optionally
            ' schema-qualified, table name.
            strsql = " SET IDENTITY_INSERT " & TableName & " ON "

            myExec.CommandText = strsql
            myExec.Connection = myConnection

            myExec.ExecuteNonQuery()

            strsql = ""

            SqlConnect_temp.Close()

        Catch ex As Exception
            strsql = ""
            SqlConnect_temp.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Runs the setting on myConnection in the same way as mIdentityON, and swallows errors
    ''' likewise.
    ''' </summary>
    Public Sub mIdentityOFF(ByVal TableName As String)
        ' SQL Server allows only one table per session to have IDENTITY_INSERT ON. This must run
        ' for the table that was switched on before another table can be switched on.
        Dim strsql As String = ""
        Dim SqlConnect_temp As New SqlClient.SqlConnection
        SqlConnect_temp.ConnectionString = myConnection.ConnectionString

        Dim myExec As New SqlClient.SqlCommand

        Try
            SqlConnect_temp.Open()
            ' Like mIdentityON, this executes on myConnection, the same session that holds the ON
            ' setting.
            strsql = " SET IDENTITY_INSERT " & TableName & " OFF "

            myExec.CommandText = strsql
            myExec.Connection = myConnection

            myExec.ExecuteNonQuery()

            strsql = ""

            SqlConnect_temp.Close()

        Catch ex As Exception
            strsql = ""
            SqlConnect_temp.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Runs the stored procedure AzurirajNC for location mMT over whole days from mDatumOd to
    ''' mDatumDo. Errors are shown to the user and not passed on.
    ''' </summary>
    Public Sub AzurirajNCNew(ByVal mMT As Int64, ByVal mDatumOd As Date, ByVal mDatumDo As Date)
        Dim strSql As String = ""
        Dim myCommand As SqlClient.SqlCommand
        myCommand = New SqlClient.SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0
        ' In VB the bound 8 is the upper index, so the array has nine slots (0 to 8), one per
        ' parameter.
        Dim parametri(8) As SqlClient.SqlParameter

        Try
            parametri(0) = New SqlClient.SqlParameter("@MT", SqlDbType.Int)
            parametri(0).Value = mMT
            parametri(1) = New SqlClient.SqlParameter("@dateStart", SqlDbType.DateTime)
            ' The dates are sent as text fixed at 00:00:00 and 23:59:59, so the range covers the
            ' first day from its start and the last day to its final second whatever times the
            ' Date values hold.
            parametri(1).Value = Format(mDatumOd, "yyyy-MM-dd 00:00:00")
            parametri(2) = New SqlClient.SqlParameter("@dateEnd", SqlDbType.DateTime)
            parametri(2).Value = Format(mDatumDo, "yyyy-MM-dd 23:59:59")
            ' Article id, article kind, VPCInterna, document kind and document id are fixed
            ' constants here. Only MT, the dates and tip_nc vary between calls.
            parametri(3) = New SqlClient.SqlParameter("@IDArtikla", SqlDbType.BigInt)
            parametri(3).Value = 0
            parametri(4) = New SqlClient.SqlParameter("@vrstaArtikla", SqlDbType.Int)
            parametri(4).Value = 100
            parametri(5) = New SqlClient.SqlParameter("@tip_nc", SqlDbType.Int)
            ' mVrstaNC is read from module state at call time, so it must be set before this sub
            ' runs.
            parametri(5).Value = mVrstaNC
            parametri(6) = New SqlClient.SqlParameter("@VPCInterna", SqlDbType.Int)
            parametri(6).Value = 0
            parametri(7) = New SqlClient.SqlParameter("@vrsta_dokumenta", SqlDbType.Int)
            parametri(7).Value = -1
            parametri(8) = New SqlClient.SqlParameter("@id_dokumenta", SqlDbType.BigInt)
            parametri(8).Value = 0

            Dim mDataTable As DataTable
            mDataTable = Nothing

            ' The returned table is not read. The procedure is run for its effect on the data.
            mDataTable = SelectFromSP("AzurirajNC", parametri, Nothing)
        Catch ex As Exception
            ' Any failure ends in a modal error box with the exception message, and the caller
            ' continues without knowing.
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, MLString.ml_string(3556, "AŽURIRANJE NC"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the stored procedure AzurirajSmartComm for location mMT over the same whole-day range
    ''' as AzurirajNCNew.
    ''' </summary>
    Public Sub AzurirajSmartCommStatus(ByVal mMT As Int64, ByVal mDatumOd As Date, ByVal mDatumDo As Date)
        Dim strSql As String = ""
        Dim myCommand As SqlClient.SqlCommand
        myCommand = New SqlClient.SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0
        ' Upper bound 2 gives three slots: MT, start date and end date.
        Dim parametri(2) As SqlClient.SqlParameter

        Try
            parametri(0) = New SqlClient.SqlParameter("@MT", SqlDbType.Int)
            parametri(0).Value = mMT
            parametri(1) = New SqlClient.SqlParameter("@dateStart", SqlDbType.DateTime)
            ' The bounds are widened to whole days in the same way as in AzurirajNCNew.
            parametri(1).Value = Format(mDatumOd, "yyyy-MM-dd 00:00:00")
            parametri(2) = New SqlClient.SqlParameter("@dateEnd", SqlDbType.DateTime)
            parametri(2).Value = Format(mDatumDo, "yyyy-MM-dd 23:59:59")

            Dim mDataTable As DataTable
            mDataTable = Nothing

            ' As in AzurirajNCNew, the result is discarded and only the procedure's effect
            ' matters.
            mDataTable = SelectFromSP("AzurirajSmartComm", parametri, Nothing)
        Catch ex As Exception
            ' Errors are reported in a message box and not rethrown.
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, MLString.ml_string(6263, "AŽURIRANJE SmartCommStatusa"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Module
