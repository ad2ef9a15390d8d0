' Copies documents from the Access tables RacuniG, RacuniS and RacuniN into SQL Server tables with
' the same names. From each item it derives tax rows in RacuniPorezi, and from each document one
' payment row in RacuniP. Rows carrying a document's ID are removed from all five target tables
' before it is inserted, so running the import again replaces documents rather than duplicating
' them. Each document gets a Z number from MprGlava and a composite IDOrg number built from its
' fields. Only the Z lookup and the article name update catch their own errors; any other
' exception leaves this method.
Imports System.Data.SqlClient
Imports ADODB
Imports SmartOffice.modPosReports
Imports Infragistics.Win.UltraWinGrid

Partial Public Class frmImportAccess
    Inherits Form


#Region "Racuni"

    ''' <summary>
    ''' Returns True once every document is copied. No path returns False, and exceptions outside
    ''' the two inner Try blocks go to the caller.
    ''' </summary>
    Private Function Racuni() As Boolean
        Dim dt, dtPrazno As DataTable
        Dim i, g As Long
        ' Z number of the current document. It is not reset between documents, so a failed lookup
        ' reuses the previous value, or 0 before the first.
        Dim Ekstra As Integer
        ' Sums Kolicina times Cijena over the document's items and becomes the payment amount.
        Dim Ukupno As Decimal
        Dim SQLQuery As String
        Dim c As New SqlCommand("", myConnection)

        rsAccess = New Recordset
        Dim rs As New Recordset
        ' Used as a percentage added to the item's VAT rate whenever PP is non-zero, and written
        ' as the Stopa of the PP tax row.
        Dim nPorezID As Integer = 3
        Dim Porez1 As Integer

        ' When checked, the four child tables are truncated and RacuniS and RacuniG are deleted,
        ' then RacuniG is reseeded to 0 so generated IDs restart from the bottom.
        If chkTruncate.Checked = True Then
            c.CommandText = "TRUNCATE TABLE RacuniN"
            c.ExecuteNonQuery()

            c.CommandText = "TRUNCATE TABLE RacuniP"
            c.ExecuteNonQuery()

            c.CommandText = "TRUNCATE TABLE RacuniPorezi"
            c.ExecuteNonQuery()

            c.CommandText = "TRUNCATE TABLE RacuniMenu"
            c.ExecuteNonQuery()

            c.CommandText = "delete RacuniS"
            c.ExecuteNonQuery()

            c.CommandText = "delete RacuniG "
            c.ExecuteNonQuery()

            c.CommandText = "DBCC CHECKIDENT(RacuniG, RESEED, 0)"
            c.ExecuteNonQuery()
        End If

        i = 0
        ProgressBar14.Value = 0

        ' Reads the Access table through cnAccess; the table with the same name on myConnection is
        ' the target. An empty table leaves i at 0, so the loop does not run.
        rsAccess.Open("Select * from RacuniG ", cnAccess, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockReadOnly)
        If rsAccess.EOF = False Then

            rsAccess.MoveLast()
            i = rsAccess.RecordCount

            rsAccess.MoveFirst()
        End If
        ProgressBar14.Maximum = i

        For g = 0 To i - 1

            ProgressBar14.Value = g
            My.Application.DoEvents()

            'Brisanje zaglavlja maticografije
            c.CommandText = "DELETE FROM RacuniPorezi where ID=" & rsAccess.Fields("ID").Value
            ' Child rows are removed before the header, so a document already present is fully
            ' replaced by the inserts below.
            c.ExecuteNonQuery()

            c.CommandText = "DELETE FROM RacuniP where ID=" & rsAccess.Fields("ID").Value
            c.ExecuteNonQuery()

            c.CommandText = "DELETE FROM RacuniN where ID=" & rsAccess.Fields("ID").Value
            c.ExecuteNonQuery()

            c.CommandText = "DELETE FROM RacuniS where ID=" & rsAccess.Fields("ID").Value
            c.ExecuteNonQuery()

            c.CommandText = "DELETE FROM RacuniG where ID=" & rsAccess.Fields("ID").Value
            c.ExecuteNonQuery()

            Try
                ' Z is one more than the highest Z in MprGlava for the same MT (OrgJed), Kasa
                ' (Skladiste) and year, e.g. a maximum of 41 gives 42. With no matching rows MAX
                ' returns NULL and Z starts at 1.
                dtPrazno = SelectResultThread("SELECT MAX(Z) AS Max FROM MprGlava " & _
                        "WHERE MT = " & (0 + rsAccess.Fields("OrgJed").Value) & _
                        " AND Kasa = " & (0 + rsAccess.Fields("Skladiste").Value) & _
                        " and godina=" & Year(CDate(rsAccess.Fields("Datum").Value)))
                If IsDBNull(dtPrazno.Rows(0).Item("Max")) Then
                    Ekstra = 1
                Else
                    Ekstra = dtPrazno.Rows(0).Item("Max") + 1
                End If

            Catch ex As Exception
                ' The message is shown and the import continues with the earlier Ekstra value.
                CMessageBox.Show(ml_string(3804, "GREŠKA PRI TRAŽENJU ZADNJEG Z!") & vbCrLf & ex.Message, ml_string(3940, "Import racunig"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try


            ' IDOrg joins five zero-padded parts: the last three digits of OrgJed, the third and
            ' fourth digits of the year, the last three of Skladiste, Ekstra padded to three, and
            ' the last seven of Broj. E.g. OrgJed 5, Skladiste 12, Ekstra 42 and Broj 1234 give
            ' 005, 012, 042 and 0001234 around the year digits, 18 digits in all. PadLeft never
            ' shortens, so an Ekstra over 999 adds a digit, and CLng drops the leading zeros.
            Dim ar = New String(4) {}
            ar(0) = Microsoft.VisualBasic.Right(CStr(rsAccess.Fields("OrgJed").Value), 3).ToString.PadLeft(3, "0"c)
            ar(1) = Mid(CStr(Year(CDate(rsAccess.Fields("Datum").Value))), 3, 2).ToString.PadLeft(2, "0"c)
            ar(2) = Microsoft.VisualBasic.Right(CStr(rsAccess.Fields("Skladiste").Value), 3).ToString.PadLeft(3, "0"c)
            ar(3) = Ekstra.ToString().PadLeft(3, "0"c)
            ar(4) = Microsoft.VisualBasic.Right(CStr(rsAccess.Fields("Broj").Value), 7).ToString.PadLeft(7, "0"c)

            Dim Z As Long = CLng(String.Concat(ar))

            ' Keeps the Access ID through IDENTITY_INSERT. Z gets Ekstra, IDOrg gets the composite
            ' number, and Sat gets only the time of Datum. A null BrojR1, Stol or ZBO becomes 0.
            ' SifKart goes in as a parameter, with DBNull becoming an empty string.
            SQLQuery = "SET IDENTITY_INSERT RacuniG ON ; INSERT INTO RacuniG(ID,Godina,MT,Kasa,Z,BrRacuna,Datum,Sat,DatumRacuna,Operater,Kupac,BrojR1,Popust,Stol,VrstaReprez,Loyalty,ZBO,IDOrg) " & _
               "VALUES(" & rsAccess.Fields("ID").Value & _
               "," & Year(CDate(rsAccess.Fields("Datum").Value)) & _
               "," & rsAccess.Fields("OrgJed").Value & _
               "," & rsAccess.Fields("Skladiste").Value & _
               "," & Ekstra & _
               "," & rsAccess.Fields("Broj").Value & _
               ",'" & Format(rsAccess.Fields("Datum").Value, "yyyy-MM-dd HH:mm:ss") & _
               "','" & Format(rsAccess.Fields("Datum").Value, "HH:mm:ss") & _
               "','" & Format(rsAccess.Fields("DatumRn").Value, "yyyy-MM-dd HH:mm:ss") & _
               "'," & rsAccess.Fields("Prodavac").Value & _
               "," & rsAccess.Fields("Kupac").Value & _
               "," & IIf(IsDBNull(rsAccess.Fields("BrojR1").Value), 0, rsAccess.Fields("BrojR1").Value) & _
               "," & Replace(rsAccess.Fields("Popust").Value, ",", ".") & _
               "," & IIf(IsDBNull(rsAccess.Fields("Stol").Value), 0, rsAccess.Fields("Stol").Value) & _
               "," & rsAccess.Fields("VrstaRep").Value & _
               ",@SifKart" & _
               "," & IIf(IsDBNull(rsAccess.Fields("ZBO").Value), 0, rsAccess.Fields("ZBO").Value) & _
               "," & Z & _
               ") ; " & _
               "SET IDENTITY_INSERT RacuniG OFF"

            c.CommandText = SQLQuery
            c.Parameters.Clear()
            c.Parameters.AddWithValue("@SifKart", "" & rsAccess.Fields("SifKart").Value)
            c.ExecuteNonQuery()
            ' Cleared so the item inserts, which use no parameters, do not carry @SifKart.
            c.Parameters.Clear()
            'Unos stavki u maticografiju
            Ukupno = 0
            ' Items are read in BrStavke order. rs is reused for the ingredients, so it must be
            ' closed in between.
            rs.Open("Select * from RacuniS where ID=" & rsAccess.Fields("ID").Value & " order by BrStavke", cnAccess, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockReadOnly)
            Do While rs.EOF = False
                Ukupno = Ukupno + (rs.Fields("Kolicina").Value * rs.Fields("Cijena").Value)

                ' Iznos is Kolicina times Cijena, e.g. 2 * 3.5 = 7, turned into text in the
                ' current culture and then given a dot. A null Ambalaza becomes 0.
                c.CommandText = "INSERT INTO RacuniS(ID,BrStavke,IDArtikla,Vrsta,Kolicina,NC,MPC,Popust,Ambalaza,Iznos) " & _
                      "VALUES(" & rs.Fields("ID").Value & _
                      "," & rs.Fields("BrStavke").Value & _
                      "," & rs.Fields("BrojArtikla").Value & _
                      "," & rs.Fields("Vrsta").Value & _
                      "," & Replace(rs.Fields("Kolicina").Value, ",", ".") & _
                      "," & Replace(rs.Fields("NC").Value, ",", ".") & _
                      "," & Replace(rs.Fields("Cijena").Value, ",", ".") & _
                      "," & Replace(rs.Fields("PopustPosto").Value, ",", ".") & _
                      "," & Replace(IIf(IsDBNull(rs.Fields("Ambalaza").Value), 0, rs.Fields("Ambalaza").Value), ",", ".") & _
                      "," & Replace(rs.Fields("Kolicina").Value * rs.Fields("Cijena").Value, ",", ".") & _
                      ")"
                c.ExecuteNonQuery()


                'naziv artikla
                dt = SelectResult("Select Naziv from Artikli where ID=" & rs.Fields("BrojArtikla").Value, Nothing, True)
                ' An empty result or any error in the name update is swallowed, which leaves
                ' NazivArtikla unset for that item.
                Try
                    c.CommandText = "Update RacuniS set NazivArtikla=@NazivArtikla " & _
                                                    "WHERE ID=" & rs.Fields("ID").Value & _
                                                    " and BrStavke=" & rs.Fields("BrStavke").Value
                    c.Parameters.Clear()
                    c.Parameters.AddWithValue("@NazivArtikla", "" & dt.Rows(0)("Naziv"))
                    c.ExecuteNonQuery()
                    c.Parameters.Clear()
                Catch ex As Exception

                End Try

                'Porez1
                If rs.Fields("PDV").Value = 1 Then
                    ' PDV codes 1 to 4 map to the same rates as in the other imports of this form;
                    ' any other code gives 0.
                    Porez1 = 22
                ElseIf rs.Fields("PDV").Value = 2 Then
                    Porez1 = 10
                ElseIf rs.Fields("PDV").Value = 3 Then
                    Porez1 = 23
                ElseIf rs.Fields("PDV").Value = 4 Then
                    Porez1 = 25
                Else
                    Porez1 = 0
                End If

                ' With T = Porez1, plus nPorezID when PP is non-zero, Osnovica is the gross amount
                ' / (1 + T / 100) and the VAT share is amount * Porez1 / (100 + T). E.g. a gross
                ' of 25 with Porez1 25 and PP 0 gives base 20 and tax 5. With PP non-zero, T is
                ' 28, the base is 19.53125 and the tax 4.8828125. T = 0 takes the Else branch, so
                ' no division by zero occurs.
                If Porez1 + IIf(rs.Fields("PP").Value = 0, 0, nPorezID) <> 0 Then
                    c.CommandText = "INSERT INTO RacuniPorezi (ID,BrStavke,VrstaPoreza,PorezID,Osnovica,Stopa,IznosPoreza) " & _
                                    "VALUES (" & rsAccess.Fields("ID").Value & _
                                    "," & rs.Fields("BrStavke").Value & _
                                    ",0" & _
                                    "," & rs.Fields("PDV").Value & _
                                    "," & Replace(rs.Fields("Kolicina").Value * rs.Fields("Cijena").Value / (1 + (Porez1 + IIf(rs.Fields("PP").Value = 0, 0, nPorezID)) / 100), ",", ".") & _
                                    "," & Porez1 & _
                                    "," & Replace(rs.Fields("Kolicina").Value * rs.Fields("Cijena").Value * ((Porez1 + IIf(rs.Fields("PP").Value = 0, 0, nPorezID)) / (100 + Porez1 + IIf(rs.Fields("PP").Value = 0, 0, nPorezID)) / (Porez1 + IIf(rs.Fields("PP").Value = 0, 0, nPorezID)) * Porez1), ",", ".") & _
                                    ")"
                    c.ExecuteNonQuery()
                Else
                    '-0,00
                    c.CommandText = "INSERT INTO RacuniPorezi (ID,BrStavke,VrstaPoreza,PorezID,Osnovica,Stopa,IznosPoreza) " & _
                                    "VALUES (" & rsAccess.Fields("ID").Value & _
                                    "," & rs.Fields("BrStavke").Value & _
                                    ",0" & _
                                    "," & rs.Fields("PDV").Value & _
                                    "," & Replace(rs.Fields("Kolicina").Value * rs.Fields("Cijena").Value / (1 + (Porez1 + IIf(rs.Fields("PP").Value = 0, 0, nPorezID)) / 100), ",", ".") & _
                                    "," & Porez1 & ",0)"
                    ' Every item therefore gets a VrstaPoreza 0 row, here with the full amount as
                    ' base and zero tax.
                    c.ExecuteNonQuery()
                End If

                ' A second row, VrstaPoreza 1, records the PP tax: PorezID is the PP value, Stopa
                ' is nPorezID, and the amount is gross * nPorezID / (100 + Porez1 + nPorezID),
                ' e.g. 25 * 3 / 128 = 0.5859375.
                If rs.Fields("PP").Value <> 0 Then
                    c.CommandText = "INSERT INTO RacuniPorezi (ID,BrStavke,VrstaPoreza,PorezID,Osnovica,Stopa,IznosPoreza) " & _
                                   "VALUES (" & rsAccess.Fields("ID").Value & _
                                   "," & rs.Fields("BrStavke").Value & _
                                   ",1" & _
                                   "," & rs.Fields("PP").Value & _
                                   "," & Replace(rs.Fields("Kolicina").Value * rs.Fields("Cijena").Value / (1 + (Porez1 + nPorezID) / 100), ",", ".") & _
                                   "," & nPorezID & _
                                   "," & Replace(rs.Fields("Kolicina").Value * rs.Fields("Cijena").Value * ((Porez1 + nPorezID) / (100 + Porez1 + nPorezID) / (Porez1 + nPorezID) * nPorezID), ",", ".") & _
                                   ")"
                    c.ExecuteNonQuery()
                End If

                rs.MoveNext()
            Loop
            rs.Close()

            'Racuni placanje
            c.CommandText = "INSERT INTO RacuniP (ID,IDPlacanja,Iznos,Datum) VALUES (" & rsAccess.Fields("ID").Value & _
                            "," & rsAccess.Fields("Placanje").Value & _
                            "," & Replace(CStr(Ukupno), ",", ".") & _
                            ",'" & Format(rsAccess.Fields("Datum").Value, "yyyy-MM-dd HH:mm:ss") & _
                            "')"
            ' One payment row per document, with IDPlacanja from Placanje, Iznos from the item
            ' total Ukupno and the header's Datum; e.g. items of 7 and 4 give 11.
            c.ExecuteNonQuery()


            'Sastojci
            rs.Open("Select * from RacuniN where IDRn=" & rsAccess.Fields("ID").Value & " order by BrSt", cnAccess, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockReadOnly)
            ' Ingredient rows are matched by IDRn and written under the target names ID, BrStavke,
            ' Kolicina, IDArtikla, IDSastojka and Normativ.
            Do While rs.EOF = False
                c.CommandText = "INSERT INTO RacuniN(ID,BrStavke,Kolicina,IDArtikla,IDSastojka,Normativ,NC) " & _
                                   "VALUES(" & rs.Fields("IDRn").Value & _
                                   "," & rs.Fields("BrSt").Value & _
                                   "," & Replace(rs.Fields("Kol").Value, ",", ".") & _
                                   "," & rs.Fields("BrojArt").Value & _
                                   "," & rs.Fields("BrSast").Value & _
                                   "," & Replace(rs.Fields("Norm").Value, ",", ".") & _
                                   "," & Replace(rs.Fields("NC").Value, ",", ".") & _
                                   ")"

                c.ExecuteNonQuery()
                rs.MoveNext()
            Loop
            rs.Close()

            rsAccess.MoveNext()
        Next g
        ProgressBar14.Value = ProgressBar14.Maximum

        rsAccess.Close()

        Return True
    End Function

#End Region

End Class
