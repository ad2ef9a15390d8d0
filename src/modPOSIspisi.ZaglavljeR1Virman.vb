' Builds the plain-text customer header of an invoice for a line printer and returns it as one
' string. When raw printing is off, it hands off to the Windows variant and returns an empty
' string. Otherwise it reads the customer row, adds a title centred to the printer's line width,
' and then adds the name, address and tax identifiers. The title depends on myPrinter.ESCslip,
' Prije_01072013 and modSmartOffice.mR12. Any exception gives an empty string.
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports System.IO.Ports


Partial Module modPOSIspisi

    'R1 je blok bez sirine
    'R12 je blok zadane sirine
    'lokalno za ovaj modul


    Private Function ZaglavljeR1_virman(ByVal IDKupca As Long, ByVal BrojR1 As Long) As String

        ' The Windows path prints by itself, so callers that join the returned text get nothing
        ' extra from it.
        If Not mRawIspis Then
            ZaglavljeR1_virmanWIN(IDKupca, BrojR1)
            Return ""
        End If
        Try
            Dim tmpString As String = ""

            ' The filter requires Kupac=1, so an ID that isn't a customer gives no rows and the
            ' result stays an empty string.
            Dim dt As DataTable = SelectResult("Select * from Adresar Where Kupac=1 and ID=" & IDKupca, Nothing, True)

            If dt.Rows.Count > 0 Then

                tmpString = vbLf

                ' Only a printer without ESCslip gets a centred title; a slip printer gets a
                ' single left-aligned invoice number line instead.
                If IsNothing(myPrinter.ESCslip) Then

                    If Prije_01072013 Then
                        tmpString += POS_Sredina(MLString.ml_string(6000, "R A Č U N  R - 1 ") & MLString.ml_string(6001, " B R: ") & BrojR1, False, myPrinter.ZnakovaUredu) & vbLf & vbLf
                    Else

                        ' Values of mR12 other than 1 and 2 add no title at all.
                        If modSmartOffice.mR12 = 1 Then

                            tmpString += POS_Sredina(MLString.ml_string(5141, "OTPREMNICA / RAČUN"), False, myPrinter.ZnakovaUredu) & vbLf & vbLf

                        ElseIf modSmartOffice.mR12 = 2 Then

                            tmpString += POS_Sredina(MLString.ml_string(5141, "OTPREMNICA / RAČUN") & MLString.ml_string(6002, " R-2"), False, myPrinter.ZnakovaUredu) & vbLf & vbLf

                            Dim sVrstaObracuna As String = MLString.ml_string(5138, "Obračun prema naplaćenoj naknadi, po čl.197 st.4 Pravilnika o PDV-u")
                            If Len(sVrstaObracuna) > myPrinter.ZnakovaUredu Then
                                ' This is ceiling division, so k counts the line-width chunks. For
                                ' example, a 70-character text on a 32-column printer gives
                                ' (70+31)\32 = 3 chunks: characters 1-32, 33-64 and 65-70.
                                Dim k As Integer = (Len(sVrstaObracuna) + myPrinter.ZnakovaUredu - 1) \ myPrinter.ZnakovaUredu
                                For i As Integer = 0 To (k - 1)
                                    If i = 0 Then
                                        tmpString += POS_Sredina(Mid(sVrstaObracuna, 1, myPrinter.ZnakovaUredu), False, myPrinter.ZnakovaUredu) & vbLf
                                    ElseIf i = k - 1 Then
                                        tmpString += POS_Sredina(Mid(sVrstaObracuna, myPrinter.ZnakovaUredu * i + 1, myPrinter.ZnakovaUredu), False, myPrinter.ZnakovaUredu) & vbLf
                                        Dim iPreostalo As Integer = 0
                                        iPreostalo = Len(sVrstaObracuna) - myPrinter.ZnakovaUredu * k
                                        ' The leftover characters are added to the returned string.
                                        If iPreostalo > 0 Then
                                            tmpString += POS_Sredina(Right(sVrstaObracuna, iPreostalo), False, myPrinter.ZnakovaUredu) & vbLf
                                        End If
                                    Else
                                        ' A middle chunk starts at ZnakovaUredu*i+1, so the chunks
                                        ' follow each other with no overlap.
                                        tmpString += POS_Sredina(Mid(sVrstaObracuna, myPrinter.ZnakovaUredu * i + 1, myPrinter.ZnakovaUredu), False, myPrinter.ZnakovaUredu) & vbLf
                                    End If
                                Next
                            End If

                        End If

                    End If


                Else

                    tmpString += MLString.ml_string(6003, "BROJ RAČUNA: ") & BrojR1 & vbLf

                End If

                tmpString += vbLf

                If mDrzava = 2 Then
                    ' The name is cut to the line width minus 8, which leaves room for the
                    ' 8-character label in front of it.
                    tmpString += MLString.ml_string(5998, "Stranka:") & Mid$(dt.Rows(0)("NazivTvrtke"), 1, myPrinter.ZnakovaUredu - 8) & vbLf
                Else
                    tmpString += MLString.ml_string(5999, "Kupac : ") & Mid$(dt.Rows(0)("NazivTvrtke"), 1, myPrinter.ZnakovaUredu - 8) & vbLf
                End If
                ' The eight spaces line up the address lines under the name that follows the
                ' label.
                tmpString = tmpString + "        " & dt.Rows(0)("Adresa") & vbLf
                tmpString = tmpString + "        " & dt.Rows(0)("PTT") & " " & dt.Rows(0)("Grad") & vbLf
                tmpString = tmpString + "        " & dt.Rows(0)("Drzava") & vbLf
                ' The same mDrzava test as for the label decides the tax IDs: mDrzava = 2 prints
                ' only PB, and any other value prints MB and PB.
                If mDrzava = 2 Then
                    tmpString = tmpString + MLString.ml_string(5981, "DDV ID: ") & dt.Rows(0)("PB") & vbLf & vbLf
                Else
                    tmpString = tmpString + MLString.ml_string(6006, "MB:     ") & dt.Rows(0)("MB") & vbLf
                    tmpString = tmpString + MLString.ml_string(6007, "OIB:    ") & dt.Rows(0)("PB") & vbLf & vbLf
                End If

            End If

            dt = Nothing

            Return tmpString

        Catch ex As Exception
            Return ""
        End Try

    End Function


End Module
