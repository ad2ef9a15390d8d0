' Maintains tax and price data in the database. It repoints articles from the PoreziPDV row with
' rate 10 to the row with rate 13, and moves MTPP rates from 3.00 to 2.00 for a fixed set of PTT
' values. It also writes the prices for one MT and Kasa into the Cjenik table of a central
' database, taken from CjenikPriprema or from a KalkulacijeS or ZapisnikS document. Small helpers
' map a rate to its PoreziPDV ID, derive tax and margin figures from a retail price, and return
' the result of stored procedure DajNezakljDokNew. Local work uses myConnection and the
' SelectResult helpers. The central copy opens its own connection and runs all its changes in one
' transaction, which is rolled back on any error.
Option Strict Off
Option Explicit On

Imports DevExpress.XtraEditors
Imports System.Data.SqlClient

Partial Module modSmartOffice

    ''' <summary>
    ''' Finds the PoreziPDV IDs for rates 10 and 13 and moves both Porez and Porez2 of every article
    ''' from the first ID to the second. If no article uses rate 10, it returns at once and changes
    ''' nothing.
    ''' </summary>
    Public Sub AzurirajArtiklePorez13()
        ' ovo je samo jednokratna zgodica
        Dim myCommand As SqlCommand
        Dim myds As DataTable = Nothing
        Dim myds1 As DataTable = Nothing
        Dim MtZaglavlje10 As Long = -1
        Dim MtZaglavlje13 As Long = -1
        Dim sqlText As String = ""

        myCommand = New SqlCommand("", myConnection)
        Try
            Dim tDataTable As DataTable = Nothing
            ' If this check throws, the error is only shown and execution carries on into the
            ' lookups below, because the Catch does not exit.
            tDataTable = SelectResult(" Select Artikli.ID from Artikli inner join PoreziPDV on Artikli.Porez = PoreziPDV.ID where PoreziPDV.Stopa = 10", Nothing, True)
            If tDataTable.Rows.Count = 0 Then
                poruka_radim(True, "", "")
                Exit Sub
            End If

        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(MLString.ml_string(538, "Greška") & vbNewLine & vbNewLine & ex.Message, MLString.ml_string(5892, "KONTROLA DA LI POSTOJI POREZ 10%"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Try

            myds = SelectResult("Select ID from PoreziPDV where Stopa=10", Nothing, True)
            If myds.Rows.Count > 0 Then
                ' If several PoreziPDV rows share the rate, only the first returned row's ID is
                ' used.
                MtZaglavlje10 = myds.Rows(0)("ID")
            Else
                poruka_radim(True, "", "")
                XtraMessageBox.Show(MLString.ml_string(6299, "POREZ 10% NE POSTOJI U BAZI PODATAKA"), "SmartOffice", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            myds1 = SelectResult("Select ID from PoreziPDV where Stopa=13", Nothing, True)
            If myds1.Rows.Count > 0 Then
                MtZaglavlje13 = myds1.Rows(0)("ID")
            Else
                poruka_radim(True, "", "")
                XtraMessageBox.Show(MLString.ml_string(6300, "POREZ 13% NE POSTOJI U BAZI PODATAKA"), "SmartOffice", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' The two updates run on myCommand without a transaction. If the Porez2 update fails,
            ' the Porez change already made stays in place.
            sqlText = "UPDATE Artikli SET Porez=" & MtZaglavlje13 & " where Porez=" & MtZaglavlje10
            myCommand.CommandText = sqlText
            myCommand.ExecuteNonQuery()

            ' treba treba još staviti i ovo 2. poreza ako je ne 
            sqlText = "UPDATE Artikli SET Porez2=" & MtZaglavlje13 & " where Porez2=" & MtZaglavlje10
            myCommand.CommandText = sqlText
            myCommand.ExecuteNonQuery()

            poruka_radim(True, "", "")
            XtraMessageBox.Show(MLString.ml_string(6301, "ARTIKLI SU USPJEŠNO AŽURIRANI S 10% NA 13%"), "SmartOffice", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(MLString.ml_string(6302, "GREŠKA PRI PROMJENI POREZNE STOPE S 10% NA 13%") & vbNewLine & vbNewLine & ex.Message, "SmartOffice", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Sets MTPP Stopa from 3.00 to 2.00 for MT rows whose PTT is in the list. Rows already at
    ''' another rate are not matched, so a second run changes nothing more.
    ''' </summary>
    Public Sub AzurirajPPZagreb()
        Dim myCommand As SqlCommand = New SqlCommand("", myConnection)
        Dim sqlText As String
        Dim lista As String = "10000,10004,10010,10020,10040,10090,10101,10103,10104,10105,10106,10108,10109,10110,10111,10112,10113,10114,10115,10116,10119,10120,10121,10122,10123,10124,10126,10128,10129,10130,10131,10132,10133,10134,10135,10136,10137,10138,10139,10140,10141,10142,10144,10145,10146,10147,10148,10151,10153,10156,10158,10160,10162,10163,10166,10168,10169,10172,10173,10174,10175,10250,10251,10252,10253,10254,10256,10257,10360,10361,10362,10363,10365,10373"
        ' PrerStopa 1.9607843137 equals 2 × 100 / 102, rounded to ten decimals.
        sqlText = " UPDATE dbo.MTPP SET Stopa=2.00,PrerStopa=1.9607843137 WHERE Stopa=3.00 and MT IN (SELECT MT FROM MT WHERE PTT IN ( " & lista & " )) "
        Try
            myCommand.CommandText = sqlText
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
            ' Errors are only shown to the user. The Sub has no result, so callers cannot tell
            ' whether the update succeeded.
            XtraMessageBox.Show(MLString.ml_string(6303, "GREŠKA PRI PROMJENI STOPE PP-a sa 3 na 2% ") & vbNewLine & vbNewLine & ex.Message, "SmartOffice", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Kalk and Zapi pick the price source. With both zero, CjenikPriprema rows for this MT and
    ''' Kasa are used. With only Kalk set, KalkulacijeS rows are used; with only Zapi set, ZapisnikS
    ''' rows are used. Returns True when the work is skipped or committed, and False when the
    ''' configuration, the connection or any SQL step fails.
    ''' </summary>
    Public Function AzurirajCjenikUCentrali(ByVal mMT As Long, ByVal mKasa As Long, Optional ByVal Kalk As Long = 0, Optional ByVal Zapi As Long = 0) As Boolean

        ' GetSetting reads the VB application registry area. A missing DefApp value defaults to
        ' "0", which also skips all work and reports success.
        If GetSetting("Bratenex", "OM", "DefApp", "0") = "0" Then Return True

        Dim DatumPocetkaPrimjene As Date
        Dim sqlCon As String = ""
        Dim sqlCommand As String = ""
        Dim dtKon As DataTable = Nothing
        Dim dtCn As DataTable = Nothing
        Dim mySqlTransaction As SqlTransaction
        ' dohvati datum pocetka primjene cjenika iz centrale 
        DatumPocetkaPrimjene = ZBO_Datum(mMT)

        ' izvuci login parametre za centralu 
        dtKon = SelectResultThread("Select * from UdaljeneKonekcije")
        ' A table with no remote connections at all is treated as having no central database, so
        ' the method reports success. Otherwise exactly one row with Centrala = 1 must exist.
        If dtKon.Rows.Count = 0 Then
            Return True
        End If

        dtKon = SelectResultThread("Select * from UdaljeneKonekcije where Centrala = 1")

        If dtKon.Rows.Count = 0 Then
            XtraMessageBox.Show(MLString.ml_string(6238, "U TABLICI UdaljeneKonekcije NE POSTOJE PODACI O KONEKCIJI ZA CENTRALNO MT !") & vbNewLine & vbNewLine & MLString.ml_string(6239, "ZOVITE SERVIS"), MLString.ml_string(6304, "AŽURIRANJE CJENIKA U CENTRALI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        If dtKon.Rows.Count > 1 Then
            XtraMessageBox.Show(MLString.ml_string(6242, "U TABLICI UdaljeneKonekcije POSTOJI VIŠE DEFINIRANIH KONEKCIJA ZA CENTRALNO MT !") & vbNewLine & vbNewLine & MLString.ml_string(6239, "ZOVITE SERVIS"), MLString.ml_string(6304, "AŽURIRANJE CJENIKA U CENTRALI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        ' pokusaj spajanja na centralu 
        Dim tSQLConnect1 As New SqlClient.SqlConnection
        Dim tSQLConnect2 As New SqlClient.SqlConnection
        Dim ConCentrala As Boolean = False

        ' The port is appended only when it is nonzero. For example, Server "srv" with Port 1433
        ' gives "Data Source=srv,1433", while Port 0 gives just "Data Source=srv".
        sqlCon = "Data Source=" & dtKon.Rows(0).Item("Server") & _
                  IIf(dtKon.Rows(0).Item("Port") = 0, "", "," & dtKon.Rows(0).Item("Port")) & _
                  ";Initial Catalog=" & dtKon.Rows(0).Item("Baza") & _
                  ";Persist Security Info=True;User ID=" & dtKon.Rows(0).Item("KorisnickoIme") & _
                  ";Password=" & dtKon.Rows(0).Item("Lozinka") & _
                  ";Connect Timeout=10"

        tSQLConnect1.ConnectionString = sqlCon

        poruka_radim(True, "", "")
        poruka_radim(False, MLString.ml_string(6094, "SPAJAM SE NA CENTRALU - KONEKCIJA 1"), "")
        Application.DoEvents()

        ' probam prvu 
        Dim whichConnection As Integer
        whichConnection = 0
        ' whichConnection records which connection opened, 1 or 2. It stays 0 only when both
        ' attempts fail, and the method then returns False at the check below.
        If clsTrySQLConnect.QuickOpen(tSQLConnect1, 5) Then
            ConCentrala = True
            whichConnection = 1
            poruka_radim(True, "", "")
        Else
            ' The fallback uses Server2 and Port2 but the same Baza, user and password as the
            ' first attempt.
            sqlCon = "Data Source=" & dtKon.Rows(0).Item("Server2") & _
                  IIf(dtKon.Rows(0).Item("Port2") = 0, "", "," & dtKon.Rows(0).Item("Port2")) & _
                  ";Initial Catalog=" & dtKon.Rows(0).Item("Baza") & _
                  ";Persist Security Info=True;User ID=" & dtKon.Rows(0).Item("KorisnickoIme") & _
                  ";Password=" & dtKon.Rows(0).Item("Lozinka") & _
                  ";Connect Timeout=10"
            tSQLConnect2.ConnectionString = sqlCon
            poruka_radim(True, "", "")
            poruka_radim(False, MLString.ml_string(6095, "SPAJAM SE NA CENTRALU - KONEKCIJA 2"), "")

            Application.DoEvents()
            If clsTrySQLConnect.QuickOpen(tSQLConnect2, 5) = True Then
                ConCentrala = True
                whichConnection = 2
                poruka_radim(True, "", "")
            Else
                ConCentrala = False
                poruka_radim(True, "", "")
                If tSQLConnect1.State = ConnectionState.Open Then tSQLConnect1.Close()
                If tSQLConnect2.State = ConnectionState.Open Then tSQLConnect2.Close()
                XtraMessageBox.Show(MLString.ml_string(6096, "NE MOGU SE SPOJITI NA CENTRALU"), "SmartOffice", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

        If ConCentrala = False Then Return False

        Dim sqlComm As SqlClient.SqlCommand
        ' The command starts with empty text. Each step below sets CommandText before it executes,
        ' and the command is bound to whichever connection opened.
        sqlComm = New SqlClient.SqlCommand(sqlCommand, IIf(whichConnection = 1, tSQLConnect1, tSQLConnect2))
        mySqlTransaction = Nothing

        Try
            dtCn = Nothing

            ' The source rows are read through SelectResult, not through the central connection.
            ' If both Kalk and Zapi are nonzero, no branch matches and dtCn stays Nothing. The
            ' Rows access below then throws, and the method rolls back and returns False.
            If Kalk = 0 And Zapi = 0 Then
                dtCn = SelectResult("Select * from CjenikPriprema WHERE MT = " & mMT & " and Kasa=" & mKasa, Nothing, True)
            Else
                If Not Kalk = 0 And Zapi = 0 Then
                    dtCn = SelectResult("Select IDArtikla, MPC from KalkulacijeS where ID=" & Kalk & " order by IDArtikla", Nothing, True)
                Else
                    If Kalk = 0 And Not Zapi = 0 Then
                        dtCn = SelectResult("Select IDArtikla, NovaMPC as MPC from ZapisnikS where IDZapisnika=" & Zapi & " order by IDArtikla", Nothing, True)
                    End If
                End If
            End If

            ' The transaction starts only after the source rows are read, so that read is not part
            ' of it.
            If whichConnection = 1 Then
                mySqlTransaction = tSQLConnect1.BeginTransaction
            Else
                mySqlTransaction = tSQLConnect2.BeginTransaction
            End If

            sqlComm.Transaction = mySqlTransaction

            If Kalk = 0 And Zapi = 0 Then
                If dtCn.Rows.Count > 0 Then
                    For i As Integer = 0 To dtCn.Rows.Count - 1
                        ' Only rows whose DatumOd is on or before DatumPocetkaPrimjene replace
                        ' their Cjenik entry. A later-dated row keeps the old Cjenik price and is
                        ' left in CjenikPriprema.
                        If dtCn.Rows(i)("DatumOd") <= DatumPocetkaPrimjene Then
                            sqlCommand = "DELETE FROM Cjenik WHERE MT = " & mMT & " and Kasa=" & mKasa & " and IDArtikla=" & dtCn.Rows(i)("IDArtikla")
                            sqlComm.CommandText = sqlCommand
                            sqlComm.ExecuteNonQuery()
                        End If
                    Next
                End If
            Else
                If Not Kalk = 0 Or Not Zapi = 0 Then
                    If dtCn.Rows.Count > 0 Then
                        For i As Integer = 0 To dtCn.Rows.Count - 1
                            ' For document sources, every listed article loses its existing Cjenik
                            ' row for this MT and Kasa before the new row is inserted.
                            sqlCommand = "DELETE FROM Cjenik WHERE MT = " & mMT & " and Kasa=" & mKasa & " and IDArtikla=" & dtCn.Rows(i)("IDArtikla")
                            sqlComm.CommandText = sqlCommand
                            sqlComm.ExecuteNonQuery()
                        Next
                    End If
                End If
            End If


            If Kalk = 0 And Zapi = 0 Then
                ' This INSERT … SELECT runs on the central connection, so it copies from the
                ' CjenikPriprema table there. It uses the same DatumOd filter as the deletes and
                ' stamps the activation user and the current time.
                sqlCommand = "INSERT INTO Cjenik  " & _
             "(MT, Kasa, IDArtikla, MPC1, MPC2, MPC3, MPC4, MPC5, NC, Rabat, UserKreiranja, DatumKreiranja, UserAktiviranja, DatumAktiviranja, OtvorenaCijena) " & _
              " SELECT MT, Kasa, IDArtikla, MPC1, MPC2, MPC3, MPC4, MPC5, NC, Rabat, UserKreiranja, DatumKreiranja," & _
              "@UserAktiviranja as  UserAktiviranja, '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' as DatumAktiviranja, OtvorenaCijena" & _
              " FROM CjenikPriprema  " & _
              " WHERE MT = " & mMT & " and Kasa=" & mKasa & " and DatumOd <= '" & Format(DatumPocetkaPrimjene, "yyyy-MM-dd") & "'"
                sqlComm.CommandText = sqlCommand
                sqlComm.Parameters.AddWithValue("@UserAktiviranja", If(My.User.Name, ""))
                sqlComm.ExecuteNonQuery()
                ' The parameters are cleared so that later statements on the same command do not
                ' carry @UserAktiviranja.
                sqlComm.Parameters.Clear()
            Else
                If Not Kalk = 0 Or Not Zapi = 0 Then
                    If dtCn.Rows.Count <> 0 Then
                        ' @UserName is added once and reused by every insert in the loop, then
                        ' cleared after the loop ends.
                        sqlComm.Parameters.AddWithValue("@UserName", If(gUserName, ""))
                        For i As Integer = 0 To dtCn.Rows.Count - 1
                            sqlCommand = "INSERT INTO Cjenik  " & _
                          "(MT, Kasa, IDArtikla, MPC1, MPC2, MPC3, MPC4, MPC5, NC, Rabat, UserKreiranja, DatumKreiranja, UserAktiviranja, DatumAktiviranja, OtvorenaCijena) " & _
                          "Values (" & mMT & "," & mKasa & "," & dtCn.Rows(i)("IDArtikla") & "," & Replace(dtCn.Rows(i)("MPC"), ",", ".") & ",0,0,0,0,0,0,@UserName,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & _
                          "',@UserName,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "',0)"
                            sqlComm.CommandText = sqlCommand
                            sqlComm.ExecuteNonQuery()
                        Next
                        sqlComm.Parameters.Clear()
                    End If
                End If
            End If

            If Kalk = 0 And Zapi = 0 Then
                If dtCn.Rows.Count > 0 Then
                    For i As Integer = 0 To dtCn.Rows.Count - 1
                        If dtCn.Rows(i)("DatumOd") <= DatumPocetkaPrimjene Then
                            ' A prepared row is removed only if all five MPC columns still equal
                            ' the values read earlier. A row whose prices differ from that read
                            ' stays in CjenikPriprema.
                            sqlCommand = "DELETE FROM CjenikPriprema WHERE MT = " & mMT & " and Kasa=" & mKasa & " and IDArtikla=" & dtCn.Rows(i)("IDArtikla") & " and MPC1=" & Replace(dtCn.Rows(i)("MPC1"), ",", ".") & " and MPC2=" & Replace(dtCn.Rows(i)("MPC2"), ",", ".") & " and MPC3=" & Replace(dtCn.Rows(i)("MPC3"), ",", ".") & " and MPC4=" & Replace(dtCn.Rows(i)("MPC4"), ",", ".") & " and MPC5=" & Replace(dtCn.Rows(i)("MPC5"), ",", ".")
                            sqlComm.CommandText = sqlCommand
                            sqlComm.ExecuteNonQuery()
                        End If
                    Next
                End If
            Else
                If Not Kalk = 0 Or Not Zapi = 0 Then
                    If dtCn.Rows.Count > 0 Then
                        For i As Integer = 0 To dtCn.Rows.Count - 1
                            ' For document sources, only CjenikPriprema rows whose MPC1 equals the
                            ' document's MPC are removed.
                            sqlCommand = "DELETE FROM CjenikPriprema WHERE MT = " & mMT & " and Kasa=" & mKasa & " and IDArtikla=" & dtCn.Rows(i)("IDArtikla") & " and MPC1=" & Replace(dtCn.Rows(i)("MPC"), ",", ".")
                            sqlComm.CommandText = sqlCommand
                            sqlComm.ExecuteNonQuery()
                        Next
                    End If
                End If
            End If


            ' The connections are closed only after the commit, and both are checked because
            ' either one may be the open one.
            mySqlTransaction.Commit()
            If tSQLConnect1.State = ConnectionState.Open Then tSQLConnect1.Close()
            If tSQLConnect2.State = ConnectionState.Open Then tSQLConnect2.Close()
            Return True

        Catch ex As Exception
            Try
                ' The rollback has its own guard. If the failure happened before BeginTransaction,
                ' mySqlTransaction is Nothing and the resulting error is swallowed. No message is
                ' shown on this path; the caller only receives False.
                mySqlTransaction.Rollback()
            Catch ex2 As Exception

            End Try
            If tSQLConnect1.State = ConnectionState.Open Then tSQLConnect1.Close()
            If tSQLConnect2.State = ConnectionState.Open Then tSQLConnect2.Close()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns the PoreziPDV ID for a rate, taking the first row if several match. A rate of -1, no
    ''' match or any error gives 3. The invariant format writes 25.5 as "25.5" in the SQL, not
    ''' "25,5".
    ''' </summary>
    Public Function Porez(ByVal Stopa As Decimal) As Integer
        Dim dtPDV As DataTable
        Dim PDV As Integer
        If Stopa = -1 Then
            PDV = 3
            Return PDV
        End If
        Try
            dtPDV = SelectResultThread("Select ID from PoreziPDV where Stopa=" & Stopa.ToString(System.Globalization.CultureInfo.InvariantCulture))
            If dtPDV.Rows.Count > 0 Then
                PDV = dtPDV.Rows(0)("ID")
            Else
                PDV = 3
            End If
            dtPDV = Nothing
            Return PDV

        Catch ex As Exception

        End Try
        dtPDV = Nothing
        Return 3

    End Function
    ''' <summary>
    ''' Returns a four-element Decimal array holding the rate, tax amount, margin and margin
    ''' percent. For example, MPC 125, Ambalaza 0, rate 25 and NC 80 give tax 125 × 25 / 125 = 25,
    ''' margin 125 − 80 − 25 = 20 and percent 20 / 80 × 100 = 25. An unknown PDVID gives all zeros.
    ''' </summary>
    Public Function IzracunajMarzuPorez(ByVal NC As Decimal, ByVal MPC As Decimal, ByVal PDVID As Integer, ByVal Ambalaza As Decimal) As Array
        Dim result(3) As Decimal
        Dim dtPDV As DataTable
        Dim marza As Decimal
        Dim iznosPoreza As Decimal
        Dim marzapostotku As Decimal = 0
        Dim stopa As Decimal = 0
        Try
            dtPDV = SelectResult("Select Stopa from PoreziPDV where ID=" & PDVID, Nothing, True)
            If dtPDV.Rows.Count > 0 Then
                stopa = dtPDV.Rows(0)("Stopa")
                iznosPoreza = (MPC - Ambalaza) * stopa / (100 + stopa)
                ' Only the margin is rounded to 2 decimals. The tax amount and the percent keep
                ' full precision.
                marza = Math.Round((MPC - Ambalaza) - NC - iznosPoreza, 2)
                ' A zero NC gives a margin percent of 0 instead of a division by zero.
                If NC = 0 Then
                    marzapostotku = 0
                Else
                    marzapostotku = marza / NC * 100
                End If
            End If
            result(0) = stopa
            result(1) = iznosPoreza
            result(2) = marza
            result(3) = marzapostotku
            Return result

        Catch ex As Exception
            ' The results are stored only after every value has been computed, so an exception
            ' returns all zeros.
            Return result
        End Try
    End Function

    ''' <summary>
    ''' Wraps stored procedure DajNezakljDokNew with four parameters. It returns the procedure's
    ''' table, or Nothing after showing the error.
    ''' </summary>
    Public Function NezakljuceniDokumenti(ByVal MT As Long, ByVal Datum As Date, ByVal VrstaSkladista As String, ByVal Godina As Integer) As DataTable
        Dim dsNezaDok As DataTable = Nothing
        Try
            Dim myPar(3) As SqlClient.SqlParameter

            myPar(0) = New SqlClient.SqlParameter("@MT", SqlDbType.Int)
            myPar(0).Value = MT

            myPar(1) = New SqlClient.SqlParameter("@datum", SqlDbType.DateTime)
            ' The date goes into the DateTime parameter as text formatted to whole seconds, so any
            ' milliseconds in Datum are dropped.
            myPar(1).Value = Format(Datum, "yyyy-MM-dd HH:mm:ss")

            myPar(2) = New SqlClient.SqlParameter("@VrstaSkladista", SqlDbType.Text)
            myPar(2).Value = VrstaSkladista

            myPar(3) = New SqlClient.SqlParameter("@Godina", SqlDbType.Int)
            myPar(3).Value = Godina

            dsNezaDok = SelectFromSP("DajNezakljDokNew", myPar, Nothing)

            Return dsNezaDok

        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(6305, "GREŠKA - Proc DajNezakljDokNew") & ex.Message, MLString.ml_string(6306, "NEZAKLJUČENI DOKUMENTI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

End Module
