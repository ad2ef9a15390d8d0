' Copies inventory counts from an Access database into SQL Server. Each InventuraGlava header
' becomes an InventuraG row that keeps its Access ID, and its InventuraStavke items become
' InventuraS rows. The class field rsAccess walks the headers, while one reused SqlCommand on
' myConnection writes every row. For each item, the Access Artikli table supplies the tax index
' and the article code. A progress bar tracks the headers, and the function returns True on
' success or False after showing the error.
Imports System.Data.SqlClient

Partial Public Class frmImportAccess
    Inherits System.Windows.Forms.Form

#Region "Inventura"

    Private Function Inventure() As Boolean
        Dim brBiljesaka As Long
        Dim MyCom As SqlCommand
        Dim i As Long
        Dim rsInventuraS As New ADODB.Recordset
        ' PDVStopa turns the Access Porez index 0–4 into a percentage rate. A Porez outside that
        ' range raises an index error, which ends up in the Catch block.
        Dim PDVStopa(4) As Decimal, PDVStopaM As Integer, Sifra As String
        Dim cp As Decimal
        ' rsAccess2 is opened and closed once per item to look up its article, so it must be
        ' closed before the next item reopens it.
        Dim rsAccess2 As New ADODB.Recordset

        MyCom = New SqlCommand
        MyCom.CommandText = ""
        MyCom.Connection = myConnection
        ' Replaces whatever recordset the shared rsAccess field held before, so the header cursor
        ' always starts fresh here.
        rsAccess = New ADODB.Recordset

        PDVStopa(0) = 0
        PDVStopa(1) = 22
        PDVStopa(2) = 10
        PDVStopa(3) = 23
        PDVStopa(4) = 25

        Try
            ' InventuraS is truncated, but InventuraG is emptied with DELETE and then reseeded.
            ' After the reseed, any later row that gets a generated identity starts again from 1.
            If chkTruncateInv.Checked Then
                MyCom.CommandText = "TRUNCATE TABLE InventuraS"
                MyCom.ExecuteNonQuery()
                MyCom.CommandText = "delete InventuraG "
                MyCom.ExecuteNonQuery()
                MyCom.CommandText = "DBCC CHECKIDENT(InventuraG, RESEED, 0)"
                MyCom.ExecuteNonQuery()
            End If
            brBiljesaka = 0
            ProgressBar13.Value = 0
            ' A static cursor is needed so that RecordCount is known after MoveLast. MoveFirst
            ' then rewinds to the first header. With no headers the count stays 0 and the loop
            ' does not run.
            rsAccess.Open("Select * from InventuraGlava", cnAccess, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
            If Not rsAccess.EOF Then
                rsAccess.MoveLast()
                brBiljesaka = rsAccess.RecordCount
                rsAccess.MoveFirst()
            End If
            Me.ProgressBar13.Maximum = brBiljesaka
            For i = 0 To brBiljesaka - 1
                ' The bar reaches at most count−1 inside the loop. DoEvents keeps the form
                ' repainting during the long copy.
                ProgressBar13.Value = i
                My.Application.DoEvents()
                ' IDENTITY_INSERT is switched on and off around the insert so that the Access ID
                ' is kept. Items are later joined to their header by this same ID. Godina is the
                ' year of Datum, and Datum also fills DatumOrg and DatumZaklj. Access Vrsta 0
                ' becomes VrstaInventure 1, and any other value becomes 0. A null Z is written as
                ' 0. Decimal commas are turned into dots, so 12,5 becomes 12.5.
                MyCom.CommandText = "SET IDENTITY_INSERT InventuraG ON " _
                                            & "INSERT INTO InventuraG(ID,Godina,MT,BrInventure,VrstaInventure,Datum,IznosPrije,IznosPoslije,Zakljuceno,Storno,VrstaSKladista,UserOrg,DatumOrg,UserZaklj,DatumZaklj,Z) VALUES(" _
                                            & rsAccess.Fields("ID").Value & "," _
                                            & Year(rsAccess.Fields("Datum").Value) & "," _
                                            & rsAccess.Fields("Skladiste").Value & "," _
                                            & rsAccess.Fields("Broj").Value & "," _
                                            & IIf(rsAccess.Fields("Vrsta").Value = 0, 1, 0) & ",'" _
                                            & Format(rsAccess.Fields("Datum").Value, "yyyy-MM-dd HH:mm:ss") & "'," _
                                            & Replace(rsAccess.Fields("IznosPrije").Value, ",", ".") & "," _
                                            & Replace(rsAccess.Fields("Iznos").Value, ",", ".") & "," _
                                            & IIf(rsAccess.Fields("Zakljuceno").Value = True, 1, 0) & "," _
                                            & IIf(rsAccess.Fields("Storno").Value = True, 1, 0) & ",@VrstaSKL,'" _
                                            & "Prijenos access','" _
                                            & Format(rsAccess.Fields("Datum").Value, "yyyy-MM-dd HH:mm:ss") & "','" _
                                            & "Prijenos access','" & Format(rsAccess.Fields("Datum").Value, "yyyy-MM-dd HH:mm:ss") & "'," _
                                            & IIf(IsDBNull(rsAccess.Fields("Z").Value), 0, rsAccess.Fields("Z").Value) & ") " _
                                            & "SET IDENTITY_INSERT InventuraG OFF "
                ' The command object is shared by every insert, so its parameters are cleared
                ' before each new @VrstaSKL or @EAN is added. Otherwise a second parameter with
                ' the same name would be added.
                MyCom.Parameters.Clear()
                ' Appending an empty string makes the value passed for @VrstaSKL a string.
                MyCom.Parameters.AddWithValue("@VrstaSKL", rsAccess.Fields("VrstaSKL").Value & "")

                MyCom.ExecuteNonQuery()
                ' Items are filtered by the header's ID and read in BrStavke order, so InventuraS
                ' rows are inserted in item-number order.
                rsInventuraS.Open("Select * from InventuraStavke where id=" & rsAccess.Fields("ID").Value & " order by BrStavke", cnAccess, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
                Do While Not rsInventuraS.EOF
                    ' The header's storage type picks the item layout. "U" writes the entered
                    ' quantity and price columns, and any other type writes retail price and
                    ' margin columns.
                    If rsAccess.Fields("VrstaSKL").Value = "U" Then
                        rsAccess2.Open("Select * from Artikli where Broj=" & rsInventuraS.Fields("BrojArtikla").Value, cnAccess, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
                        Sifra = ""
                        ' When no article is found, tax index 1 (22%) is used, and the code " " is
                        ' trimmed to an empty EAN.
                        If rsAccess2.EOF Then
                            PDVStopaM = 1
                            Sifra = " "
                        Else
                            PDVStopaM = rsAccess2.Fields("Porez").Value
                            Sifra = rsAccess2.Fields("Sifra").Value
                        End If
                        ' UnesenaKolicina repeats Kolicina, UnesenaCijena repeats NC, and UdioJMJ
                        ' is fixed at 1. PDVIznos is NC × rate / 100; for example, NC 80 with
                        ' Porez 3 (23%) gives 18.4.
                        MyCom.CommandText = "INSERT INTO InventuraS " _
                            & "(ID,BrStavke,IDArtikla,KolicinaPrije,KolicinaPoslije,UnesenaKolicina,UnesenaCijena,UdioJMJ," _
                            & "NC,PDVID,PDVStopa,PDVIznos,EAN) " _
                            & "VALUES (" _
                            & rsInventuraS.Fields("ID").Value & "," _
                            & rsInventuraS.Fields("BrStavke").Value & "," _
                            & rsInventuraS.Fields("BrojArtikla").Value & "," _
                            & Replace(rsInventuraS.Fields("KolicinaPrije").Value, ",", ".") & "," _
                            & Replace(rsInventuraS.Fields("Kolicina").Value, ",", ".") & "," _
                            & Replace(rsInventuraS.Fields("Kolicina").Value, ",", ".") & "," _
                            & Replace(rsInventuraS.Fields("NC").Value, ",", ".") & ",1," _
                            & Replace(rsInventuraS.Fields("NC").Value, ",", ".") & "," _
                            & PDVStopaM & "," _
                            & PDVStopa(PDVStopaM) & "," _
                            & Replace(((rsInventuraS.Fields("NC").Value * PDVStopa(PDVStopaM)) / 100), ",", ".") & ",@EAN)"
                        MyCom.Parameters.Clear()
                        MyCom.Parameters.AddWithValue("@EAN", Trim(Sifra))
                        MyCom.ExecuteNonQuery()
                        rsAccess2.Close()
                    Else
                        rsAccess2.Open("Select * from Artikli where Broj=" & rsInventuraS.Fields("BrojArtikla").Value, cnAccess, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
                        Sifra = ""
                        If rsAccess2.EOF Then
                            PDVStopaM = 1
                            Sifra = " "
                        Else
                            PDVStopaM = rsAccess2.Fields("Porez").Value
                            Sifra = rsAccess2.Fields("Sifra").Value
                        End If
                        ' A zero NC gives a margin of 0 instead of dividing by zero.
                        If rsInventuraS.Fields("NC").Value = 0 Then
                            cp = 0
                        Else
                            ' Percentage of VPC over NC, e.g. VPC 120 and NC 100 give 20.
                            ' This goes into the Marza column, and the Access Marza goes into
                            ' MarzaIznos.
                            cp = (((rsInventuraS.Fields("VPC").Value) / (rsInventuraS.Fields("NC").Value)) - 1) * 100
                        End If
                        ' Tax is worked out the same way as in the "U" branch, but here MPC is
                        ' copied and the margin columns are filled.
                        MyCom.CommandText = "INSERT INTO InventuraS " _
                            & "(ID,BrStavke,IDArtikla,KolicinaPrije,KolicinaPoslije,NC,PDVID,PDVStopa,PDVIznos,EAN,MPC,Marza,MarzaIznos) " _
                            & "VALUES (" _
                            & rsInventuraS.Fields("ID").Value & "," _
                            & rsInventuraS.Fields("BrStavke").Value & "," _
                            & rsInventuraS.Fields("BrojArtikla").Value & "," _
                            & Replace(rsInventuraS.Fields("KolicinaPrije").Value, ",", ".") & "," _
                            & Replace(rsInventuraS.Fields("Kolicina").Value, ",", ".") & "," _
                            & Replace(rsInventuraS.Fields("NC").Value, ",", ".") & "," _
                            & PDVStopaM & "," _
                            & PDVStopa(PDVStopaM) & "," _
                            & Replace(((rsInventuraS.Fields("NC").Value * PDVStopa(PDVStopaM)) / 100), ",", ".") & ",@EAN," _
                            & Replace(rsInventuraS.Fields("MPC").Value, ",", ".") & "," _
                            & Replace(cp, ",", ".") & "," _
                            & Replace(rsInventuraS.Fields("Marza").Value, ",", ".") & ")"
                        MyCom.Parameters.Clear()
                        MyCom.Parameters.AddWithValue("@EAN", Trim(Sifra))
                        MyCom.ExecuteNonQuery()
                        rsAccess2.Close()
                    End If
                    ' Advancing the item cursor is the only way this Do loop ends.
                    rsInventuraS.MoveNext()
                Loop
                rsInventuraS.Close()
                ' Advances the header cursor for the next pass of the For loop, which counts
                ' headers using the RecordCount taken earlier.
                rsAccess.MoveNext()
            Next i
            ' Runs once after all headers are copied. It fills the Real* date columns for every
            ' row marked 'Prijenos access', which also includes rows left from earlier runs when
            ' the tables were not truncated.
            MyCom.CommandText = "Update InventuraG set RealDatumZaklj=DatumZaklj, RealDatumStorno=DatumStorno where UserOrg='Prijenos access'"
            MyCom.ExecuteNonQuery()
            ' Sets the bar to full, since the loop stops one short of Maximum.
            ProgressBar13.Value = ProgressBar13.Maximum
            rsAccess.Close()
            Inventure = True
        Catch ex As Exception
            ' Rows already sent to SQL Server before the error stay there, because the commands
            ' run one by one with no transaction around them.
            CMessageBox.Show(ex.Message, "Inventura", MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            ' Each recordset is closed only if it is still open, since the error can happen at any
            ' stage of the copy. rsAccess is then cleared so the form does not keep a half-read
            ' cursor.
            If rsAccess2.State <> ADODB.ObjectStateEnum.adStateClosed Then rsAccess2.Close()
            If rsInventuraS.State <> ADODB.ObjectStateEnum.adStateClosed Then rsInventuraS.Close()
            If rsAccess.State <> ADODB.ObjectStateEnum.adStateClosed Then rsAccess.Close()
            rsAccess = Nothing
            Inventure = False
        End Try
    End Function

#End Region

End Class
