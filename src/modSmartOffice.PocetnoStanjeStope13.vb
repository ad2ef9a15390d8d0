' Builds a year's opening stock inventory from the previous year's closing inventory, and adds a
' 13% VAT rate to the tax table. KreirajPocetnoStanje first looks for a closed year-end inventory
' for the location, previous year and storage type. If there is none, it gets balances at 31
' December from a stored procedure, writes a new closing inventory from them and uses that
' instead. It then copies the closing inventory's items into an opening inventory dated 1 January.
' Both routines build SQL text, run it through a SqlCommand on the shared myConnection and report
' the outcome in message boxes.
Imports ADODB
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports System
Imports System.Data.SqlClient
Imports System.Data

Partial Module modSmartOffice

    ''' <summary>
    ''' Creates the opening inventory header and items for Godina. IDinvG_2 holds the previous
    ''' year's closing inventory ID through the whole method: it comes from an existing closed
    ''' inventory or from one created here. It stays 0 when the procedure returns no rows, and it is
    ''' reset to 0 when creation fails; in both cases the method ends with the "no closing
    ''' inventory" message.
    ''' </summary>
    Public Sub KreirajPocetnoStanje(ByVal MT As Long, ByVal Godina As Integer, ByVal VrstaSklad As String)
        Dim SQL As String = ""
        Dim myInsert As SqlCommand = New SqlCommand(SQL, myConnection)
        ' On a SqlCommand, a timeout of 0 means the command waits with no time limit, so the long
        ' per-item insert loop is not cut off.
        myInsert.CommandTimeout = 0
        Dim dt As DataTable = Nothing
        Dim dt_s As DataTable
        Dim dt_old_invS As DataTable = Nothing
        dt_s = Nothing
        Dim dtDM As DataTable = Nothing

        ' The previous year's last day at the end of the day, e.g. Godina 2024 gives "2023-12-31
        ' 23:59:59". The same string is the inventory-date filter, the stored procedure's @dateEnd
        ' and the new header's dates.
        Dim datum As String = Format(DateSerial(Godina - 1, 12, 31), "yyyy-MM-dd 23:59:59")
        Dim IDinvG As Long = 0
        Dim IDinvG_2 As Long = 0

        ' A closed (Zakljuceno=1) closing inventory already on file is reused as it stands, and
        ' the stored-procedure phase below is skipped.
        dt_old_invS = SelectResult("Select * from InventuraG where BrInventure<>0 and MT=" & MT & " and Godina=" & Godina - 1 & " and VrstaInventure=1 and VrstaSkladista='" & Replace(VrstaSklad, "'", "''") & "' and Datum='" & datum & "' and Zakljuceno=1")
        If dt_old_invS.Rows.Count > 0 Then
            IDinvG_2 = dt_old_invS.Rows(0).Item("ID")
        End If

        If IDinvG_2 = 0 Then
            Dim trans As SqlTransaction = Nothing
            Try
                ' poruka_radim is called with False before the work starts and with True before
                ' each message box.
                poruka_radim(False)
                Application.DoEvents()
                Dim sqlPar(6) As SqlParameter

                sqlPar(0) = New SqlParameter("@MT", SqlDbType.Int)
                sqlPar(0).Value = MT

                sqlPar(1) = New SqlParameter("@dateEnd", SqlDbType.DateTime)
                sqlPar(1).Value = datum

                sqlPar(2) = New SqlParameter("@VrstaSkladista", SqlDbType.NVarChar)
                sqlPar(2).Value = VrstaSklad

                sqlPar(3) = New SqlParameter("@IDArtikla", SqlDbType.BigInt)
                sqlPar(3).Value = 0

                sqlPar(4) = New SqlParameter("@odjel", SqlDbType.BigInt)
                sqlPar(4).Value = 0

                sqlPar(5) = New SqlParameter("@tip", SqlDbType.Int)
                sqlPar(5).Value = 2

                sqlPar(6) = New SqlParameter("@tip_nc", SqlDbType.Int)
                sqlPar(6).Value = mVrstaNC

                ' Returns one row per article with Saldo, NC, Porez, PDV_P, Ambalaza, MPC, EAN and
                ' IDArtikla, read by name in the loop below.
                dt_s = SelectFromSP("StanjeiNCnaDanNew", sqlPar)

                Dim Cijena As Decimal = 0
                Dim saldo As Decimal = 0
                Dim NC As Decimal = 0
                Dim porez As Integer = 0
                Dim PDV_P As Decimal = 0
                Dim Ambalaza As Decimal = 0
                Dim MPC As Decimal = 0
                Dim EAN As String = ""
                If dt_s.Rows.Count > 0 Then
                    ' An unclosed closing inventory with the same key is removed, items first and
                    ' then the header, before a new one is written. These deletes run before
                    ' BeginTransaction, so a later rollback does not bring them back.
                    dt_old_invS = SelectResult("Select * from InventuraG where BrInventure<>0 and MT=" & MT & " and Godina=" & Godina - 1 & " and VrstaInventure=1 and VrstaSkladista='" & Replace(VrstaSklad, "'", "''") & "' and Datum='" & datum & "' and Zakljuceno=0")
                    If dt_old_invS.Rows.Count <> 0 Then
                        SQL = "DELETE FROM InventuraS where ID=" & dt_old_invS.Rows(0).Item("ID")
                        myInsert.CommandText = SQL
                        myInsert.ExecuteNonQuery()

                        SQL = "DELETE FROM InventuraG where ID=" & dt_old_invS.Rows(0).Item("ID")
                        myInsert.CommandText = SQL
                        myInsert.ExecuteNonQuery()
                    End If

                    Dim BrInv As Long = 1
                    ' Numbers the new inventory as one above the highest existing number for that
                    ' location, year and storage type. When no row matches, MAX returns NULL and
                    ' numbering starts at 1.
                    dt = SelectResult("Select Max(BrInventure) as Broj from InventuraG where MT=" & MT & " and Godina=" & Godina - 1 & " and VrstaSkladista = '" & Replace(VrstaSklad, "'", "''") & "' and VrstaInventure=1")
                    If IsDBNull(dt.Rows(0).Item("Broj")) = True Then
                        BrInv = 1
                    Else
                        BrInv = dt.Rows(0).Item("Broj") + 1
                    End If
                    dt = Nothing

                    Dim sklad As Integer
                    ' Storage type "U" maps to digit 0; every other value maps to 1. The digit
                    ' goes into the composed IDs and also decides whether MPC is written.
                    If VrstaSklad = "U" Then
                        sklad = 0
                    Else
                        sklad = 1
                    End If

                    ' The ID is a digit string converted to Long: a 5-digit MT, 2 year digits, the
                    ' storage digit, "1" and a 9-digit inventory number. For example, MT 12, year
                    ' 2023, "U" and BrInv 3 give "000122301000000003", which becomes
                    ' 122301000000003.
                    IDinvG_2 = MT.ToString.PadLeft(5, "0") & Mid(Godina - 1, 3, 2).PadLeft(2, "0") & sklad & "1" & BrInv.ToString.PadLeft(9, "0")
                    ' The header and all item inserts share this transaction, so a failure partway
                    ' leaves none of them behind.
                    trans = myConnection.BeginTransaction()
                    myInsert.Transaction = trans
                    ' IDENTITY_INSERT is switched on so the composed ID can be written into
                    ' InventuraG; the header is saved already closed.
                    SQL = "SET IDENTITY_INSERT InventuraG ON; INSERT INTO InventuraG " & _
                                "(ID,Godina, MT, BrInventure, VrstaInventure, Datum,DatumZaklj, Napomena, IznosPrije, IznosPoslije, Zakljuceno, Storno, VrstaSkladista, UserOrg, DatumOrg, ExportZaklj,ExportStorno, Z,UserZaklj,RealDatumZaklj) " & _
                                "VALUES (" & IDinvG_2 & "," & Godina - 1 & "," & MT & "," & BrInv & ",1,'" & datum & "','" & datum & "','ZAKLJUČNA INVENTURA',0,0,1,0,'" & Replace(VrstaSklad, "'", "''") & "','" & Replace(My.User.Name, "'", "''") & "','" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "',0,0," & 0 & ",'" & Replace(My.User.Name, "'", "''") & "','" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'); SET IDENTITY_INSERT InventuraG OFF "
                    myInsert.CommandText = SQL
                    myInsert.ExecuteNonQuery()

                    ' BrStavke is the row position plus one, so the items are numbered 1..n in the
                    ' order the procedure returned them.
                    For i As Integer = 0 To dt_s.Rows.Count - 1 Step 1
                        If IsDBNull(dt_s.Rows(i).Item("Saldo")) Then
                            Cijena = 0
                        Else
                            ' Cijena takes the raw Saldo, negatives included, and is written to
                            ' KolicinaPrije. The clamped saldo below goes to KolicinaPoslije.
                            Cijena = dt_s.Rows(i).Item("Saldo")
                        End If

                        If IsDBNull(dt_s.Rows(i).Item("Saldo")) Then
                            saldo = 0
                        Else
                            saldo = If(dt_s.Rows(i).Item("Saldo") > 0, dt_s.Rows(i).Item("Saldo"), 0) 'uvijek onemoguceno za pocetno stanje radi pocetak nove godine.
                        End If

                        If IsDBNull(dt_s.Rows(i).Item("NC")) Then
                            NC = 0
                        Else
                            NC = dt_s.Rows(i).Item("NC")
                        End If

                        If IsDBNull(dt_s.Rows(i).Item("Porez")) Then
                            porez = 0
                        Else
                            porez = dt_s.Rows(i).Item("Porez")
                        End If

                        If IsDBNull(dt_s.Rows(i).Item("PDV_P")) Then
                            PDV_P = 0
                        Else
                            PDV_P = dt_s.Rows(i).Item("PDV_P")
                        End If

                        If IsDBNull(dt_s.Rows(i).Item("Ambalaza")) Then
                            Ambalaza = 0
                        Else
                            Ambalaza = dt_s.Rows(i).Item("Ambalaza")
                        End If

                        If IsDBNull(dt_s.Rows(i).Item("MPC")) Then
                            MPC = 0
                        Else
                            MPC = dt_s.Rows(i).Item("MPC")
                        End If

                        If IsDBNull(dt_s.Rows(i).Item("EAN")) Then
                            EAN = ""
                        Else
                            EAN = dt_s.Rows(i).Item("EAN")
                        End If

                        ' Both branches insert the same columns. The NC=0 branch writes a literal
                        ' 0 for NC. Numbers are turned into text with the current culture, so a
                        ' comma decimal separator is swapped for a dot to form a valid SQL
                        ' literal.
                        If NC = 0 Then
                            SQL = "INSERT INTO InventuraS  (ID, BrStavke, IDArtikla, KolicinaPrije, KolicinaPoslije, NC, Marza, MarzaIznos, PDVID, PDVStopa, PDVIznos, Ambalaza, MPC) " & _
                                " VALUES (" & IDinvG_2 & "," & i + 1 & "," & dt_s.Rows(i).Item("IDArtikla") & ", " & Replace(Cijena, ",", ".") & "," & Replace(saldo, ",", ".") & ",0,0,0," & porez & "," & Replace(PDV_P, ",", ".") & ",0,0," & If(sklad = 0, "0", Replace(MPC, ",", ".")) & " )"
                            myInsert.CommandText = SQL
                            myInsert.ExecuteNonQuery()
                        Else
                            SQL = "INSERT INTO InventuraS  (ID, BrStavke, IDArtikla, KolicinaPrije, KolicinaPoslije, NC, Marza, MarzaIznos, PDVID, PDVStopa, PDVIznos, Ambalaza, MPC) " & _
                                " VALUES (" & IDinvG_2 & "," & i + 1 & "," & dt_s.Rows(i).Item("IDArtikla") & ", " & Replace(Cijena, ",", ".") & "," & Replace(saldo, ",", ".") & "," & Replace(NC, ",", ".") & ",0,0," & porez & "," & Replace(PDV_P, ",", ".") & ",0,0," & If(sklad = 0, "0", Replace(MPC, ",", ".")) & ")"
                            myInsert.CommandText = SQL
                            myInsert.ExecuteNonQuery()
                        End If
                    Next
                    trans.Commit()
                    myInsert.Transaction = Nothing
                    trans = Nothing
                End If

            Catch ex As Exception
                ' Rollback errors are ignored so that the error message is still shown.
                If trans IsNot Nothing Then
                    Try
                        trans.Rollback()
                    Catch
                    End Try
                    myInsert.Transaction = Nothing
                    trans = Nothing
                End If
                poruka_radim(True)
                XtraMessageBox.Show(ml_string(6289, "GREŠKA PRI KREIRANJU ZAVRŠEN INVENTURE ") & vbCrLf & ex.Message, ml_string(6287, "KREIRANJE POČETNOG STANJA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Resetting the ID sends control to the final Else branch, so after this error the
                ' user also sees the "no closing inventory" message.
                IDinvG_2 = 0
            End Try

        End If

        If IDinvG_2 <> 0 Then

            Try
                Dim sklad As Integer
                If VrstaSklad = "U" Then
                    sklad = 0
                Else
                    sklad = 1
                End If

                ' The opening inventory ID uses the current year, the storage digit and ten zeros,
                ' e.g. MT 12, Godina 2024, "U" gives "000122400000000000", which becomes
                ' 122400000000000. It is fixed per location, year and storage type.
                IDinvG = MT.ToString.PadLeft(5, "0") & Mid(Godina, 3, 2).PadLeft(2, "0") & sklad & "0000000000"
                ' The opening header has BrInventure 0, is dated 1 January of Godina and is saved
                ' as closed. These inserts run without a transaction.
                SQL = "SET IDENTITY_INSERT InventuraG ON; INSERT INTO InventuraG " & _
                            "(ID, Godina, MT, BrInventure, VrstaInventure, Datum, Napomena, IznosPrije, IznosPoslije, Zakljuceno, Storno, VrstaSkladista, UserOrg, DatumOrg, ExportZaklj,ExportStorno, Z,UserZaklj,DatumZaklj,RealDatumZaklj) " & _
                            "VALUES (" & IDinvG & "," & Godina & "," & MT & ",0,1,'" & Godina & "-01-01','POČETNO STANJE',0,0,1,0,'" & Replace(VrstaSklad, "'", "''") & "','" & Replace(My.User.Name, "'", "''") & "','" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "',0,0,0,'" & Replace(My.User.Name, "'", "''") & "','" & Godina & "-01-01','" & Godina & "-01-01'); SET IDENTITY_INSERT InventuraG OFF"
                myInsert.CommandText = SQL
                myInsert.ExecuteNonQuery()

                ' Items are copied from the closing inventory, with its counted quantity
                ' (KolicinaPoslije) used as both the before and after quantity of the opening
                ' stock.
                SQL = "INSERT INTO InventuraS  (ID, BrStavke, IDArtikla, KolicinaPrije, KolicinaPoslije, NC, Marza, MarzaIznos, PDVID, PDVStopa, PDVIznos, Ambalaza, MPC) " & _
                                " SELECT " & IDinvG & ", BrStavke, IDArtikla, KolicinaPoslije, KolicinaPoslije, NC, Marza, MarzaIznos, PDVID, PDVStopa, PDVIznos, Ambalaza, MPC " & _
                                " from InventuraS WHERE id=" & IDinvG_2
                myInsert.CommandText = SQL
                myInsert.ExecuteNonQuery()

            Catch ex As Exception
                poruka_radim(True)
                XtraMessageBox.Show(ml_string(6290, "GREŠKA PRI KREIRANJU POČETNOG STANJA !!! ") & vbCrLf & ex.Message, ml_string(6287, "KREIRANJE POČETNOG STANJA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        Else
            poruka_radim(True)
            XtraMessageBox.Show(ml_string(6291, "POČETNO STANJE NIJE KREIRANO JER NEMA ZAVRŠNE INVENTURE ZA PRETHODNU GODINU !!! "), ml_string(6287, "KREIRANJE POČETNOG STANJA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        poruka_radim(True)
        XtraMessageBox.Show(ml_string(6292, "POČETNO STANJE ") & If(VrstaSklad = "U", ml_string(6293, "UGOSTITELJSKIH ARTIKALA"), ml_string(6294, "TRGOVAČKIH ARTIKALA")) _
                            & ml_string(6295, " USPJEŠNO KREIRANO ! "), ml_string(6287, "KREIRANJE POČETNOG STANJA"), MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Adds the 13% rate to PoreziPDV unless a row with Stopa 13 already exists. The new rate gets
    ''' the next ID below 99 and a Kategorija letter that follows on from the previous row.
    ''' </summary>
    Public Sub KreiranjePorezneStope13()
        Dim myInsert As SqlCommand = New SqlCommand("", myConnection)
        Dim ID As Long = 0
        Dim dt_ID As DataTable = Nothing
        Dim dt_PrerSt As DataTable = Nothing
        Dim SQL As String = ""

        Try
            dt_ID = SelectResult("Select Stopa from PoreziPDV where Stopa=13")
            If dt_ID.Rows.Count > 0 Then
                poruka_radim(True)
                XtraMessageBox.Show(ml_string(6296, "POREZNA STOPA 13% VEĆ POSTOJI."), "SmartOffice", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' IDs of 99 and above are excluded, so the new ID is one above the highest ID under
            ' 99, or 1 when there are none.
            dt_ID = SelectResult("Select MAX(ID) as ID from PoreziPDV where ID < 99")
            If IsDBNull(dt_ID.Rows(0).Item("ID")) = True Then
                ID = 1
            Else
                ID = dt_ID.Rows(0).Item("ID") + 1
            End If

            If ID <> 1 Then
                ' The new category is the character after the Kategorija of the row with the
                ' highest ID, e.g. 'D' gives 'E'. When that Kategorija is NULL, ASCII and CHAR
                ' give NULL and ISNULL turns it into 'P'.
                dt_PrerSt = SelectResult("SELECT isnull(CHAR(ASCII(Kategorija) + 1),'P') as NovaKategorija from PoreziPDV where ID=" & dt_ID.Rows(0).Item("ID"))
                SQL = " INSERT INTO PoreziPDV ( " & _
                                       "ID,Stopa,PrerStopa,Naziv,UserOrg,DatumOrg,Kategorija" & _
                                       ")  VALUES ( " & _
                                       ID & "," & _
                                       "13" & "," & _
                                       "11.5044247788" & ",'PDV 13%'" & ",'" & _
                                       Replace(My.User.Name, "'", "''") & "','" & _
                                       Format(DateTime.Now, "yyyy-MM-dd HH:mm:ss") & "','" & _
                                       Replace(dt_PrerSt.Rows(0).Item("NovaKategorija"), "'", "''") & "')"
                myInsert.CommandText = SQL
                myInsert.ExecuteNonQuery()
            Else
                ' With an empty range the first rate gets ID 1 and category "A".
                SQL = " INSERT INTO PoreziPDV ( " & _
                              "ID,Stopa,PrerStopa,Naziv,UserOrg,DatumOrg,Kategorija" & _
                              ")  VALUES ( " & _
                              ID & "," & _
                              "13" & "," & _
                              "11.5044247788" & ",'PDV 13%'" & ",'" & _
                              Replace(My.User.Name, "'", "''") & "','" & _
                              Format(DateTime.Now, "yyyy-MM-dd HH:mm:ss") & "','" & _
                              "A" & "')"
                myInsert.CommandText = SQL
                myInsert.ExecuteNonQuery()
            End If

            XtraMessageBox.Show(ml_string(6297, "USPJEŠNO JE KREIRANA POREZNA STOPA 13%"), "SmartOffice", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(6298, "GREŠKA PRI KREIRANJU POREZNE STOPE 13%") & vbCrLf & vbCrLf & ex.Message, "SmartOffice", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Module
