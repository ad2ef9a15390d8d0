' Builds the opening stock balance of warehouse kind 'U' for one cost centre and year, and checks
' whether such a balance exists. KreirajPocetnoStanjeUgo asks the StanjeiNCnaDanNew procedure for
' stock as it stood at the end of the previous year. It then writes the result through one shared
' command inside a single transaction: it removes any earlier balance, inserts a closed InventuraG
' header with a computed ID, and adds one InventuraS line per stock row. A failure rolls
' everything back and shows the error. PostojiPocetnoStanje looks for the same header by the same
' criteria.
Imports System.Data.SqlClient
Imports DevExpress.XtraPrinting


Imports System.Net.Mail
Imports System.Deployment.Application


Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

Imports DevExpress.LookAndFeel
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting.Native
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils.Paint
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraCharts
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraExport
Imports DevExpress.XtraPrinting.Preview
Imports System.Data.SqlServerCe
Imports System.Runtime.InteropServices



Partial Module modSmartOffice
    '###############################################
    '############# INVENTURA - UGOST ###############
    '###############################################

    Public Sub KreirajPocetnoStanjeUgo(ByVal MT As Long, ByVal Godina As Integer)
        Dim insertSQL As String = ""
        ' The one command is created with empty text on the shared myConnection. Its CommandText
        ' is reassigned before each ExecuteNonQuery, and its Transaction is set once the
        ' transaction begins, so every write runs in that transaction.
        Dim sqlNaredba As SqlCommand = New SqlCommand(insertSQL, myConnection)
        ' A timeout of 0 means the command never times out, which allows long runs over many
        ' articles.
        sqlNaredba.CommandTimeout = 0

        Dim dtStanje As DataTable = Nothing
        Dim dtInventura As DataTable = Nothing
        Dim IDInventure As Long = 0
        ' tran stays Nothing until the first stock row is reached, so a failure before that point
        ' finds nothing to roll back.
        Dim tran As SqlTransaction = Nothing

        Try
            ' The calls are paired: False before the work starts, and True on each exit path,
            ' including the Catch.
            poruka_radim(False, "", "")
            ' Lets the form repaint before the stock procedure blocks the UI thread.
            Application.DoEvents()


            ' VB array bounds are inclusive, so (6) gives seven slots, indexes 0 to 6.
            Dim sqlParams(6) As System.Data.SqlClient.SqlParameter
            sqlParams(0) = New System.Data.SqlClient.SqlParameter("@MT", SqlDbType.Int)
            sqlParams(0).Value = MT

            sqlParams(1) = New System.Data.SqlClient.SqlParameter("@dateEnd", SqlDbType.DateTime)
            ' The stock is taken at the last second of the previous year. For Godina=2025 this is
            ' "2024-12-31 23:59:59".
            sqlParams(1).Value = Format(DateSerial(Godina - 1, 12, 31), "yyyy-MM-dd 23:59:59")

            sqlParams(2) = New System.Data.SqlClient.SqlParameter("@VrstaSkladista", SqlDbType.NVarChar)
            sqlParams(2).Value = "U"

            sqlParams(3) = New System.Data.SqlClient.SqlParameter("@IDArtikla", SqlDbType.BigInt)
            sqlParams(3).Value = 0

            sqlParams(4) = New System.Data.SqlClient.SqlParameter("@odjel", SqlDbType.BigInt)
            sqlParams(4).Value = 0

            sqlParams(5) = New System.Data.SqlClient.SqlParameter("@tip", SqlDbType.Int)
            sqlParams(5).Value = 2

            sqlParams(6) = New System.Data.SqlClient.SqlParameter("@tip_nc", SqlDbType.Int)
            ' The cost-price kind comes from the module field mVrstaNC rather than from a
            ' parameter of this method.
            sqlParams(6).Value = mVrstaNC

            ' SelectFromSP returns Nothing on failure. Reading dtStanje.Rows then throws, and the
            ' Catch reports the error while tran is still Nothing.
            dtStanje = SelectFromSP("StanjeiNCnaDanNew", sqlParams, Nothing)

            ' Every per-row value is overwritten on each pass, with 0 or "" for DBNull, so nothing
            ' carries over from the previous article.
            Dim kolicina As Decimal = 0
            Dim nc As Decimal = 0
            Dim porez As Integer = 0
            Dim porez_p As Decimal = 0
            Dim Ambalaza As Decimal = 0
            Dim MPC As Decimal = 0
            Dim EAN As String = ""

            If dtStanje.Rows.Count > 0 Then

                For I As Integer = 0 To dtStanje.Rows.Count - 1
                    If I = 0 Then
                        ' The header is handled only on the first stock row, so an empty stock
                        ' result leaves any existing opening balance untouched and shows no
                        ' message.
                        dtInventura = SelectResult("Select * from InventuraG where BrInventure=0 and MT=" & MT & " and Godina=" & Godina & " and VrstaInventure=1 and VrstaSkladista='U'", Nothing, True)
                        ' The lookup above runs before BeginTransaction. SelectResult's command
                        ' carries no transaction, and SqlClient throws when a command without the
                        ' pending transaction runs on that connection.
                        tran = myConnection.BeginTransaction()
                        sqlNaredba.Transaction = tran
                        ' If the lookup failed, dtInventura is Nothing and this line throws. The
                        ' Catch then rolls back the transaction that has just begun.
                        If dtInventura.Rows.Count <> 0 Then
                            ' An existing opening balance is replaced rather than duplicated. Its
                            ' lines are deleted before the header that they reference by ID.
                            insertSQL = "DELETE FROM InventuraS where ID=" & dtInventura.Rows(0)("ID")
                            sqlNaredba.CommandText = insertSQL
                            sqlNaredba.ExecuteNonQuery()

                            insertSQL = "DELETE FROM InventuraG where ID=" & dtInventura.Rows(0)("ID")
                            sqlNaredba.CommandText = insertSQL
                            sqlNaredba.ExecuteNonQuery()
                        End If


                        ' The header ID is built from MT padded to five digits, the last two
                        ' digits of the year, then eleven zeros. For MT=12 and Godina=2024 that is
                        ' "00012" & "24" & "00000000000", giving 122400000000000. PadLeft never
                        ' truncates, so an MT above 99999 makes the ID longer.
                        IDInventure = CLng(MT.ToString.PadLeft(5, "0"c) & Mid(CStr(Godina), 3, 2).PadLeft(2, "0"c) & "00000000000")

                        ' IDENTITY_INSERT must be switched on to write the computed ID, and it is
                        ' switched off again in the same batch. The header is stored already
                        ' closed, and its dates are 1 January of the new year.
                        insertSQL = "SET IDENTITY_INSERT InventuraG ON; " & _
                        "INSERT INTO InventuraG " & _
                            "(ID, Godina, MT, BrInventure, VrstaInventure, Datum, Napomena, IznosPrije, IznosPoslije, Zakljuceno, Storno, VrstaSkladista, UserOrg, DatumOrg, ExportZaklj,ExportStorno, Z,UserZaklj,DatumZaklj,RealDatumZaklj) " & _
                        "VALUES " & _
                            "(" & IDInventure & "," & Godina & "," & MT & ",0,1,'" & Godina & "-01-01','POČETNO STANJE',0,0,1,0,'U','" & Replace(My.User.Name, "'", "''") & "','" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "',0,0,0,'" & Replace(My.User.Name, "'", "''") & "','" & Godina & "-01-01','" & Godina & "-01-01'); " & _
                        "SET IDENTITY_INSERT InventuraG OFF"

                        sqlNaredba.CommandText = insertSQL
                        sqlNaredba.ExecuteNonQuery()



                    End If


                    ' A NULL balance becomes quantity 0, and the line is still inserted.
                    If IsDBNull(dtStanje.Rows(I)("Saldo")) = True Then
                        kolicina = 0
                    Else
                        kolicina = CDec(dtStanje.Rows(I)("Saldo"))
                    End If

                    If IsDBNull(dtStanje.Rows(I)("NC")) = True Then
                        nc = 0
                    Else
                        nc = CDec(dtStanje.Rows(I)("NC"))
                    End If


                    If IsDBNull(dtStanje.Rows(I)("Porez")) = True Then
                        porez = 0
                    Else
                        ' Porez is an integer tax ID. It goes into the PDVID column, while porez_p
                        ' goes into PDVStopa.
                        porez = CInt(dtStanje.Rows(I)("Porez"))
                    End If

                    If IsDBNull(dtStanje.Rows(I)("PDV_P")) = True Then
                        porez_p = 0
                    Else
                        porez_p = CDec(dtStanje.Rows(I)("PDV_P"))
                    End If

                    If IsDBNull(dtStanje.Rows(I)("Ambalaza")) = True Then
                        Ambalaza = 0
                    Else
                        Ambalaza = CDec(dtStanje.Rows(I)("Ambalaza"))
                    End If
                    If IsDBNull(dtStanje.Rows(I)("MPC")) = True Then
                        MPC = 0
                    Else
                        MPC = CDec(dtStanje.Rows(I)("MPC"))
                    End If
                    If IsDBNull(dtStanje.Rows(I)("EAN")) = True Then
                        EAN = ""
                    Else
                        EAN = CStr(dtStanje.Rows(I)("EAN"))
                    End If

                    ' The two inserts differ only in the NC column: literal 0 in this branch, nc
                    ' in the other. In both, KolicinaPrije equals KolicinaPoslije, and Marza,
                    ' MarzaIznos and PDVIznos are 0.
                    If nc = 0 Then
                        ' BrStavke is I + 1, so lines are numbered 1 to n in the order the
                        ' procedure returns them. CStr formats decimals in the current culture, so
                        ' commas are replaced with dots; for example, 12,5 becomes 12.5 in the
                        ' SQL.
                        insertSQL = "INSERT INTO InventuraS " & _
                    " (ID, BrStavke, IDArtikla, KolicinaPrije, KolicinaPoslije, NC, Marza, MarzaIznos, PDVID, PDVStopa, PDVIznos, Ambalaza, MPC) " & _
                    " VALUES " & _
                        "(" & IDInventure & "," & I + 1 & "," & dtStanje.Rows(I)("IDArtikla") & ", " & Replace(CStr(kolicina), ",", ".") & "," & Replace(CStr(kolicina), ",", ".") & ",0,0,0," & porez & "," & Replace(CStr(porez_p), ",", ".") & ",0," & Replace(CStr(Ambalaza), ",", ".") & "," & Replace(CStr(MPC), ",", ".") & ")"

                        sqlNaredba.CommandText = insertSQL
                        sqlNaredba.ExecuteNonQuery()
                    Else
                        insertSQL = "INSERT INTO InventuraS " & _
                    " (ID, BrStavke, IDArtikla, KolicinaPrije, KolicinaPoslije, NC, Marza, MarzaIznos, PDVID, PDVStopa, PDVIznos, Ambalaza, MPC) " & _
                    " VALUES " & _
                        "(" & IDInventure & "," & I + 1 & "," & dtStanje.Rows(I)("IDArtikla") & ", " & Replace(CStr(kolicina), ",", ".") & "," & Replace(CStr(kolicina), ",", ".") & "," & Replace(CStr(nc), ",", ".") & ",0,0," & porez & "," & Replace(CStr(porez_p), ",", ".") & ",0," & Replace(CStr(Ambalaza), ",", ".") & "," & Replace(CStr(MPC), ",", ".") & ")"

                        sqlNaredba.CommandText = insertSQL
                        sqlNaredba.ExecuteNonQuery()
                    End If
                Next
                ' The commit happens only after every line has been written. A failure on any row
                ' also undoes the deletion of the old balance, so that balance stays as it was.
                tran.Commit()
                ' Clearing tran marks the transaction as finished before the UI calls that follow.
                tran = Nothing

                poruka_radim(True, "", "")
                ' This message appears only when the stock result had rows and everything was
                ' committed.
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(6288, "POČETNO STANJE ZA UGOSTITELJSKE ARTIKLE USPJEŠNO KREIRANO"), ml_string(6140, "POČETNO STANJE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            poruka_radim(True, "", "")


        Catch ex As Exception
            ' SqlTransaction.Connection becomes Nothing once the transaction is committed or
            ' rolled back, so Rollback is called only on a transaction that is still pending.
            If tran IsNot Nothing AndAlso tran.Connection IsNot Nothing Then tran.Rollback()
            poruka_radim(True, "", "")
            ' The localized text is followed by the exception message on a new line.
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(6286, "GREŠKA PRI KREIRANJU POČETNOG STANJA") & vbNewLine & ex.Message, ml_string(6287, "KREIRANJE POČETNOG STANJA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' VrstaSklad lets callers check any warehouse kind. 'U' matches what KreirajPocetnoStanjeUgo
    ''' writes.
    ''' </summary>
    Public Function PostojiPocetnoStanje(ByVal MT As Long, ByVal Godina As Integer, ByVal VrstaSklad As String) As Boolean
        Dim pocetnoStanje As Boolean = False

        Dim dtPocetnoStanje As DataTable = Nothing
        ' Uses the same criteria as the header created above (VrstaInventure=1, BrInventure=0),
        ' with apostrophes in VrstaSklad doubled.
        dtPocetnoStanje = SelectResult("Select id from InventuraG where VrstaInventure=1 and BrInventure=0 and MT=" & MT & " and Godina=" & Godina & " and  VrstaSkladista='" & Replace(VrstaSklad, "'", "''") & "'", Nothing, True)
        ' There is no Try here, so if SelectResult returns Nothing, the exception from Rows
        ' reaches the caller.
        If dtPocetnoStanje.Rows.Count > 0 Then
            pocetnoStanje = True
        End If

        PostojiPocetnoStanje = pocetnoStanje
    End Function

End Module
