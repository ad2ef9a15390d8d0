' Rebuilds the central article tables from the Access Artikli table, keeping each source Broj as
' the article ID. It empties the article, EAN, supplier and extra-data tables, then walks the
' source rows in Broj order and inserts one Artikli row per source row, with its codes in EAN.
' When CheckBox1 is ticked, it also empties the calculation tables and writes one calculation
' header plus one item per article, carrying the price and packaging. It shares rsAccess,
' myConnection and cnAccess with the rest of the form. On error it shows the message and returns
' False, with the tables left truncated and partly filled.
Partial Public Class frmImportAccess
    Inherits System.Windows.Forms.Form

    Private Function Artikli() As Boolean
        Dim CmdUpdate As New SqlClient.SqlCommand("", myConnection)
        Dim LastID As Integer

        rsAccess = New ADODB.Recordset
        Dim OdjelID As Integer = 0
        Dim OmanID As Long = 0

        Try

            ' All four tables are emptied with separate statements before any row is copied. A
            ' failure later leaves them truncated, holding only the rows inserted so far.
            CmdUpdate.CommandText = "TRUNCATE TABLE ARTIKLI_DODATNO"
            CmdUpdate.ExecuteNonQuery()

            CmdUpdate.CommandText = "TRUNCATE TABLE ARTIKLI_DOBAVLJACI"
            CmdUpdate.ExecuteNonQuery()

            CmdUpdate.CommandText = "TRUNCATE TABLE EAN"
            CmdUpdate.ExecuteNonQuery()

            CmdUpdate.CommandText = "TRUNCATE TABLE ARTIKLI"
            CmdUpdate.ExecuteNonQuery()

            If CheckBox1.Checked = True Then
                CmdUpdate.CommandText = "TRUNCATE TABLE KalkulacijeS"
                CmdUpdate.ExecuteNonQuery()

                ' KalkulacijeG is cleared with DELETE, which keeps the identity counter. The
                ' reseed that follows restarts it from 0, so the single header written in the loop
                ' gets the first identity value again.
                CmdUpdate.CommandText = "delete KalkulacijeG "
                CmdUpdate.ExecuteNonQuery()

                CmdUpdate.CommandText = "DBCC CHECKIDENT(KalkulacijeG, RESEED, 0)"
                CmdUpdate.ExecuteNonQuery()
            End If

            Dim brojRedaka As Long = 0
            Dim BROJAC As Long
            Dim stvrNaziv As String
            Dim stNazivKasa As String

            ProgressBar2.Value = 0

            ' The static cursor lets MoveLast give an exact RecordCount for the progress bar.
            ' MoveFirst then returns to the start before copying.
            rsAccess.Open("Select * from Artikli order by Broj", cnAccess, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
            If rsAccess.EOF = False Then
                rsAccess.MoveLast()
                brojRedaka = rsAccess.RecordCount
                rsAccess.MoveFirst()
            End If

            ProgressBar2.Maximum = brojRedaka
            Dim nTemp As Long


            ' With no source rows the bound is -1 and the loop never runs, so no calculation
            ' header is created either.
            For BROJAC = 0 To brojRedaka - 1
                ProgressBar2.Value = BROJAC
                My.Application.DoEvents()

                ' Apostrophes are stripped from Naziv and NazivKasa. Opis, StraniNaziv and
                ' OpisJela instead have them doubled, so those texts keep their apostrophes.
                stvrNaziv = Replace("" & rsAccess.Fields("Naziv").Value, "'", "")
                stNazivKasa = Replace("" & rsAccess.Fields("NazivKasa").Value, "'", "")

                ' Vrsta 2 maps to 120 and every other Vrsta to 121. The value ends up in
                ' IDOdjelVanjski, the last column of the insert.
                If rsAccess.Fields("Vrsta").Value = 2 Then
                    nTemp = 120 'poluProizvod
                Else
                    nTemp = 121
                End If

                ' A null PP or Oman_ID becomes 0. PP also sets PPDa, which is 1 only when OdjelID
                ' is nonzero.
                If IsDBNull(rsAccess.Fields("PP").Value) = True Then
                    OdjelID = 0
                Else
                    OdjelID = rsAccess.Fields("PP").Value
                End If

                If IsDBNull(rsAccess.Fields("Oman_ID").Value) = True Then
                    OmanID = 0
                Else
                    OmanID = rsAccess.Fields("Oman_ID").Value
                End If

                ' The insert is built by concatenation, with IDENTITY_INSERT switched on and off
                ' in the same batch so that Broj is accepted as ID. Sifra is stored empty here
                ' because the source Sifra goes to EAN instead. Decimal commas in Ambalaza and
                ' Kalo become dots, for example "1,5" gives 1.5, and a blank Kalo gives 0.
                ' IDArtiklaVanjski is Broj plus 100000, so Broj 57 gives 100057.
                CmdUpdate.CommandText = "SET IDENTITY_INSERT Artikli ON " & _
                                            "INSERT INTO Artikli (ID,Sifra,Naziv,NazivKasa,Slika,Odjel," & _
                                            "Porez,PPDa,PP,Vrsta,Promjena,Opis,Printer,Opcija1,Opcija2,Opcija3" & _
                                            ",Opcija4,Opcija5,Aktivan,Ambalaza,Iden1,Iden2,Iden3,Iden4" & _
                                            ",Iden5,Orderman,Oman_ID,Kalo,Hrana,StraniNaziv,OpisJela" & _
                                            ",UserOrg,DatumOrg,IDArtiklaVanjski,Uskladjenje,RokUpotrebe,JMJ,IDOdjelVanjski) " & _
                                            "VALUES(" & rsAccess.Fields("Broj").Value & ",'" & "" & "','" & "" _
                                            & stvrNaziv & "','" & "" & stNazivKasa & "'," _
                                            & "0," & 0 + rsAccess.Fields("Odjel").Value & "," & 0 + rsAccess.Fields("Porez").Value & "," & IIf(0 + OdjelID = 0, 0, 1) & "," & 0 + OdjelID _
                                            & "," & rsAccess.Fields("Vrsta").Value & ",0,'" & "" & Replace("" & rsAccess.Fields("Opis").Value, "'", "''") _
                                            & "'," & rsAccess.Fields("Printer").Value & "," & rsAccess.Fields("Temp").Value & "," & rsAccess.Fields("Prilog").Value & "," & rsAccess.Fields("Priprema").Value & ",0,0," & _
                                             IIf(rsAccess.Fields("Aktivan").Value = True, 1, 0) & "," & _
                                             Replace(rsAccess.Fields("Ambalaza").Value, ",", ".") & "," & _
                                             rsAccess.Fields("Iden1").Value & "," & _
                                             rsAccess.Fields("Iden2").Value & "," & _
                                             rsAccess.Fields("Iden3").Value & "," & _
                                             rsAccess.Fields("Iden4").Value & "," & _
                                             rsAccess.Fields("Iden5").Value & "," & _
                                             IIf(rsAccess.Fields("Orderman").Value = True, 1, 0) & "," & OmanID & "," & _
                                             IIf(Trim("" & rsAccess.Fields("Kalo").Value) = "", "0", Replace(Trim("" & rsAccess.Fields("Kalo").Value), ",", ".")) & "," & _
                                             IIf(rsAccess.Fields("Hrana").Value = True, 1, 0) & ",'" & "" & Replace("" & rsAccess.Fields("StraniNaziv").Value, "'", "''") _
                                             & "','" & "" & Replace("" & rsAccess.Fields("OpisJela").Value, "'", "''") & "','" & "Prijenos access" & "','" & Format(Date.Now.Date, "yyyy-MM-dd HH:mm:ss") _
                                             & "'," & rsAccess.Fields("Broj").Value + 100000 & ",0,0,0," & _
                                             nTemp & " " & ") " & _
                                             "SET IDENTITY_INSERT Artikli OFF "

                CmdUpdate.ExecuteNonQuery()

                ' Sifra, Bar1, Bar2 and Bar3 are each added as an EAN only when the trimmed code
                ' is not blank and no EAN row holds it yet. A code repeated on a later article, or
                ' in a later field of the same article, is skipped, so the lowest Broj keeps it.
                If Trim("" & rsAccess.Fields("Sifra").Value) <> "" Then
                    Dim ds As DataTable
                    ds = SelectResult("Select * from Ean where Ean='" & Replace(Trim(rsAccess.Fields("Sifra").Value), "'", "''") & "'", Nothing, True)
                    If ds.Rows.Count = 0 Then
                        CmdUpdate.CommandText = "INSERT INTO EAN(EAN,IDArtikla) VALUES ('" & Replace(Trim(rsAccess.Fields("Sifra").Value), "'", "''") & "'," & rsAccess.Fields("Broj").Value & ")"
                        CmdUpdate.ExecuteNonQuery()
                    End If
                End If

                If Trim("" & rsAccess.Fields("Bar1").Value) <> "" Then
                    Dim ds As DataTable
                    ds = SelectResult("Select * from Ean where Ean='" & Replace(Trim(rsAccess.Fields("Bar1").Value), "'", "''") & "'", Nothing, True)
                    If ds.Rows.Count = 0 Then
                        CmdUpdate.CommandText = "INSERT INTO EAN(EAN,IDArtikla) VALUES ('" & Replace(Trim(rsAccess.Fields("Bar1").Value), "'", "''") & "'," & rsAccess.Fields("Broj").Value & ")"
                        CmdUpdate.ExecuteNonQuery()
                    End If
                End If

                If Trim("" & rsAccess.Fields("Bar2").Value) <> "" Then
                    Dim ds As DataTable
                    ds = SelectResult("Select * from Ean where Ean='" & Replace(Trim(rsAccess.Fields("Bar2").Value), "'", "''") & "'", Nothing, True)
                    If ds.Rows.Count = 0 Then
                        CmdUpdate.CommandText = "INSERT INTO EAN(EAN,IDArtikla) VALUES ('" & Replace(Trim(rsAccess.Fields("Bar2").Value), "'", "''") & "'," & rsAccess.Fields("Broj").Value & ")"
                        CmdUpdate.ExecuteNonQuery()
                    End If
                End If

                If Trim("" & rsAccess.Fields("Bar3").Value) <> "" Then
                    Dim ds As DataTable
                    ds = SelectResult("Select * from Ean where Ean='" & Replace(Trim(rsAccess.Fields("Bar3").Value), "'", "''") & "'", Nothing, True)
                    If ds.Rows.Count = 0 Then
                        CmdUpdate.CommandText = "INSERT INTO EAN(EAN,IDArtikla) VALUES ('" & Replace(Trim(rsAccess.Fields("Bar3").Value), "'", "''") & "'," & rsAccess.Fields("Broj").Value & ")"
                        CmdUpdate.ExecuteNonQuery()
                    End If
                End If

                If CheckBox1.Checked = True Then
                    ' The header is written only on the first pass, using fixed literal values.
                    ' SCOPE_IDENTITY returns its new ID into LastID, and every later item row
                    ' reuses that ID.
                    If BROJAC = 0 Then
                        CmdUpdate.CommandText = "INSERT INTO KALKULACIJEG (mt,godina,broj,datum,dobavljac,zakljuceno,vrijediOd,DatumZaklj,RealDatumZaklj, UserOrg, DatumOrg) " _
                                    & " VALUES (1,2013,0,'2013-01-01',0,1,'2013-01-01','2013-01-01','2013-01-01','Import Access','2013-01-01'); Select ID from KalkulacijeG where (ID=SCOPE_IDENTITY())"
                        LastID = CmdUpdate.ExecuteScalar
                    End If

                    ' Each article becomes one item whose rb is the 0-based loop counter. The VAT
                    ' field takes the source Porez and mpc takes Cijena, with the decimal comma
                    ' changed to a dot.
                    CmdUpdate.CommandText = "Insert into kalkulacijeS (id,rb,idartikla,pdv_id,pdv_p,pdv_kn,mpc,ambalaza) " _
                            & "VALUES (" & LastID & "," _
                            & BROJAC & "," _
                            & rsAccess.Fields("Broj").Value & "," & 0 + rsAccess.Fields("Porez").Value & ",0,0," & Replace(rsAccess.Fields("Cijena").Value, ",", ".") & "," & Replace(rsAccess.Fields("Ambalaza").Value, ",", ".") & ")"
                    CmdUpdate.ExecuteNonQuery()
                End If

                rsAccess.MoveNext()
            Next

            ProgressBar2.Value = ProgressBar2.Maximum
            rsAccess.Close()
            ' Assigning to the function name sets the return value. The recordset has already been
            ' closed on this path.
            Artikli = True

        Catch ex As Exception
            CMessageBox.Show(ex.Message, "Artikli", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The bitwise And tests the open flag of the state, so the recordset is closed only
            ' when it is actually open.
            If rsAccess IsNot Nothing AndAlso (rsAccess.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then rsAccess.Close()
            rsAccess = Nothing
            Return False
        End Try


    End Function


End Class
