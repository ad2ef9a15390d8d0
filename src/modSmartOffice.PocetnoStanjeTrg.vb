' Creates the POČETNO STANJE inventory document for one MT, warehouse type "T" and year, as an
' already-closed document. Per-article balances as of the last second of the previous year come
' from the stored procedure StanjeiNCnaDanNew. Any earlier inventory number 0 with the same key is
' deleted, a header with a computed ID is inserted, and one item row is written per article. The
' item totals are then passed to SrediKP. One SqlCommand is reused for every write, with its
' parameters cleared around each use.
Imports DevExpress.XtraEditors

Partial Module modSmartOffice

    ''' <summary>
    ''' mMT and Godina select the document. Balances are taken from the end of Godina - 1, while the
    ''' new document is dated 1 January of Godina.
    ''' </summary>
    Public Sub KreirajPocetnoStanjeTrg(ByVal mMT As Integer, ByVal Godina As Integer)
        Dim obj As SqlClient.SqlCommand
        Dim myQuery As String = ""
        ' Created with empty text; each statement sets CommandText just before ExecuteNonQuery.
        obj = New SqlClient.SqlCommand(myQuery, myConnection)
        ' A timeout of zero lets the deletes and inserts run without a time limit.
        obj.CommandTimeout = 0

        Try
            Dim par(6) As SqlClient.SqlParameter
            par(0) = New SqlClient.SqlParameter("@MT", SqlDbType.Int)
            par(0).Value = mMT
            par(1) = New SqlClient.SqlParameter("@dateEnd", SqlDbType.DateTime)
            ' For Godina 2024 this yields "2023-12-31 23:59:59", so movements up to the very end
            ' of the previous year are included.
            par(1).Value = Format(DateSerial(Godina - 1, 12, 31), "yyyy-MM-dd 23:59:59")
            par(2) = New SqlClient.SqlParameter("@VrstaSkladista", SqlDbType.NVarChar)
            par(2).Value = "T"
            par(3) = New SqlClient.SqlParameter("@IDArtikla", SqlDbType.BigInt)
            par(3).Value = 0
            par(4) = New SqlClient.SqlParameter("@odjel", SqlDbType.BigInt)
            par(4).Value = 0
            par(5) = New SqlClient.SqlParameter("@tip", SqlDbType.Int)
            par(5).Value = 2
            par(6) = New SqlClient.SqlParameter("@tip_nc", SqlDbType.Int)
            par(6).Value = mVrstaNC
            ' Article and department are passed as 0. Each returned row is read below for
            ' IDArtikla, Saldo, NC, Porez, PDV_P, Ambalaza, MPC and EAN.
            Dim dtTemp As DataTable = SelectFromSP("StanjeiNCnaDanNew", par, Nothing)

            Dim nRet As Long = 0

            Dim myAmbalaza As Decimal
            Dim myEAN As String
            Dim myEtPC As Decimal
            Dim mySaldo As Decimal
            Dim myNC As Decimal
            Dim myPorez As Integer
            Dim myPdv As Decimal
            Dim I As Integer

            Dim dt, dt1 As DataTable

            If dtTemp.Rows.Count > 0 Then
                For I = 0 To dtTemp.Rows.Count - 1
                    ' Header work runs once, on the first row, so nothing is deleted or created
                    ' when the procedure returns no rows.
                    If I = 0 Then
                        'prvi put da ubacimo zaglavlje
                        dt = SelectResult("Select * from InventuraG where BrInventure=0 and MT=" & mMT & " and Godina=" & Godina & " and VrstaInventure=1 and VrstaSkladista='T'", Nothing, True)
                        ' Items are removed before their header, so no item rows keep an ID whose
                        ' header is gone. A rerun for the same year replaces the earlier result.
                        If dt.Rows.Count <> 0 Then
                            'imamo tu inventuru pa skidamo sve
                            myQuery = "DELETE FROM InventuraS where ID=" & dt.Rows(0).Item("ID")
                            obj.CommandText = myQuery
                            obj.ExecuteNonQuery()
                            myQuery = "DELETE FROM InventuraG where ID=" & dt.Rows(0).Item("ID")
                            obj.CommandText = myQuery
                            obj.ExecuteNonQuery()
                        End If

                        ' The ID joins MT padded to five digits, the last two digits of the year
                        ' and a fixed tail. For example, MT 12 and 2024 give
                        ' "00012"&"24"&"10000000000", which is 122410000000000, and a rerun gives
                        ' the same value.
                        nRet = CLng(mMT.ToString.PadLeft(5, "0") & Microsoft.VisualBasic.Mid(Godina, 3, 2).PadLeft(2, "0") & "10000000000")

                        ' IDENTITY_INSERT is on only for this statement, so the computed ID can be
                        ' written into the ID column. The header is stored with Zakljuceno=1 and
                        ' dated 1 January.
                        myQuery = "SET IDENTITY_INSERT InventuraG ON; INSERT INTO InventuraG (ID, Godina, MT, BrInventure, VrstaInventure, Datum, Napomena, IznosPrije, IznosPoslije, Zakljuceno, Storno, VrstaSkladista, UserOrg, DatumOrg, ExportZaklj,ExportStorno, Z,UserZaklj,DatumZaklj,RealDatumZaklj) VALUES " & _
                                     "(" & nRet & "," & Godina & "," & mMT & ",0,1,'" & Godina & "-01-01','POČETNO STANJE',0,0,1,0,'T',@UserName,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "',0,0,0,@UserName,'" & Godina & "-01-01','" & Godina & "-01-01'); SET IDENTITY_INSERT InventuraG OFF"
                        ' Clearing before and after keeps @UserName off the later statements that
                        ' add @EAN to the same command.
                        obj.Parameters.Clear()
                        obj.Parameters.AddWithValue("@UserName", If(My.User.Name, ""))
                        obj.CommandText = myQuery
                        obj.ExecuteNonQuery()
                        obj.Parameters.Clear()
                    End If


                    ' Each DBNull becomes zero (EAN becomes an empty string), so the arithmetic
                    ' and text building below never meet DBNull.
                    If IsDBNull(dtTemp.Rows(I).Item("Saldo")) Then
                        mySaldo = 0
                    Else
                        mySaldo = CDec(dtTemp.Rows(I).Item("Saldo"))
                    End If

                    If IsDBNull(dtTemp.Rows(I).Item("NC")) Then
                        myNC = 0
                    Else
                        myNC = CDec(dtTemp.Rows(I).Item("NC"))
                    End If
                    If IsDBNull(dtTemp.Rows(I).Item("Porez")) Then
                        myPorez = 0
                    Else
                        myPorez = CInt(dtTemp.Rows(I).Item("Porez"))
                    End If
                    If IsDBNull(dtTemp.Rows(I).Item("PDV_P")) Then
                        myPdv = 0
                    Else
                        myPdv = CDec(dtTemp.Rows(I).Item("PDV_P"))
                    End If
                    If IsDBNull(dtTemp.Rows(I).Item("Ambalaza")) Then
                        myAmbalaza = 0
                    Else
                        myAmbalaza = CDec(dtTemp.Rows(I).Item("Ambalaza"))
                    End If
                    If IsDBNull(dtTemp.Rows(I).Item("MPC")) Then
                        myEtPC = 0
                    Else
                        myEtPC = CDec(dtTemp.Rows(I).Item("MPC"))
                    End If
                    If IsDBNull(dtTemp.Rows(I).Item("EAN")) Then
                        myEAN = ""
                    Else
                        myEAN = CStr(dtTemp.Rows(I).Item("EAN"))
                    End If

                    ' An article already written under this ID is skipped, so a repeated IDArtikla
                    ' yields one item. BrStavke follows the row index, which leaves a gap in that
                    ' case.
                    dt1 = SelectResult("Select IDArtikla from InventuraS where ID=" & nRet & " and IDArtikla=" & dtTemp.Rows(I).Item("IDArtikla"), Nothing, True)
                    If dt1.Rows.Count = 0 Then
                        ' With NC zero the margin percentage would divide by zero, so both margin
                        ' fields are written as 0. Replace turns a decimal comma from
                        ' culture-based text into a point.
                        If myNC = 0 Then
                            myQuery = "INSERT INTO InventuraS " & _
                                " (ID, BrStavke, IDArtikla, KolicinaPrije, KolicinaPoslije, NC, Marza, MarzaIznos, PDVID, PDVStopa, PDVIznos, Ambalaza, MPC, EAN) " & _
                                " VALUES " & _
                                "(" & nRet & "," & I + 1 & "," & _
                                dtTemp.Rows(I).Item("IDArtikla") & ", " & _
                                Replace(mySaldo, ",", ".") & "," & Replace(mySaldo, ",", ".") & "," & Replace(myNC, ",", ".") & ",0,0," & _
                                Replace(myPorez, ",", ".") & "," & Replace(myPdv, ",", ".") & "," & Replace(myEtPC * (myPdv / (100 + myPdv)), ",", ".") & "," & Replace(myAmbalaza, ",", ".") & "," & Replace(myEtPC, ",", ".") & ",@EAN)"
                        Else
                            ' Net is (MPC - Ambalaza) / (1 + PDV/100), MarzaIznos is net minus NC,
                            ' Marza is that over NC times 100, and PDVIznos is MPC * PDV / (100 +
                            ' PDV). Example: MPC 125, Ambalaza 0, PDV 25 and NC 80 give net 100,
                            ' MarzaIznos 20, Marza 25 and PDVIznos 25.
                            myQuery = "INSERT INTO InventuraS " & _
                              " (ID, BrStavke, IDArtikla, KolicinaPrije, KolicinaPoslije, NC, Marza, MarzaIznos, PDVID, PDVStopa, PDVIznos, Ambalaza, MPC, EAN) " & _
                              " VALUES " & _
                                "(" & nRet & "," & I + 1 & "," & _
                                dtTemp.Rows(I).Item("IDArtikla") & ", " & _
                                Replace(mySaldo, ",", ".") & "," & Replace(mySaldo, ",", ".") & "," & Replace(myNC, ",", ".") & "," & Replace((((myEtPC - myAmbalaza) / (1 + myPdv / 100)) - myNC) / myNC * 100, ",", ".") & "," & Replace(((myEtPC - myAmbalaza) / (1 + myPdv / 100)) - myNC, ",", ".") & "," & Replace(myPorez, ",", ".") & "," & Replace(myPdv, ",", ".") & "," & Replace(myEtPC * (myPdv / (100 + myPdv)), ",", ".") & "," & Replace(myAmbalaza, ",", ".") & "," & Replace(myEtPC, ",", ".") & ",@EAN)"
                        End If

                        ' EAN is passed as a parameter, not built into the text.
                        obj.Parameters.Clear()
                        obj.Parameters.AddWithValue("@EAN", myEAN)
                        obj.CommandText = myQuery
                        obj.ExecuteNonQuery()
                        obj.Parameters.Clear()

                    End If


                Next

                ' Runs only when rows came back. The step below runs in either case.
                poruka_radim(True, "", "")
                XtraMessageBox.Show(MLString.ml_string(6283, "POČETNO STANJE ZA TRGOVAČKE ARTIKLE USPJEŠNO KREIRANO"), MLString.ml_string(6140, "POČETNO STANJE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            'sad odma zakljucimo inventure ali u KP
            Dim mPRIJE As Decimal = 0
            Dim mPOSLIJE As Decimal = 0
            Dim dPocDatu As Date

            Try
                ' Both quantities were written as the same Saldo, so both sums match. A SUM over
                ' no rows is NULL and is taken as zero.
                dtTemp = SelectResult("Select sum(kolicinaPrije*mpc) as Prije, sum(kolicinaPoslije*mpc) as Poslije from InventuraS where ID=" & nRet, Nothing, True)
                If IsDBNull(dtTemp.Rows(0).Item("Prije")) Then
                    mPRIJE = 0
                Else
                    mPRIJE = CDec(dtTemp.Rows(0).Item("Prije"))
                End If
                If IsDBNull(dtTemp.Rows(0).Item("Poslije")) Then
                    mPOSLIJE = 0
                Else
                    mPOSLIJE = CDec(dtTemp.Rows(0).Item("Poslije"))
                End If
                dtTemp = Nothing

                dPocDatu = DateSerial(Godina, 1, 1)
                ' The "after" total is passed positive and the "before" total negated, along with
                ' the document ID and 1 January of Godina.
                SrediKP(mMT, Godina, dPocDatu, 0, 1, nRet, mPOSLIJE, mPRIJE * (-1))
            Catch ex As Exception
                ' Reported separately, and the header and items written above stay in place.
                poruka_radim(True, "", "")
                XtraMessageBox.Show(MLString.ml_string(6284, "GREŠKA PRI KREIRANJU KNJIGE POPISA !") & vbNewLine & ex.Message, MLString.ml_string(6285, "INVENTURA - POČETNO STANJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try


        Catch ex As Exception
            ' Statements already executed stay in effect, since none of them runs in a
            ' transaction.
            XtraMessageBox.Show(MLString.ml_string(6286, "GREŠKA PRI KREIRANJU POČETNOG STANJA") & vbNewLine & ex.Message, MLString.ml_string(6287, "KREIRANJE POČETNOG STANJA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Disposes the shared command on both the success and the error path.
            obj.Dispose()
        End Try

    End Sub
End Module
