' Copies retail receipts from the Access MprGlava table into SQL Server, together with each
' receipt's items, tax rows, a single payment row and norm rows. Each receipt gets a composed
' numeric ID, and all its old rows under that ID are deleted before it is inserted again, so
' re-running the import replaces receipts rather than duplicating them. One SqlCommand is reused
' for every statement, and one ADODB recordset is reopened in turn for items and then for norms.
Imports System.Data.SqlClient

Partial Public Class frmImportAccess
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs TablicaZ first, then walks every Access header. It returns True when no exception
    ''' occurs; there is no Catch, so errors reach the caller after Finally closes the recordsets.
    ''' </summary>
    Private Function RacuniMPR() As Boolean
        TablicaZ()

        Dim cmdSql As New SqlCommand("", myConnection)
        rsAccess = New ADODB.Recordset
        Dim brojac As Long
        Dim IznosF As Decimal
        Dim stopa As Integer
        ' This is the extra rate added on top of the VAT rate for items whose PP is non-zero.
        Dim dPopust As Integer = 3
        Dim RecPP As New ADODB.Recordset

        If chkTruncate.Checked = True Then  'Truncate tables
            cmdSql.CommandText = "TRUNCATE TABLE MprNorm"
            cmdSql.ExecuteNonQuery()
            cmdSql.CommandText = "TRUNCATE TABLE MprPlacanja"
            cmdSql.ExecuteNonQuery()
            cmdSql.CommandText = "TRUNCATE TABLE MprPorezi"
            cmdSql.ExecuteNonQuery()
            cmdSql.CommandText = "TRUNCATE TABLE MprMenu"
            cmdSql.ExecuteNonQuery()
            ' MprStavke and MPRGlava are cleared with DELETE rather than TRUNCATE, so the identity
            ' of MPRGlava is reseeded to 0 afterwards.
            cmdSql.CommandText = "delete MprStavke"
            cmdSql.ExecuteNonQuery()
            cmdSql.CommandText = "delete MPRGlava "
            cmdSql.ExecuteNonQuery()
            cmdSql.CommandText = "DBCC CHECKIDENT(MPRGlava, RESEED, 0)"
            cmdSql.ExecuteNonQuery()
        End If

        Dim RecCount As Long = 0
        Me.ProgressBar14.Value = 0

        rsAccess.Open("Select * from MprGlava ", cnAccess, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
        Try

        ' MoveLast fills the static cursor so that RecordCount is the full count. An empty table
        ' leaves the count at 0, and the loop then runs zero times.
        If rsAccess.EOF = 0 Then
            rsAccess.MoveLast()
            RecCount = rsAccess.RecordCount
            rsAccess.MoveFirst()
        End If
        Me.ProgressBar14.Maximum = RecCount
        For brojac = 0 To RecCount - 1
            Me.ProgressBar14.Value = brojac
            My.Application.DoEvents()

            Dim DosjeRac(4) As String

            ' Each part keeps its last characters and is left-padded with zeros. For example,
            ' OrgJed 5, year 2019, Skladiste 12, Z 4 and Broj 321 give "005", "19", "012", "004"
            ' and "0000321", which concatenate to ID 5190120040000321. That is at most 18 digits,
            ' which fits in a Long.
            DosjeRac(0) = Strings.Right(rsAccess.Fields("OrgJed").Value, 3).ToString.PadLeft(3, "0")
            DosjeRac(1) = Mid(Year(rsAccess.Fields("Datum").Value), 3, 2).ToString.PadLeft(2, "0")
            DosjeRac(2) = Strings.Right(rsAccess.Fields("Skladiste").Value, 3).ToString.PadLeft(3, "0")
            DosjeRac(3) = Strings.Right(rsAccess.Fields("Z").Value, 3).ToString.PadLeft(3, "0")
            DosjeRac(4) = Strings.Right(rsAccess.Fields("Broj").Value, 7).ToString.PadLeft(7, "0")

            Dim ID As Long

            ID = CLng(String.Concat(DosjeRac))

            ' Child rows are deleted before the header, using the same composed ID.
            cmdSql.CommandText = "DELETE FROM MPRPorezi where ID=" & ID
            cmdSql.ExecuteNonQuery()
            cmdSql.CommandText = "DELETE FROM MPRPlacanja where ID=" & ID
            cmdSql.ExecuteNonQuery()
            cmdSql.CommandText = "DELETE FROM MPRNorm where ID=" & ID
            cmdSql.ExecuteNonQuery()
            cmdSql.CommandText = "DELETE FROM MPRStavke where ID=" & ID
            cmdSql.ExecuteNonQuery()
            cmdSql.CommandText = "DELETE FROM MPRGlava where ID=" & ID
            cmdSql.ExecuteNonQuery()

            ' IDENTITY_INSERT lets the composed ID be stored in the identity column. Null BrojR1,
            ' Stol and ZBO values become 0. Replace swaps decimal commas for dots so that
            ' culture-formatted numbers form valid SQL literals.
            cmdSql.CommandText = "SET IDENTITY_INSERT MprGlava ON ; INSERT INTO MprGlava(ID,Godina,MT,Kasa,Z,BrRacuna,Datum,Sat,DatumRacuna,Operater,Kupac,BrojR1,Popust,Stol,VrstaReprez,Loyalty,ZBO) VALUES(" & ID & "," & Year(rsAccess.Fields("Datum").Value) & "," & rsAccess.Fields("OrgJed").Value & "," & rsAccess.Fields("Skladiste").Value & "," & rsAccess.Fields("Z").Value & "," & rsAccess.Fields("Broj").Value & ",'" & Format(rsAccess.Fields("Datum").Value, "yyyy-MM-dd HH:mm:ss") & "','" & Format(rsAccess.Fields("Datum").Value, "HH:mm:ss") & "','" & Format(rsAccess.Fields("DatumRn").Value, "yyyy-MM-dd HH:mm:ss") & "'," & rsAccess.Fields("Prodavac").Value & "," & rsAccess.Fields("Kupac").Value & "," & IIf(IsDBNull(rsAccess.Fields("BrojR1").Value), 0, rsAccess.Fields("BrojR1").Value) & "," & Replace(rsAccess.Fields("Popust").Value, ",", ".") & "," & IIf(IsDBNull(rsAccess.Fields("Stol").Value), 0, rsAccess.Fields("Stol").Value) & "," & rsAccess.Fields("VrstaRep").Value & ",@SifKart," & IIf(IsDBNull(rsAccess.Fields("ZBO").Value), 0, rsAccess.Fields("ZBO").Value) & ") ; " & "SET IDENTITY_INSERT MprGlava OFF"
            cmdSql.Parameters.Clear()
            ' Concatenating with "" turns a null SifKart into an empty string.
            cmdSql.Parameters.AddWithValue("@SifKart", CStr(rsAccess.Fields("SifKart").Value & ""))
            cmdSql.ExecuteNonQuery()
            cmdSql.Parameters.Clear()

            ' IznosF totals Kolicina times Cijena over this receipt's items and becomes the
            ' payment amount.
            IznosF = 0

            ' Items are selected by the Access header ID, not by the composed ID.
            RecPP.Open("Select * from MprStavke where ID=" & rsAccess.Fields("ID").Value & " order by BrStavke", cnAccess, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)

            While Not RecPP.EOF()

                IznosF += RecPP.Fields("Kolicina").Value * RecPP.Fields("Cijena").Value

                cmdSql.CommandText = "INSERT INTO MprStavke(ID,BrStavke,IDArtikla,Vrsta,Kolicina,NC,MPC,Popust,Ambalaza,Iznos) " & "VALUES(" & ID & "," & RecPP.Fields("BrStavke").Value & "," & RecPP.Fields("BrojArtikla").Value & "," & RecPP.Fields("Vrsta").Value & "," & Replace(RecPP.Fields("Kolicina").Value, ",", ".") & "," & Replace(RecPP.Fields("NC").Value, ",", ".") & "," & Replace(RecPP.Fields("Cijena").Value, ",", ".") & "," & Replace(RecPP.Fields("PopustPosto").Value, ",", ".") & "," & Replace(IIf(IsDBNull(RecPP.Fields("Ambalaza").Value), 0, RecPP.Fields("Ambalaza").Value), ",", ".") & "," & Replace(RecPP.Fields("Kolicina").Value * RecPP.Fields("Cijena").Value, ",", ".") & ")"
                cmdSql.ExecuteNonQuery()

                ' An article missing from Artikli leaves Rows empty, so Rows(0) throws. The empty
                ' Catch then leaves NazivArtikla unset, and the import continues.
                Dim rsNaziv As DataTable = SelectResult("Select Naziv from Artikli where ID=" & RecPP.Fields("BrojArtikla").Value, Nothing, True)
                Try
                    cmdSql.CommandText = "Update MprStavke set NazivArtikla=@Naziv " & "WHERE ID=" & ID & " and BrStavke=" & RecPP.Fields("BrStavke").Value
                    cmdSql.Parameters.Clear()
                    cmdSql.Parameters.AddWithValue("@Naziv", rsNaziv.Rows(0)("Naziv").ToString())
                    cmdSql.ExecuteNonQuery()
                    cmdSql.Parameters.Clear()
                Catch ex As Exception
                End Try


                ' PDV codes 1 to 4 map to rates 22, 10, 23 and 25; any other code maps to 0.
                If RecPP.Fields("PDV").Value = 1 Then
                    stopa = 22
                ElseIf RecPP.Fields("PDV").Value = 2 Then
                    stopa = 10
                ElseIf RecPP.Fields("PDV").Value = 3 Then
                    stopa = 23
                ElseIf RecPP.Fields("PDV").Value = 4 Then
                    stopa = 25
                Else
                    stopa = 0
                End If

                ' The gross amount is split by the combined rate. For example, amount 126 with
                ' stopa 23 and a non-zero PP gives a total rate of 26, so Osnovica is 126 / 1.26 =
                ' 100, the VAT is 126 * 23 / 126 = 23, and the PP row below gets 3.
                If stopa + IIf(RecPP.Fields("PP").Value = 0, 0, dPopust) <> 0 Then
                    cmdSql.CommandText = "INSERT INTO MprPorezi (ID,BrStavke,VrstaPoreza,PorezID,Osnovica,Stopa,IznosPoreza)" & " VALUES (" & ID & "," & RecPP.Fields("BrStavke").Value & ",0," & RecPP.Fields("PDV").Value & "," & Replace((RecPP.Fields("Kolicina").Value * RecPP.Fields("Cijena").Value) / (1 + (stopa + IIf(RecPP.Fields("PP").Value = 0, 0, dPopust)) / 100), ",", ".") & "," & stopa & "," & Replace(RecPP.Fields("Kolicina").Value * RecPP.Fields("Cijena").Value * ((stopa + IIf(RecPP.Fields("PP").Value = 0, 0, dPopust)) / (100 + stopa + IIf(RecPP.Fields("PP").Value = 0, 0, dPopust)) / (stopa + IIf(RecPP.Fields("PP").Value = 0, 0, dPopust)) * stopa), ",", ".") & ")"
                    cmdSql.ExecuteNonQuery()
                Else
                    ' With a combined rate of 0, Osnovica equals the amount and the tax is 0,
                    ' which avoids dividing by the zero rate.
                    cmdSql.CommandText = "INSERT INTO MprPorezi (ID,BrStavke,VrstaPoreza,PorezID,Osnovica,Stopa,IznosPoreza)" & " VALUES (" & ID & "," & RecPP.Fields("BrStavke").Value & ",0," & RecPP.Fields("PDV").Value & "," & Replace(((RecPP.Fields("Kolicina").Value * RecPP.Fields("Cijena").Value) / (1 + (stopa + IIf(RecPP.Fields("PP").Value = 0, 0, dPopust)) / 100)), ",", ".") & "," & stopa & ",0)"
                    cmdSql.ExecuteNonQuery()
                End If

                ' The second tax row uses VrstaPoreza 1 and the fixed dPopust rate.
                If RecPP.Fields("PP").Value <> 0 Then
                    cmdSql.CommandText = "INSERT INTO MprPorezi (ID,BrStavke,VrstaPoreza,PorezID,Osnovica,Stopa,IznosPoreza)" & " VALUES (" & ID & "," & RecPP.Fields("BrStavke").Value & ",1," & RecPP.Fields("PP").Value & "," & Replace((RecPP.Fields("Kolicina").Value * RecPP.Fields("Cijena").Value) / (1 + (stopa + dPopust) / 100), ",", ".") & "," & dPopust & "," & Replace(RecPP.Fields("Kolicina").Value * RecPP.Fields("Cijena").Value * ((stopa + dPopust) / (100 + stopa + dPopust) / (stopa + dPopust) * dPopust), ",", ".") & ")"
                    cmdSql.ExecuteNonQuery()
                End If

                RecPP.MoveNext()
            End While
            ' RecPP must be closed here before it is reopened for the norms.
            RecPP.Close()

            ' Only one payment row is written per receipt, with the header's Placanje type and the
            ' summed item amount.
            cmdSql.CommandText = "INSERT INTO MprPlacanja (ID,IDPlacanja,Iznos,Datum) " & "VALUES (" & ID & "," & rsAccess.Fields("Placanje").Value & "," & Replace(IznosF, ",", ".") & ",'" & Format(rsAccess.Fields("Datum").Value, "yyyy-MM-dd HH:mm:ss") & "')"
            cmdSql.ExecuteNonQuery()

            ' Norm rows are linked by IDRn to the Access header ID and are read in BrSt order.
            RecPP.Open("Select * from MprNorm where IDRn=" & rsAccess.Fields("ID").Value & " order by BrSt", cnAccess, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)

            While Not RecPP.EOF()

                cmdSql.CommandText = "INSERT INTO MprNorm(ID,BrStavke,Kolicina,IDArtikla,IDSastojka,Normativ,NC) " & "VALUES(" & ID & "," & RecPP.Fields("BrSt").Value & "," & Replace(RecPP.Fields("Kol").Value, ",", ".") & "," & RecPP.Fields("BrojArt").Value & "," & RecPP.Fields("BrSast").Value & "," & Replace(RecPP.Fields("Norm").Value, ",", ".") & "," & Replace(RecPP.Fields("NC").Value, ",", ".") & ")"
                cmdSql.ExecuteNonQuery()

                RecPP.MoveNext()
            End While
            RecPP.Close()

            rsAccess.MoveNext()

        Next

        ' The loop stops at count minus 1, so the bar is set to full here.
        Me.ProgressBar14.Value = Me.ProgressBar14.Maximum

        rsAccess.Close()
        Finally
            ' On the normal path both recordsets are already closed. These checks close whatever
            ' an exception left open.
            If RecPP.State <> ADODB.ObjectStateEnum.adStateClosed Then RecPP.Close()
            If rsAccess.State <> ADODB.ObjectStateEnum.adStateClosed Then rsAccess.Close()
        End Try

        Return True
    End Function

End Class
