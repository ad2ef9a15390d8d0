' These functions read article stock, price and usage data from SQL Server. Most of them either
' pass typed parameters to a stored procedure through SelectFromSP, or capture a procedure's
' result set with INSERT ... EXEC into a local # temp table, read it back and drop it. A local
' temp table is visible only to the session that created it, so the create, read and drop steps
' must all run on one connection. ZalihaArtikla and StanjeArtikla first read Artikli.Vrsta to
' choose the warehouse kind 'T' or 'U' that the procedures receive. Most functions swallow errors
' and return 0, False or Nothing instead.
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Constants
Imports System.Windows.Forms
Imports DevExpress.XtraBars
Imports System.IO.File
Partial Module modSmartOffice

    ''' <summary>
    ''' Returns True only when the article id is found in none of the listed tables and in neither
    ''' price list. Each later check runs only while result is still True, so the first hit stops
    ''' all further queries. Any exception returns False, so a database failure blocks the change
    ''' just as a reference would.
    ''' </summary>
    Function MozePromjenitiVrstuArtikla(ByVal mIDArtikla As Int64) As Boolean
        Dim Sql As String = ""
        Dim cmd As New SqlClient.SqlCommand("", myConnection)
        Dim myTransaction As SqlClient.SqlTransaction = Nothing
        cmd.CommandTimeout = 0
        Dim result As Boolean = True
        Dim mTable As DataTable = Nothing
        Try
            ' The group by reduces the result to at most one row, so Rows.Count > 0 simply means
            ' at least one row references the article.
            mTable = SelectResult("Select IDArtikla from MPRStavke where IDArtikla=" & mIDArtikla & " group by IDArtikla", Nothing, True)
            If mTable.Rows.Count > 0 Then result = False
            If result = True Then
                mTable = SelectResult("Select IDArtikla from MPRMenu where IDArtikla=" & mIDArtikla & " group by IDArtikla", Nothing, True)
                If mTable.Rows.Count > 0 Then result = False
            End If
            If result = True Then
                mTable = SelectResult("Select IDArtikla from MPRIdent where IDArtikla=" & mIDArtikla & " group by IDArtikla", Nothing, True)
                If mTable.Rows.Count > 0 Then result = False
            End If
            If result = True Then
                ' Tables named with Norm or N are matched on IDSastojka rather than IDArtikla. The
                ' article therefore also counts as used when it appears in that column.
                mTable = SelectResult("Select IDSastojka from MPRNorm where IDSastojka=" & mIDArtikla & " group by IDSastojka", Nothing, True)
                If mTable.Rows.Count > 0 Then result = False
            End If
            If result = True Then
                mTable = SelectResult("Select IDArtikla from RacuniS where IDArtikla=" & mIDArtikla & " group by IDArtikla", Nothing, True)
                If mTable.Rows.Count > 0 Then result = False
            End If
            If result = True Then
                mTable = SelectResult("Select IDArtikla from RacuniMenu where IDArtikla=" & mIDArtikla & " group by IDArtikla", Nothing, True)
                If mTable.Rows.Count > 0 Then result = False
            End If
            If result = True Then
                mTable = SelectResult("Select IDArtikla from RacuniIdent where IDArtikla=" & mIDArtikla & " group by IDArtikla", Nothing, True)
                If mTable.Rows.Count > 0 Then result = False
            End If
            If result = True Then
                mTable = SelectResult("Select IDSastojka from RacuniN where IDSastojka=" & mIDArtikla & " group by IDSastojka", Nothing, True)
                If mTable.Rows.Count > 0 Then result = False
            End If
            If result = True Then
                mTable = SelectResult("Select IDArtikla from H_Stavke where IDArtikla=" & mIDArtikla & " group by IDArtikla", Nothing, True)
                If mTable.Rows.Count > 0 Then result = False
            End If
            If result = True Then
                mTable = SelectResult("Select IDArtikla from H_Menu where IDArtikla=" & mIDArtikla & " group by IDArtikla", Nothing, True)
                If mTable.Rows.Count > 0 Then result = False
            End If
            If result = True Then
                mTable = SelectResult("Select IDSastojka from H_Norm where IDSastojka=" & mIDArtikla & " group by IDSastojka", Nothing, True)
                If mTable.Rows.Count > 0 Then result = False
            End If
            If result = True Then
                mTable = SelectResult("Select IDArtikla from PrimkeS where IDArtikla=" & mIDArtikla & " group by IDArtikla", Nothing, True)
                If mTable.Rows.Count > 0 Then result = False
            End If
            If result = True Then
                mTable = SelectResult("Select IDArtikla from OtpisS where IDArtikla=" & mIDArtikla & " group by IDArtikla", Nothing, True)
                If mTable.Rows.Count > 0 Then result = False
            End If
            If result = True Then
                ' OtpisS is checked twice, once on IDArtikla and once on IDProdArtikla, so a match
                ' in either column blocks the change.
                mTable = SelectResult("Select IDProdArtikla from OtpisS where IDProdArtikla=" & mIDArtikla & " group by IDProdArtikla", Nothing, True)
                If mTable.Rows.Count > 0 Then result = False
            End If
            If result = True Then
                mTable = SelectResult("Select IDArtikla from PovratS where IDArtikla=" & mIDArtikla & " group by IDArtikla", Nothing, True)
                If mTable.Rows.Count > 0 Then result = False
            End If
            If result = True Then
                mTable = SelectResult("Select IDArtikla from MedjusklS where IDArtikla=" & mIDArtikla & " group by IDArtikla", Nothing, True)
                If mTable.Rows.Count > 0 Then result = False
            End If
            If result = True Then
                mTable = SelectResult("Select IDArtikla from PonudaS where IDArtikla=" & mIDArtikla & " group by IDArtikla", Nothing, True)
                If mTable.Rows.Count > 0 Then result = False
            End If
            If result = True Then
                mTable = SelectResult("Select IDArtikla from ProizvodnjaS where IDArtikla=" & mIDArtikla & " group by IDArtikla", Nothing, True)
                If mTable.Rows.Count > 0 Then result = False
            End If
            If result = True Then
                mTable = SelectResult("Select IDSastojka from ProizvodnjaN where IDSastojka=" & mIDArtikla & " group by IDSastojka", Nothing, True)
                If mTable.Rows.Count > 0 Then result = False
            End If
            If result = True Then
                mTable = SelectResult("Select IDArtikla from VPRStavke where IDArtikla=" & mIDArtikla & " group by IDArtikla", Nothing, True)
                If mTable.Rows.Count > 0 Then result = False
            End If
            If result = True Then
                mTable = SelectResult("Select IDSastojka from NormS where IDSastojka=" & mIDArtikla & " group by IDSastojka", Nothing, True)
                If mTable.Rows.Count > 0 Then result = False
            End If
            If result = True Then
                ' KalkulacijeS is the last document table checked. The price lists are queried
                ' only after it comes back empty, and only they produce a message to the user.
                mTable = SelectResult("Select IDArtikla from KalkulacijeS where IDArtikla=" & mIDArtikla & " group by IDArtikla", Nothing, True)
                If mTable.Rows.Count > 0 Then
                    result = False
                Else
                    ' Rows are grouped by MT, Kasa and the five MPC columns. The same MT/Kasa pair
                    ' is therefore listed more than once when its MPC values differ. For example,
                    ' rows (MT 1, Kasa 2) and (MT 1, Kasa 3) produce two lines, "MT: 1<tab>Kasa:
                    ' 2" and "MT: 1<tab>Kasa: 3", shown under the header text.
                    mTable = SelectResult("Select MT, Kasa, MPC1, MPC2, MPC3, MPC4, MPC5 from CjenikPriprema where IDArtikla=" & mIDArtikla & " group by MT, Kasa, MPC1, MPC2, MPC3, MPC4, MPC5 order by MT,Kasa", Nothing, True)
                    If mTable.Rows.Count > 0 Then
                        Sql = ""
                        For mRow As Integer = 0 To mTable.Rows.Count - 1
                            Sql = Sql & MLString.ml_string(3667, "MT: ") & mTable.Rows(mRow).Item("MT") & vbTab & MLString.ml_string(3631, "Kasa: ") & mTable.Rows(mRow).Item("Kasa") & vbCrLf
                        Next
                        DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(6279, "Artikl se nalazi u cjeniku priprema !") & vbCrLf & vbCrLf & Sql, MLString.ml_string(3412, "BRISANJE"), System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
                        result = False
                    Else
                        ' Cjenik is queried only when CjenikPriprema has no rows, so at most one
                        ' message box appears per call.
                        mTable = SelectResult("Select MT, Kasa, MPC1, MPC2, MPC3, MPC4, MPC5 from Cjenik where IDArtikla=" & mIDArtikla & " group by MT, Kasa, MPC1, MPC2, MPC3, MPC4, MPC5 order by MT,Kasa", Nothing, True)
                        If mTable.Rows.Count > 0 Then
                            Sql = ""
                            For mRow As Integer = 0 To mTable.Rows.Count - 1
                                Sql = Sql & MLString.ml_string(3667, "MT: ") & mTable.Rows(mRow).Item("MT") & vbTab & MLString.ml_string(3631, "Kasa: ") & mTable.Rows(mRow).Item("Kasa") & vbCrLf
                            Next
                            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(6280, "Artikl se nalazi u cjeniku !") & vbCrLf & vbCrLf & Sql, MLString.ml_string(3412, "BRISANJE"), System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
                            result = False
                        Else
                        End If
                    End If
                End If
            End If
            ' Reaching this point with True means every check above returned no rows.
            Return result
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns the Saldo for one article at one MT as of mDatumDo. The function captures
    ''' StanjeNaDanNew output into #TempStanje1 on myConnection, reads the first row and drops the
    ''' table. It returns 0 both when no row comes back and on any error, so callers cannot tell
    ''' zero stock from a failure.
    ''' </summary>
    Function ZalihaArtikla(ByVal mMT As Integer, ByVal mDatumDo As Date, ByVal mIDArtikla As Int64) As Decimal
        Dim Sql As String = ""
        Dim cmd As New SqlClient.SqlCommand("", myConnection)
        cmd.CommandTimeout = 0
        Dim mTable As DataTable = Nothing
        Dim vTable As DataTable = Nothing
        Dim mVrsta As String
        Try
            ' Rows(0) assumes the article exists. If the id is not in Artikli, the index throws
            ' and the Catch returns 0.
            vTable = SelectResult("Select Vrsta from Artikli where ID=" & mIDArtikla, Nothing, True)
            ' Or (unlike OrElse) evaluates all three comparisons. Vrsta 9, 96 or 93 gives
            ' warehouse kind 'T' and any other value gives 'U'.
            If vTable.Rows(0).Item("Vrsta") = 9 Or vTable.Rows(0).Item("Vrsta") = 96 Or vTable.Rows(0).Item("Vrsta") = 93 Then
                mVrsta = "T"
            Else
                mVrsta = "U"
            End If

            ' CREATE and INSERT ... EXEC go to the server as one batch. The table's column list
            ' must match the procedure's result set in order and type, or the insert fails. For
            ' example, MT 3, article 15 and kind 'T' produce "EXEC dbo.StanjeNaDanNew 3,
            ' '<formatted date>','T',15,0," followed by mStanjeArtikala.
            Sql = "CREATE TABLE #TempStanje1 " & _
                        "( IDArtikla bigint, " & _
                        " Saldo decimal(18,3), " & _
                        "NC decimal(18,5), " & _
                        "UkUlaz decimal(18,3), " & _
                        " UkIzlaz decimal(18,3), " & _
                        "id_inv_U bigint, " & _
                        "datum_inv_U datetime, " & _
                        " id_inv_T bigint, " & _
                        "datum_inv_T datetime, " & _
                        " NazivArtikla nvarchar(200), " & _
                        " Vrsta int," & _
                        "ProsUlNC decimal(18,5)) " & _
                        "INSERT INTO #TempStanje1 " & _
                        "(IDArtikla, Saldo,NC,UkUlaz,UkIzlaz,id_inv_U,datum_inv_U,id_inv_T,datum_inv_T,NazivArtikla,Vrsta,ProsUlNC) " & _
                        "EXEC dbo.StanjeNaDanNew " & mMT & ", " & "'" & Format(mDatumDo, "yyyy-MM-dd HH:mm:ss") & "'" & ",'" & mVrsta & "'," & mIDArtikla & ",0," & mStanjeArtikala

            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            ' The read goes through SelectResult. The # table is visible only if that call runs in
            ' the same session as myConnection, which created it.
            mTable = SelectResult("Select Saldo from #TempStanje1", Nothing, True)
            ' The table is dropped before the function returns so the next call can create the
            ' same name. A leftover #TempStanje1 would make the next CREATE fail within the
            ' session.
            cmd.CommandText = "DROP TABLE #TempStanje1"
            cmd.ExecuteNonQuery()
            ' Only the first row's Saldo is returned. Any further rows from the procedure are
            ' ignored.
            If mTable.Rows.Count = 0 Then Return 0
            Return mTable.Rows(0).Item("Saldo")
        Catch ex As Exception
            ' The error may have occurred before the table existed, so this cleanup drop is
            ' attempted and its own failure is ignored.
            Try
                cmd.CommandText = "DROP TABLE #TempStanje1"
                cmd.ExecuteNonQuery()
            Catch
            End Try
            Return 0
        End Try
    End Function

    Function StanjeArtikla(ByVal mMT As Integer, ByVal mDatumDo As Date, ByVal mIDArtikla As Int64, ByVal NC As Boolean) As DataTable
        Dim mTable As DataTable = Nothing
        Dim vTable As DataTable = Nothing
        Dim mVrsta As String
        Try
            vTable = SelectResult("Select Vrsta from Artikli where ID=" & mIDArtikla, Nothing, True)
            If vTable.Rows(0).Item("Vrsta") = 9 Or vTable.Rows(0).Item("Vrsta") = 96 Or vTable.Rows(0).Item("Vrsta") = 93 Then
                mVrsta = "T"
            Else
                mVrsta = "U"
            End If
            If NC = True Then
                Dim param(6) As System.Data.SqlClient.SqlParameter
                param(0) = New System.Data.SqlClient.SqlParameter("@MT", SqlDbType.Int)
                param(0).Value = mMT
                param(1) = New System.Data.SqlClient.SqlParameter("@dateEnd", SqlDbType.DateTime)
                ' Formatting to yyyy-MM-dd HH:mm:ss drops any fraction of a second from mDatumDo
                ' before it reaches the procedure.
                param(1).Value = Format(mDatumDo, "yyyy-MM-dd HH:mm:ss")
                param(2) = New SqlClient.SqlParameter("@VrstaSkladista", SqlDbType.NVarChar)
                param(2).Value = mVrsta
                param(3) = New SqlClient.SqlParameter("@IDArtikla", SqlDbType.BigInt)
                param(3).Value = mIDArtikla
                ' @odjel is always 0 and @tip always 1 here, in both branches.
                param(4) = New SqlClient.SqlParameter("@odjel", SqlDbType.BigInt)
                param(4).Value = 0
                param(5) = New SqlClient.SqlParameter("@tip", SqlDbType.Int)
                param(5).Value = 1
                param(6) = New SqlClient.SqlParameter("@tip_nc", SqlDbType.Int)
                param(6).Value = mStanjeArtikala

                mTable = SelectFromSP("StanjeiNCnaDanNew", param, Nothing)
            Else
                Dim param(6) As System.Data.SqlClient.SqlParameter
                param(0) = New System.Data.SqlClient.SqlParameter("@MT", SqlDbType.Int)
                param(0).Value = mMT
                param(1) = New System.Data.SqlClient.SqlParameter("@dateEnd", SqlDbType.DateTime)
                param(1).Value = Format(mDatumDo, "yyyy-MM-dd HH:mm:ss")
                param(2) = New SqlClient.SqlParameter("@VrstaSkladista", SqlDbType.NVarChar)
                param(2).Value = mVrsta
                param(3) = New SqlClient.SqlParameter("@IDArtikla", SqlDbType.BigInt)
                param(3).Value = mIDArtikla
                param(4) = New SqlClient.SqlParameter("@odjel", SqlDbType.BigInt)
                param(4).Value = 0
                param(5) = New SqlClient.SqlParameter("@tip", SqlDbType.Int)
                param(5).Value = 1
                param(6) = New SqlClient.SqlParameter("@hrana_pice", SqlDbType.Int)
                param(6).Value = 3
                mTable = SelectFromSP("StanjeBezNC", param, Nothing)
            End If

            Return mTable
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    Function NCPLU_Sas(ByVal mMT As Integer, ByVal mDatumDo As Date, ByVal mIDArtikla As Int64) As DataTable
        Try
            Dim param(3) As System.Data.SqlClient.SqlParameter
            Dim cmd As New SqlClient.SqlCommand
            param(0) = New System.Data.SqlClient.SqlParameter("@MT", SqlDbType.Int)
            param(0).Value = mMT
            param(1) = New System.Data.SqlClient.SqlParameter("@IDArtikla", SqlDbType.BigInt)
            param(1).Value = mIDArtikla
            param(2) = New System.Data.SqlClient.SqlParameter("@dateEnd", SqlDbType.DateTime)
            param(2).Value = Format(mDatumDo, "yyyy-MM-dd HH:mm:ss")
            param(3) = New SqlClient.SqlParameter("@tip_nc", SqlDbType.Int)
            param(3).Value = mVrstaNC
            Return SelectFromSP("DajNCArtikla", param, Nothing)

        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    Function KnjigaPrometaIZakljStanje(ByVal MT As Integer, ByVal OdDatuma As Date, ByVal DoDatuma As Date, ByVal Odjel As String, ByVal HranaPice As Integer, ByVal Tip As Integer, ByVal Sort As Integer) As DataTable
        Try
            Dim param(6) As System.Data.SqlClient.SqlParameter
            Dim cmd As New SqlClient.SqlCommand
            param(0) = New System.Data.SqlClient.SqlParameter("@MT", SqlDbType.Int)
            param(0).Value = MT
            param(1) = New System.Data.SqlClient.SqlParameter("@dateStart", SqlDbType.DateTime)
            ' dateStart is passed as a Date value. dateEnd is passed as a formatted string
            ' truncated to whole seconds.
            param(1).Value = OdDatuma
            param(2) = New System.Data.SqlClient.SqlParameter("@dateEnd", SqlDbType.DateTime)
            param(2).Value = Format(DoDatuma, "yyyy-MM-dd HH:mm:ss")
            param(3) = New System.Data.SqlClient.SqlParameter("@odjel", SqlDbType.VarChar)
            param(3).Value = Odjel
            param(4) = New System.Data.SqlClient.SqlParameter("@hranapice", SqlDbType.Int)
            param(4).Value = HranaPice
            param(5) = New System.Data.SqlClient.SqlParameter("@tip", SqlDbType.Int)
            param(5).Value = mStanjeArtikala
            param(6) = New System.Data.SqlClient.SqlParameter("@Sort", SqlDbType.Int)
            param(6).Value = Sort
            Dim mTable As DataTable = Nothing
            mTable = SelectFromSP("KnjigaPrometaIZakljStanje", param, Nothing)
            ' An empty result becomes Nothing, the same value returned on error. Callers must
            ' therefore test for Nothing before touching Rows.
            If mTable.Rows.Count = 0 Then Return Nothing
            Return mTable
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Builds #TempStanjeSVIArtikli in myConnection's session from the 'T' and 'U' runs of
    ''' StanjeNaDanNew and leaves it there for later readers on that session. Any existing
    ''' #TempStanjeSVIArtikli must be dropped before calling, or its CREATE fails and the error box
    ''' is shown.
    ''' </summary>
    Sub ZalihaNCSviArtikli(ByVal mMT As Integer, ByVal mDatumDo As Date)
        Dim Sql As String = ""
        Dim cmd As New SqlClient.SqlCommand("", myConnection)
        cmd.CommandTimeout = 0

        Try
            ' Drops intermediates left by an earlier run, ignoring errors. Both drops share one
            ' Try, so if #TempStanjeTRG is absent the #TempStanjeUGO drop is skipped as well.
            Sql = "DROP Table #TempStanjeTRG"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

            Sql = "DROP Table #TempStanjeUGO"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        Try


            ' This runs the same procedure call as ZalihaArtikla, but with kind 'T' and 0 in the
            ' article-id position. The next statement repeats it with kind 'U'.
            Sql = "CREATE TABLE #TempStanjeTRG " & _
                "( IDArtikla bigint, " & _
                " Saldo decimal(18,3), " & _
                "NC decimal(18,5), " & _
                "UkUlaz decimal(18,3), " & _
                " UkIzlaz decimal(18,3), " & _
                "id_inv_U bigint, " & _
                "datum_inv_U datetime, " & _
                " id_inv_T bigint, " & _
                "datum_inv_T datetime, " & _
                " NazivArtikla nvarchar(200), " & _
                " Vrsta int," & _
                "ProsUlNC decimal(18,5)) " & _
                "INSERT INTO #TempStanjeTRG " & _
                "(IDArtikla, Saldo,NC,UkUlaz,UkIzlaz,id_inv_U,datum_inv_U,id_inv_T,datum_inv_T,NazivArtikla,Vrsta,ProsUlNC) " & _
                "EXEC dbo.StanjeNaDanNew " & mMT & ", " & "'" & Format(mDatumDo, "yyyy-MM-dd HH:mm:ss") & "','T',0,0," & mStanjeArtikala
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

            Sql = "CREATE TABLE #TempStanjeUGO " & _
            "( IDArtikla bigint, " & _
            " Saldo decimal(18,3), " & _
            "NC decimal(18,5), " & _
            "UkUlaz decimal(18,3), " & _
            " UkIzlaz decimal(18,3), " & _
            "id_inv_U bigint, " & _
            "datum_inv_U datetime, " & _
            " id_inv_T bigint, " & _
            "datum_inv_T datetime, " & _
            " NazivArtikla nvarchar(200), " & _
            " Vrsta int," & _
            "ProsUlNC decimal(18,5)) " & _
            "INSERT INTO #TempStanjeUGO " & _
            "(IDArtikla, Saldo,NC,UkUlaz,UkIzlaz,id_inv_U,datum_inv_U,id_inv_T,datum_inv_T,NazivArtikla,Vrsta,ProsUlNC) " & _
            "EXEC dbo.StanjeNaDanNew " & mMT & ", " & "'" & Format(mDatumDo, "yyyy-MM-dd HH:mm:ss") & "','U',0,0," & mStanjeArtikala
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

            ' UNION ALL keeps duplicates, so an article returned by both the 'T' and 'U' runs gets
            ' two rows, ordered by IDArtikla. Only IDArtikla, Saldo, NC and NazivArtikla are
            ' carried over.
            Sql = "CREATE TABLE #TempStanjeSVIArtikli " & _
            "( IDArtikla bigint, " & _
            " Saldo decimal(18,3), " & _
            "NC decimal(18,5), " & _
            "NazivArtikla nvarchar(200) ) " & _
            "INSERT INTO #TempStanjeSVIArtikli " & _
            "(IDArtikla, Saldo,NC,NazivArtikla) " & _
            "Select #TempStanjeTRG.IDArtikla, #TempStanjeTRG.Saldo, #TempStanjeTRG.NC, #TempStanjeTRG.NazivArtikla from #TempStanjeTRG UNION ALL " & _
            "Select #TempStanjeUGO.IDArtikla, #TempStanjeUGO.Saldo, #TempStanjeUGO.NC, #TempStanjeUGO.NazivArtikla from #TempStanjeUGO Order by IDArtikla"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

            ' The two intermediate tables are dropped here, so after a successful run only the
            ' combined table remains in the session.
            Sql = "DROP Table #TempStanjeTRG"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

            Sql = "DROP Table #TempStanjeUGO"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            ' Errors from the build are shown to the user instead of being returned. The combined
            ' table may then be missing or partly built.
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the rows of ZadnjeKalkulacijeTRGJedanArtiklNew for one article at MT as of mDatumDo.
    ''' The call runs on a fresh connection built from myConnection's connection string, so the temp
    ''' table lives only in that private session. The function returns Nothing on error.
    ''' </summary>
    Function ZadnjaMpcTRG(ByVal mMT As Integer, ByVal mDatumDo As Date, ByVal mIDArtikla As Int64) As DataTable
        Dim Sql As String = ""
        Dim localConnection1 As New SqlClient.SqlConnection(myConnection.ConnectionString)
        Dim cmd As New SqlClient.SqlCommand("", localConnection1)
        cmd.CommandTimeout = 0
        If localConnection1.State = ConnectionState.Open Then localConnection1.Close()
        localConnection1.Open()
        Try

            ' The INSERT has no column list, so these thirteen columns must match the procedure's
            ' result set in order and type.
            Sql = "CREATE TABLE #ZadnjaMpcTRG " & _
                        "( IDArtikla bigint, " & _
                        " Sifra nvarchar(80), " & _
                        "EAN nvarchar(80), " & _
                        "naziv nvarchar(50), " & _
                        "odjel int, " & _
                        "NC decimal (18,3) , " & _
                        "MPC decimal (18,3), " & _
                        "Vrsta int, " & _
                        "PDVID int, " & _
                        "Ambalaza decimal (18,2), " & _
                        "Broj bigint, " & _
                        "Godina int, " & _
                        "VrstaDok nvarchar(10) ) " & _
                        "INSERT INTO #ZadnjaMpcTRG " & _
                        "EXEC dbo.ZadnjeKalkulacijeTRGJedanArtiklNew " & mMT & ", " & "'" & Format(mDatumDo, "yyyy-MM-dd HH:mm:ss") & "', " & mIDArtikla

            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            cmd.CommandText = "Select * from #ZadnjaMpcTRG"
            Dim dt As New DataTable
            ' The reader runs on the same command and session that created the temp table, so the
            ' table is visible to it.
            Dim reader As SqlClient.SqlDataReader = cmd.ExecuteReader()
            dt.Load(reader)
            ' The reader must be closed before the next ExecuteNonQuery on this connection,
            ' because a connection allows only one open reader unless multiple active result sets
            ' are enabled.
            reader.Close()
            reader = Nothing

            Sql = "DROP Table #ZadnjaMpcTRG"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            If localConnection1.State = ConnectionState.Open Then localConnection1.Close()

            Return dt
        Catch ex As Exception
            Return Nothing
        Finally
            ' Finally closes the private connection on every path. On error this also discards
            ' #ZadnjaMpcTRG if the DROP was never reached.
            localConnection1.Close()
        End Try
    End Function
End Module
