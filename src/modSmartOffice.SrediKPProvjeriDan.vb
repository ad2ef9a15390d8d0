' Keeps the per-location, per-year KnjigaPopisa ledger in step with stock documents, and shows on
' the main form whether a fiscal day is open. SrediKP builds a label from the document type code
' and appends a partner or location name read from the document's header table. It then either
' appends a new ledger row after the highest RB or rewrites the matching row and rebuilds the
' running Saldo of every later row. ZBO_Z and ZBO_Datum read the open row of table Z for a
' location, and ProvjeriDan combines them into a status-bar caption. All SQL is built by
' concatenating values into the text, and writes go through the shared myConnection.
Partial Module modSmartOffice

    ''' <summary>
    ''' A ledger row is identified by the four values MT, Godina, VrstaDokumenta and IDDokumenta.
    ''' The function returns True when the ledger is switched off or when every statement ran, and
    ''' False after a caught exception.
    ''' </summary>
    Public Function SrediKP(ByVal MT As Integer, ByVal Godina As Integer, ByVal Datum As Date, ByVal BrojDok As Long, ByVal VrstaDokumenta As Integer, ByVal IDDokumenta As Long, ByVal Zaduzenje As Decimal, ByVal Razduzenje As Decimal) As Boolean

        ' When the NeStavljajUKnjiguPopisa setting is "1", the ledger is left untouched but
        ' success is still reported, so callers cannot tell a skip from a write.
        If GetSetting("Bratenex", "OM", "NeStavljajUKnjiguPopisa", "0") = "1" Then
            SrediKP = True
        Else
            ' The result stays False until the last step, so any exception in the Try block leaves
            ' the function returning False.
            SrediKP = False
            Dim tSql As String = ""
            ' One command object is reused for every INSERT and UPDATE below, so myConnection must
            ' already be open when this runs.
            Dim myCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(tSql, myConnection)
            Dim tDatasetKP As DataTable
            Dim tNazivDokumenta As String = ""
            Dim xRBr As Integer
            Dim Saldo As Decimal
            Dim i As Integer

            Try


                ' Each type code maps to a localized label through ml_string, using a text id plus
                ' fallback text. Codes that are not listed, such as 17, 18 or anything above 37,
                ' leave the label empty. Type 1 reads as an opening balance when BrojDok is 0 and
                ' as an inventory otherwise. Types 2 and 12 change wording when mDrzava is 1.
                Select Case VrstaDokumenta
                    Case 1 ' PO
                        If BrojDok = 0 Then
                            tNazivDokumenta = ml_string(6140, "POČETNO STANJE")
                        Else
                            tNazivDokumenta = ml_string(4029, "INVENTURA")
                        End If
                    Case 2
                        If mDrzava = 1 Then
                            tNazivDokumenta = ml_string(3999, "KALKULACIJA")
                        Else
                            tNazivDokumenta = ml_string(6141, "PRIMKA ZA ROBU")
                        End If
                    Case 3 ' OTPIS EVENTUALNO UVESTI ROBA BEZ DOKUMENTA
                        tNazivDokumenta = ml_string(6142, "OTPIS ROBE")
                    Case 4 ' POVRAT DOBAVLJACU
                        tNazivDokumenta = ml_string(6143, "POVRAT DOBAVLJAČU")
                    Case 5 ' MEĐUSKLADIŠNI ULAZ
                        tNazivDokumenta = ml_string(5445, "MEĐUSKLADIŠNI ULAZ")
                    Case 6 ' MEĐUSKLADIŠNI IZLAZ
                        tNazivDokumenta = ml_string(6144, "MEĐUSKLADIŠNI IZLAZ")
                    Case 7 ' PROMET 
                        ' The label also shows BrojDok and (IDDokumenta - BrojDok) / 1000000. For
                        ' example, IDDokumenta 5000003 and BrojDok 3 give "3 Z: 5". Because "/"
                        ' yields a Double, a difference that is not a whole million shows
                        ' decimals.
                        tNazivDokumenta = ml_string(6145, "PROMET BLAGAJNE: ") & BrojDok & " Z: " & (IDDokumenta - BrojDok) / 1000000
                    Case 8 ' POPUSTI
                        tNazivDokumenta = ml_string(6146, "POPUSTI NA BLAGAJNI")
                    Case 9 ' ZAPISNIK O PROMJENI CIJENA
                        tNazivDokumenta = ml_string(6147, "NIVELACIJA - ZAPISNIK O PROMJENI CIJENA")
                    Case 10 ' USKLADJENJE - BR.DOK=0
                        tNazivDokumenta = ml_string(4173, "INVENTURA - USKLAĐENJE")
                    Case 11 ' POČETNO STANJE - STORNO
                        tNazivDokumenta = ml_string(6148, "INVENTURA - STORNO")
                    Case 12
                        If mDrzava = 1 Then
                            tNazivDokumenta = ml_string(6149, "KALKULACIJA - STORNO")
                        Else
                            tNazivDokumenta = ml_string(6150, "PRIMKA ZA ROBU - STORNO")
                        End If
                    Case 13 ' OTPIS - STORNO EVENTUALNO UVESTI ROBA BEZ DOKUMENTA
                        tNazivDokumenta = ml_string(6151, "OTPIS ROBE - STORNO")
                    Case 14 ' POVRAT DOBAVLJACU - STORNO
                        tNazivDokumenta = ml_string(6152, "POVRAT DOBAVLJAČU - STORNO")
                    Case 15 ' MEĐUSKLADIŠNI ULAZ - STORNO
                        tNazivDokumenta = ml_string(6153, "MEĐUSKLADIŠNI ULAZ - STORNO")
                    Case 16 ' MEĐUSKLADIŠNI IZLAZ - STORNO
                        tNazivDokumenta = ml_string(6154, "MEĐUSKLADIŠNI IZLAZ - STORNO")
                    Case 19 ' ZAPISNIK O PROMJENI CIJENA - STORNO
                        tNazivDokumenta = ml_string(6155, "NIVELACIJA - ZAPISNIK O PROMJENI CIJENA - STORNO")
                    Case 20 ' USKLAĐENJE - STORNO - BR.DOK=0
                        tNazivDokumenta = ml_string(6156, "INVENTURA - USKLAĐENJE - STORNO")
                    Case 21  ' SASTAVNICA GOTOV PROIZVOD ZADUŽENJE
                        tNazivDokumenta = ml_string(6157, "SASTAVNICA GOTOVI PROIZVOD ZADUŽENJE")
                    Case 22 ' SASTAVNICA GOTOV PROIZVOD ZADUŽENJE - STORNO
                        tNazivDokumenta = ml_string(6158, "SASTAVNICA GOTOVI PROIZVOD ZADUŽENJE - STORNO")
                    Case 23 ' PRIJENOS VELEPRODAJA
                        tNazivDokumenta = ml_string(6159, "PRIJENOS - VELEPRODAJA")
                    Case 24 ' PRIJENOS VELEPRODAJA - STORNO
                        tNazivDokumenta = ml_string(6160, "PRIJENOS - VELEPRODAJA - STORNO")
                    Case 25 ' SASTAVNICA NABAVNI PROIZVOD RAZDUŽENJE
                        tNazivDokumenta = ml_string(6161, "SASTAVNICA NABAVNI PROIZVOD - RAZDUŽENJE")
                    Case 26 ' SASTAVNICA NABAVNI PROIZVOD RAZDUŽENJE - STORNO
                        tNazivDokumenta = ml_string(6162, "SASTAVNICA NABAVNI PROIZVOD - RAZDUŽENJE - STORNO")
                    Case 27 ' KONSIGNACIJA OTPREMNICA
                        tNazivDokumenta = ml_string(6163, "KONSIGNACIJA OTPREMNICA")
                    Case 28 ' KONSIGNACIJA OTPREMNICA - STORNO
                        tNazivDokumenta = ml_string(6164, "KONSIGNACIJA OTPREMNICA - STORNO")
                    Case 29 ' KONSIGNACIJA PRIMKA
                        tNazivDokumenta = ml_string(6165, "KONSIGNACIJA PRIMKA")
                    Case 30 ' KONSIGNACIJA PRIMKA - STORNO
                        tNazivDokumenta = ml_string(6166, "KONSIGNACIJA PRIMKA - STORNO")
                    Case 31 ' KONSIGNACIJA MEĐUSKLADIŠNI ULAZ
                        tNazivDokumenta = ml_string(6167, "KONSIGNACIJA MEĐUSKLADIŠNI ULAZ")
                    Case 32 ' KONSIGNACIJA MEĐUSKLADIŠNI ULAZ - STORNO
                        tNazivDokumenta = ml_string(6168, "KONSIGNACIJA MEĐUSKLADIŠNI ULAZ - STORNO")
                    Case 33 ' KONSIGNACIJA MEĐUSKLADIŠNI IZLAZ
                        tNazivDokumenta = ml_string(6169, "KONSIGNACIJA MEĐUSKLADIŠNI IZLAZ")
                    Case 34 ' KONSIGNACIJA MEĐUSKLADIŠNI IZLAZ - STORNO
                        tNazivDokumenta = ml_string(6170, "KONSIGNACIJA MEĐUSKLADIŠNI IZLAZ - STORNO")
                    Case 35 ' ODJAVA KONSIGNACIJE
                        tNazivDokumenta = ml_string(5193, "ODJAVA KONSIGNACIJE")
                    Case 36 ' ODJAVA KONSIGNACIJE - STORNO
                        tNazivDokumenta = ml_string(6171, "ODJAVA KONSIGNACIJE - STORNO")
                    Case 37 ' ZADUŽENJE GOTOVIH PROIZVODA
                        tNazivDokumenta = ml_string(6172, "ZADUŽENJE GOTOVIH PROIZVODA")

                End Select

                ' A second pass appends a counterparty in brackets. Receipt types take it from the
                ' PrimkeG partner, returns and consignment check-outs from PovratG, and delivery
                ' notes from OtpremnicaG. Inter-warehouse entries take the location name from
                ' MedjusklG: Otpremno for incoming types and Dopremno for outgoing ones. If no
                ' header row is found, an "unknown" suffix is added instead.
                Select Case VrstaDokumenta
                    Case 2, 12, 29, 30
                        If mDrzava = 1 Then ' BIH
                            ' The mDrzava = 1 variant also adds the partner's city and the
                            ' Otpremnica column after the name.
                            tDatasetKP = SelectResult("Select NazivTvrtke,Grad,Otpremnica from PrimkeG LEFT JOIN Adresar on PrimkeG.PartnerID=Adresar.ID where PrimkeG.ID=" & IDDokumenta, Nothing, True)
                            If tDatasetKP.Rows.Count = 0 Then
                                tNazivDokumenta = tNazivDokumenta & ml_string(6173, " (NEPOZNAT PARTNER)")
                            Else
                                tNazivDokumenta = tNazivDokumenta & " (" & tDatasetKP.Rows(0).Item("NazivTvrtke") & "," & tDatasetKP.Rows(0).Item("Grad") & ml_string(6174, ", po računu: ") & tDatasetKP.Rows(0).Item("Otpremnica") & ")"
                            End If
                        Else ' HR
                            tDatasetKP = SelectResult("Select NazivTvrtke from PrimkeG LEFT JOIN Adresar on PrimkeG.PartnerID=Adresar.ID where PrimkeG.ID=" & IDDokumenta, Nothing, True)
                            If tDatasetKP.Rows.Count = 0 Then
                                tNazivDokumenta = tNazivDokumenta & ml_string(6173, " (NEPOZNAT PARTNER)")
                            Else
                                tNazivDokumenta = tNazivDokumenta & " (" & tDatasetKP.Rows(0).Item("NazivTvrtke") & ")"
                            End If

                        End If
                    Case 4, 14, 35, 36
                        tDatasetKP = SelectResult("Select NazivTvrtke from PovratG LEFT JOIN Adresar on PovratG.PartnerID=Adresar.ID where PovratG.ID=" & IDDokumenta, Nothing, True)
                        If tDatasetKP.Rows.Count = 0 Then
                            tNazivDokumenta = tNazivDokumenta & ml_string(6173, " (NEPOZNAT PARTNER)")
                        Else
                            tNazivDokumenta = tNazivDokumenta & " (" & tDatasetKP.Rows(0).Item("NazivTvrtke") & ")"
                        End If
                    Case 5, 15, 31, 32
                        tDatasetKP = SelectResult("Select NazivMT from MedjusklG LEFT JOIN MT on MedjusklG.Otpremno=Mt.MT where MedjusklG.ID=" & IDDokumenta, Nothing, True)
                        If tDatasetKP.Rows.Count = 0 Then
                            tNazivDokumenta = tNazivDokumenta & ml_string(6175, " (NEPOZNATO MT)")
                        Else
                            tNazivDokumenta = tNazivDokumenta & " (" & tDatasetKP.Rows(0).Item("NazivMT") & ")"
                        End If
                    Case 6, 16, 33, 34
                        tDatasetKP = SelectResult("Select NazivMT from MedjusklG LEFT JOIN MT on MedjusklG.Dopremno=Mt.MT where MedjusklG.ID=" & IDDokumenta, Nothing, True)
                        If tDatasetKP.Rows.Count = 0 Then
                            tNazivDokumenta = tNazivDokumenta & ml_string(6175, " (NEPOZNATO MT)")
                        Else
                            tNazivDokumenta = tNazivDokumenta & " (" & tDatasetKP.Rows(0).Item("NazivMT") & ")"
                        End If
                    Case 23, 24, 27, 28
                        tDatasetKP = SelectResult("Select NazivTvrtke from OtpremnicaG LEFT JOIN Adresar on OtpremnicaG.PartnerID=Adresar.ID where OtpremnicaG.ID=" & IDDokumenta, Nothing, True)
                        If tDatasetKP.Rows.Count = 0 Then
                            tNazivDokumenta = tNazivDokumenta & ml_string(6173, " (NEPOZNAT PARTNER)")
                        Else
                            tNazivDokumenta = tNazivDokumenta & " (" & tDatasetKP.Rows(0).Item("NazivTvrtke") & ")"
                        End If
                End Select

                ' This lookup decides the path: no matching row means insert, and an existing row
                ' means update plus recalculation of later rows.
                tDatasetKP = SelectResult("Select * from KnjigaPopisa where MT=" & MT & " and Godina=" & Godina & " and VrstaDok =" & VrstaDokumenta & " and IDDok=" & IDDokumenta, Nothing, True)

                If tDatasetKP.Rows.Count = 0 Then ' ubaci ako ne postoji
                    ' A new row goes after the highest RB for this location and year, and it
                    ' carries that row's Saldo forward. On an empty ledger, numbering starts at RB
                    ' 1 with a balance of 0. For example, if the last row is RB 12 with Saldo 500,
                    ' a new row with Zaduzenje 100 and Razduzenje 30 becomes RB 13 with Saldo 570.
                    tDatasetKP = SelectResult("SELECT * from KnjigaPopisa where MT=" & MT & " and Godina=" & Godina & " order by RB DESC", Nothing, True)
                    If tDatasetKP.Rows.Count = 0 Then
                        xRBr = 0
                        Saldo = 0
                    Else
                        xRBr = tDatasetKP.Rows(0).Item("RB")
                        Saldo = tDatasetKP.Rows(0).Item("Saldo")
                    End If
                    ' Type 1 stores its own Zaduzenje as Saldo, which resets the running balance
                    ' whatever came before. Its time of day is fixed at 23:59:59 of Datum.
                    If VrstaDokumenta = 1 Then
                        ' The label is cut to 100 characters and single quotes are doubled.
                        ' Decimals are turned into text and a comma is swapped for a dot, so the
                        ' SQL literal works under a culture that uses a decimal comma.
                        tSql = "INSERT INTO KnjigaPopisa (MT,Godina,RB,Datum,NazivDokumenta,BrojDokumenta,Zaduzenje,Razduzenje,Saldo,VrstaDok,IDDok)VALUES(" & MT & "," & Godina & "," & xRBr + 1 & ",'" & Format(Datum, "yyyy-MM-dd 23:59:59") & "','" & Replace(Mid(tNazivDokumenta, 1, 100), "'", "''") & "'," & BrojDok & "," & Replace(Zaduzenje, ",", ".") & "," & Replace(Razduzenje, ",", ".") & "," & Replace(Zaduzenje, ",", ".") & "," & VrstaDokumenta & "," & IDDokumenta & ")"
                    Else
                        ' Till turnover (7) and till discounts (8) also get the 23:59:59 time, but
                        ' unlike type 1 they add to the running Saldo.
                        If VrstaDokumenta = 7 Or VrstaDokumenta = 8 Then ' POSLOVNI DOGADJAJ - PROMET i POPUSTI NA BLAGAJNI
                            tSql = "INSERT INTO KnjigaPopisa (MT,Godina,RB,Datum,NazivDokumenta,BrojDokumenta,Zaduzenje,Razduzenje,Saldo,VrstaDok,IDDok)VALUES(" & MT & "," & Godina & "," & xRBr + 1 & ",'" & Format(Datum, "yyyy-MM-dd 23:59:59") & "','" & Replace(Mid(tNazivDokumenta, 1, 100), "'", "''") & "'," & BrojDok & "," & Replace(Zaduzenje, ",", ".") & "," & Replace(Razduzenje, ",", ".") & "," & Replace(Saldo + Zaduzenje - Razduzenje, ",", ".") & "," & VrstaDokumenta & "," & IDDokumenta & ")"
                        Else
                            ' All other types keep the time part of Datum as passed in.
                            tSql = "INSERT INTO KnjigaPopisa (MT,Godina,RB,Datum,NazivDokumenta,BrojDokumenta,Zaduzenje,Razduzenje,Saldo,VrstaDok,IDDok)VALUES(" & MT & "," & Godina & "," & xRBr + 1 & ",'" & Format(Datum, "yyyy-MM-dd HH:mm:ss") & "','" & Replace(Mid(tNazivDokumenta, 1, 100), "'", "''") & "'," & BrojDok & "," & Replace(Zaduzenje, ",", ".") & "," & Replace(Razduzenje, ",", ".") & "," & Replace(Saldo + Zaduzenje - Razduzenje, ",", ".") & "," & VrstaDokumenta & "," & IDDokumenta & ")"
                        End If
                    End If
                    myCommand.CommandText = tSql
                    ' No later rows need recalculation here, because the new row has the highest
                    ' RB.
                    myCommand.ExecuteNonQuery()
                Else ' Stavka vec postoji u Knjizi popisa
                    ' On the update path the row keeps its RB position, and its opening balance is
                    ' the Saldo of the nearest row with a lower RB.
                    xRBr = tDatasetKP.Rows(0).Item("RB")
                    tDatasetKP = SelectResult("Select * from KnjigaPopisa where MT=" & MT & " and Godina=" & Godina & " and RB < " & xRBr & " order by RB DESC", Nothing, True)
                    If tDatasetKP.Rows.Count = 0 Then
                        Saldo = 0
                    Else
                        Saldo = tDatasetKP.Rows(0).Item("Saldo")
                    End If
                    ' This applies the same rule as the insert path: type 1 resets the balance to
                    ' its Zaduzenje, and other types add Zaduzenje minus Razduzenje.
                    If VrstaDokumenta = 1 Then
                        Saldo = Zaduzenje
                    Else
                        Saldo = Saldo + Zaduzenje - Razduzenje
                    End If
                    ' The time rule matches the insert path, with 23:59:59 for types 1, 7 and 8.
                    ' The row is matched by the same four identifying columns used in the lookup.
                    tSql = "Update KnjigaPopisa set Datum = '" & Format(Datum, If(VrstaDokumenta = 1 Or VrstaDokumenta = 7 Or VrstaDokumenta = 8, "yyyy-MM-dd 23:59:59", "yyyy-MM-dd HH:mm:ss")) & "', NazivDokumenta='" & Replace(Mid(tNazivDokumenta, 1, 100), "'", "''") & "', BrojDokumenta=" & BrojDok & ", Zaduzenje=" & Replace(Zaduzenje, ",", ".") & ", Razduzenje=" & Replace(Razduzenje, ",", ".") & ", Saldo=" & Replace(Saldo, ",", ".") & "WHERE MT=" & MT & " and Godina=" & Godina & " and VrstaDok=" & VrstaDokumenta & " and IDDok=" & IDDokumenta
                    myCommand.CommandText = tSql
                    myCommand.ExecuteNonQuery()
                    ' Rekalkulacija saldo
                    tDatasetKP = SelectResult("Select * from KnjigaPopisa where MT=" & MT & " and Godina=" & Godina & " and RB > " & xRBr & " order by RB ASC", Nothing, True)
                    ' Each later row's Saldo is rebuilt in RB order as the running Saldo plus its
                    ' Zaduzenje minus its Razduzenje, and a type 1 row resets it to its Zaduzenje.
                    ' The row is addressed as xRBr+i+1, so this
                    ' relies on RB numbers after xRBr running without gaps.
                    For i = 0 To tDatasetKP.Rows.Count - 1
                        If tDatasetKP.Rows(i).Item("VrstaDok") = 1 Then
                            Saldo = tDatasetKP.Rows(i).Item("Zaduzenje")
                        Else
                            ' For example, if the updated row ends at 570 and the next row has
                            ' Zaduzenje 0 and Razduzenje 70, that row is rewritten with 500. The
                            ' new value then carries into the row after it.
                            Saldo = Saldo + tDatasetKP.Rows(i).Item("Zaduzenje") - tDatasetKP.Rows(i).Item("Razduzenje")
                        End If
                        ' When RB values after xRBr have a gap, this addresses the wrong row or no
                        ' row, and ExecuteNonQuery just affects zero rows without raising an
                        ' error.
                        tSql = "Update KnjigaPopisa set Saldo=" & Replace(Saldo, ",", ".") & " Where MT=" & MT & " and Godina=" & Godina & " and RB=" & xRBr + i + 1
                        myCommand.CommandText = tSql
                        myCommand.ExecuteNonQuery()
                    Next
                End If
                ' This is reached only when every query and statement above completed without an
                ' exception.
                SrediKP = True
            Catch ex As Exception
                ' The message names BrojDok and the exception text, and the function then returns
                ' False. Statements are not wrapped in a transaction here, so rows written before
                ' the failure stay as written.
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(6176, "Greška pri ažuriranju knjige popisa !  (") & BrojDok & ")" & vbNewLine & ex.Message, ml_string(3045, "Ažuriranje knjige popisa"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Function

#Region "  F I S K A L N I    D A N   J E   O T V O R E N "

    ''' <summary>
    ''' Returns the Z value of the first row for MT with Otvoreno = 1. The value is converted to the
    ''' declared VariantType return type, and Nothing for that enum is 0. So a missing open day and
    ''' a Z of 0 look the same to a caller comparing with Nothing.
    ''' </summary>
    Public Function ZBO_Z(ByVal MT As Integer) As VariantType

        Dim Ren As DataTable
        ' This uses SelectResultThread rather than the SelectResult used by SrediKP.
        Ren = SelectResultThread("Select Z from Z where mt=" & MT & " and Otvoreno=1")
        If Ren.Rows.Count = 0 Then
            ZBO_Z = Nothing
        Else
            ZBO_Z = Ren.Rows.Item(0)("Z")
        End If
        Ren = Nothing

    End Function

    ''' <summary>
    ''' Returns the Datum of the open Z row for MT. With no open row, Nothing becomes the default
    ''' Date value, not a null.
    ''' </summary>
    Public Function ZBO_Datum(ByVal MT As Integer) As Date
        Dim Ren As DataTable
        ' This runs a separate query from ZBO_Z, so the two calls can see different rows if Z
        ' changes between them.
        Ren = SelectResultThread("Select Datum from Z where mt=" & MT & " and Otvoreno=1")
        If Ren.Rows.Count = 0 Then
            ZBO_Datum = Nothing
        Else
            ZBO_Datum = Ren.Rows.Item(0)("Datum")
        End If
        Ren = Nothing

    End Function

    ''' <summary>
    ''' Sets the TSLBLz caption on the main form from the DefMT setting. An empty setting clears the
    ''' caption. A missing setting yields "0", which is then checked as location 0.
    ''' </summary>
    Public Sub ProvjeriDan()
        If GetSetting("Bratenex", "OM", "DefMT", "0") = "" Then
            frmGlavniForm.TSLBLz.Caption = ""
        Else
            ' The Catch is empty. If DefMT is not numeric, the conversion to the Integer parameter
            ' throws, the error is discarded, and the caption keeps its previous text.
            Try
                ' Comparing with Nothing here means comparing with 0, because of the return type
                ' of ZBO_Z.
                If ZBO_Z(GetSetting("Bratenex", "OM", "DefMT", "0")) = Nothing Then 'Nije otvoren fiskalni dan
                    frmGlavniForm.TSLBLz.Caption = ml_string(2954, "FISKALNI DAN NIJE OTVOREN !")
                Else
                    ' The open day's date is shown as dd.MM.yyyy. It needs a second query for the
                    ' same location, made through ZBO_Datum.
                    frmGlavniForm.TSLBLz.Caption = ml_string(6177, "Fiskalni dan: ") & Format(ZBO_Datum(GetSetting("Bratenex", "OM", "DefMT", "0")), "dd.MM.yyyy").ToString
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub

#End Region
End Module
