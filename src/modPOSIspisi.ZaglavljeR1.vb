' Prints the customer block of an invoice header, either by calling p directly or by building a
' vbLf-separated string for raw output. ZaglavljeR1_mali is the switch point: when mRawIspis is
' false it hands off to ZaglavljeR1_maliWIN and returns an empty string, otherwise it builds the
' text itself. Each routine loads one customer row by ID and picks a title from Prije_01072013 and
' mR12. Each also uses mDrzava to choose between Slovenian labels with the DDV ID field and the MB
' and OIB fields. ZaglavljeR1_virmanWIN does the same for a numbered invoice, reading Adresar
' instead and showing any exception in a message box.
Imports DevExpress.XtraEditors
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility
Imports SmartOffice.modSmartOffice
Imports SmartOffice.modVPIspisi
Imports VB = Microsoft.VisualBasic


Imports System.Data.SqlServerCe
Imports System.Data

Partial Module modPOSIspisi

    ''' <summary>
    ''' Looks up the customer in AdresarEvidencijski by IDKupca and the current mMT and uses only
    ''' the first row; if nothing matches, only the closing p.Print() runs.
    ''' </summary>
    Private Sub ZaglavljeR1_maliWIN(ByVal IDKupca As Long)
        Dim dt As DataTable = modSmartOffice.SelectResult("Select * from AdresarEvidencijski Where ID=" & IDKupca & " and MT=" & mMT)

        If dt.Rows.Count > 0 Then
            p.Print()

            ' Prije_01072013 takes priority over mR12; when it is false and mR12 is neither 1 nor
            ' 2, no title is printed.
            If Prije_01072013 Then
                POS_Sredina(ml_string(5994, "R A Č U N  R - 1"), False, myPrinter.ZnakovaUredu)
            Else
                If mR12 = 1 Then
                    POS_Sredina(ml_string(5247, "R A Č U N"), False, myPrinter.ZnakovaUredu)
                    p.Print()
                ElseIf mR12 = 2 Then
                    POS_Sredina(ml_string(5995, "R A Č U N  R-2"), False, myPrinter.ZnakovaUredu)
                    p.Print()

                    ' Here the note text is fixed, while the raw path reads it through ml_string
                    ' 5138 with this text as the fallback.
                    Dim upit As String = "Obračun prema naplaćenoj naknadi, po čl.197 st.4 Pravilnika o PDV-u"

                    ' Math.Ceiling rounds up, so BrojSkokova is the number of lines, the last one
                    ' possibly shorter. For example, 70 characters on a 32-character line gives 3:
                    ' characters 1-32, then 33-64, then the 6 left over.
                    If Len(upit) > myPrinter.ZnakovaUredu Then
                        Dim BrojSkokova As Integer = CInt(Math.Ceiling(Len(upit) / myPrinter.ZnakovaUredu))

                        Dim i As Integer
                        For i = 0 To BrojSkokova - 1
                            If i = 0 Then
                                p.Print(Mid(upit, 1, myPrinter.ZnakovaUredu))
                            ElseIf i = BrojSkokova - 1 Then
                                p.Print(Mid(upit, myPrinter.ZnakovaUredu * i + 1, myPrinter.ZnakovaUredu))


                                Dim ostatak As Integer = 0

                                ' The BrojSkokova chunks already reach or pass the end of the
                                ' text, so ostatak is zero or negative. For example, 90 characters
                                ' at width 40 gives 3 chunks ending at character 120, so ostatak =
                                ' 90 - 120 = -30 and no extra line is added.
                                ostatak = Len(upit) - (myPrinter.ZnakovaUredu * BrojSkokova)

                                If ostatak > 0 Then
                                    p.Print(Right(upit, ostatak))
                                End If

                            Else
                                p.Print(Mid(upit, myPrinter.ZnakovaUredu * i + 1, myPrinter.ZnakovaUredu))
                            End If
                        Next
                    End If

                End If

            End If

            p.Print()
            ' Slovenia gets the Stranka label; every other country gets Kupac.
            If mDrzava = Drzave.Slovenija Then
                p.Write(ml_string(5996, "Stranka :"))
            Else
                p.Write(ml_string(2133, "Kupac :"))
            End If
            ' CurrentX is set to 1000 before each value, so the name, address, city and country
            ' start at the same horizontal position after the label.
            p.CurrentX = 1000
            p.Print(dt.Rows(0).Item("Naziv"))

            p.CurrentX = 1000
            p.Print(dt.Rows(0).Item("Adresa"))
            p.CurrentX = 1000
            p.Print(dt.Rows(0).Item("PTT") & " " & dt.Rows(0).Item("Grad"))
            p.CurrentX = 1000
            p.Print(dt.Rows(0).Item("Drzava"))

            ' For Slovenia the PB column is shown as DDV ID; elsewhere MB is printed and the same
            ' PB column is labelled OIB.
            If mDrzava = Drzave.Slovenija Then
                p.Write(ml_string(5997, "DDV ID:"))
                p.CurrentX = 1000
                p.Print(dt.Rows(0).Item("PB"))
            Else
                p.Write(ml_string(3393, "MB:"))
                p.CurrentX = 1000
                p.Print(dt.Rows(0).Item("MB"))
                p.Write(ml_string(15, "OIB:"))
                p.CurrentX = 1000
                p.Print(dt.Rows(0).Item("PB"))
            End If
        End If

        ' The trailing p.Print() runs even when no customer row was found.
        dt = Nothing
        p.Print()
    End Sub
    ''' <summary>
    ''' Returns the header text for raw output, or an empty string after printing through
    ''' ZaglavljeR1_maliWIN. R1GotovinskiCrtice drops the postal code, and DizelLozUlje appends the
    ''' vehicle booklet fields.
    ''' </summary>
    Private Function ZaglavljeR1_mali(ByVal IDKupca As Long, Optional ByVal R1GotovinskiCrtice As Boolean = False, Optional ByVal DizelLozUlje As Boolean = False) As String
        If Not mRawIspis Then
            ZaglavljeR1_maliWIN(IDKupca)
            Return ""
        End If

        Dim IspisniString As String = ""

        Dim dt As DataTable = modSmartOffice.SelectResult("Select * from AdresarEvidencijski Where ID=" & IDKupca & " and MT=" & mMT)
        ' With no matching customer the function returns an empty string.
        If dt.Rows.Count > 0 Then

            IspisniString = vbLf
            ' The title and note are added only when myPrinter.ESCslip is Nothing; otherwise the
            ' block starts directly with the customer lines.
            If IsNothing(myPrinter.ESCslip) Then
                If Prije_01072013 Then
                    IspisniString &= POS_Sredina(ml_string(5994, "R A Č U N  R - 1"), False, myPrinter.ZnakovaUredu) & vbLf & vbLf
                Else
                    If mR12 = 1 Then
                        IspisniString &= POS_Sredina(ml_string(5247, "R A Č U N"), False, myPrinter.ZnakovaUredu) & vbLf & vbLf
                    ElseIf mR12 = 2 Then
                        IspisniString &= POS_Sredina(ml_string(5995, "R A Č U N  R-2"), False, myPrinter.ZnakovaUredu) & vbLf & vbLf

                        Dim upit As String = ml_string(5138, "Obračun prema naplaćenoj naknadi, po čl.197 st.4 Pravilnika o PDV-u")

                        ' Each chunk is centred on its own line by POS_Sredina. A note that fits
                        ' within ZnakovaUredu is never added, because it is only emitted inside
                        ' this branch.
                        If Len(upit) > myPrinter.ZnakovaUredu Then
                            Dim BrojSkokova As Integer = CInt(Math.Ceiling(Len(upit) / myPrinter.ZnakovaUredu))

                            Dim i As Integer
                            For i = 0 To BrojSkokova - 1
                                If i = 0 Then
                                    IspisniString &= POS_Sredina(Mid(upit, 1, myPrinter.ZnakovaUredu), False, myPrinter.ZnakovaUredu) & vbLf
                                ElseIf i = BrojSkokova - 1 Then
                                    IspisniString &= POS_Sredina(Mid(upit, myPrinter.ZnakovaUredu * i + 1, myPrinter.ZnakovaUredu), False, myPrinter.ZnakovaUredu) & vbLf

                                    Dim ostatak As Integer = 0

                                    ostatak = Len(upit) - (myPrinter.ZnakovaUredu * BrojSkokova)

                                    If ostatak > 0 Then
                                        IspisniString &= POS_Sredina(Right(upit, ostatak), False, myPrinter.ZnakovaUredu) & vbLf
                                    End If

                                Else
                                    IspisniString &= POS_Sredina(Mid(upit, myPrinter.ZnakovaUredu * i + 1, myPrinter.ZnakovaUredu), False, myPrinter.ZnakovaUredu) & vbLf
                                End If
                            Next i
                        End If

                    End If

                End If

            End If

            IspisniString &= vbLf

            ' Both labels are eight characters long, so the name is cut to ZnakovaUredu - 8
            ' characters. At 32 characters per line the name keeps 24, which fills the line
            ' exactly.
            If mDrzava = Drzave.Slovenija Then
                IspisniString &= ml_string(5998, "Stranka:") & Mid(dt.Rows(0).Item("Naziv"), 1, myPrinter.ZnakovaUredu - 8) & vbLf
            Else
                IspisniString &= ml_string(5999, "Kupac : ") & Mid(dt.Rows(0).Item("Naziv"), 1, myPrinter.ZnakovaUredu - 8) & vbLf
            End If

            ' The eight leading spaces line up the address lines under the name that follows the
            ' eight-character label.
            IspisniString &= "        " & dt.Rows(0).Item("Adresa") & vbLf
            If R1GotovinskiCrtice = False Then
                IspisniString &= "        " & dt.Rows(0).Item("PTT") & " " & dt.Rows(0).Item("Grad") & vbLf
            Else
                IspisniString &= "        " & dt.Rows(0).Item("Grad") & vbLf
            End If
            IspisniString &= "        " & dt.Rows(0).Item("Drzava") & vbLf

            If mDrzava = Drzave.Slovenija Then
                IspisniString &= ml_string(5981, "DDV ID: ") & dt.Rows(0).Item("PB") & vbLf & vbLf
            Else
                ' MB: and OIB: are padded to eight characters, so their values start in the same
                ' column as the name.
                IspisniString &= "MB:     " & dt.Rows(0).Item("MB") & vbLf
                IspisniString &= "OIB:    " & dt.Rows(0).Item("PB") & vbLf & vbLf

            End If


            ' The vehicle booklet issuer and serial number come from the same customer row, each
            ' under its own caption line.
            If DizelLozUlje Then
                IspisniString &= ml_string(87, "Izdavatelj knjižice vozila:") & vbLf
                IspisniString &= dt.Rows(0).Item("IzdavateljKnjiziceVozila") & vbLf
                IspisniString &= ml_string(88, "Serijski broj knjižice vozila:") & vbLf
                IspisniString &= dt.Rows(0).Item("SerijskiBrojKnjiziceVozila") & vbLf & vbLf
            End If


        End If
        dt = Nothing

        Return IspisniString
    End Function
    ''' <summary>
    ''' Prints the customer block for invoice number BrojR1. It reads Adresar restricted to Kupac=1
    ''' rather than AdresarEvidencijski, and takes the name from NazivTvrtke.
    ''' </summary>
    Private Sub ZaglavljeR1_virmanWIN(ByVal IDKupca As Long, ByVal BrojR1 As Long)
        Dim IspisniString As String = ""
        Try
            Dim dt As DataTable = modSmartOffice.SelectResult("Select * from Adresar Where Kupac=1 and ID=" & IDKupca)
            If dt.Rows.Count > 0 Then
                p.Print()
                ' Without ESCslip the title path runs; with ESCslip only the BROJ RAČUNA line with
                ' BrojR1 is printed in its place.
                If IsNothing(myPrinter.ESCslip) Then
                    If Prije_01072013 Then
                        IspisniString = POS_Sredina(ml_string(6000, "R A Č U N  R - 1 ") & ml_string(6001, " B R: ") & BrojR1, False, myPrinter.ZnakovaUredu)
                        p.Print()
                    Else
                        If mR12 = 1 Then
                            POS_Sredina(ml_string(5141, "OTPREMNICA / RAČUN"), False, myPrinter.ZnakovaUredu)
                            p.Print()
                        ElseIf mR12 = 2 Then
                            POS_Sredina(ml_string(5141, "OTPREMNICA / RAČUN") & ml_string(6002, " R-2"), False, myPrinter.ZnakovaUredu)
                            p.Print()

                            Dim upit As String = ml_string(5138, "Obračun prema naplaćenoj naknadi, po čl.197 st.4 Pravilnika o PDV-u")

                            If Len(upit) > myPrinter.ZnakovaUredu Then
                                Dim BrojSkokova As Integer = CInt(Math.Ceiling(Len(upit) / myPrinter.ZnakovaUredu))

                                Dim i As Integer
                                For i = 0 To BrojSkokova - 1
                                    If i = 0 Then
                                        p.Print(Mid(upit, 1, myPrinter.ZnakovaUredu))
                                    ElseIf i = BrojSkokova - 1 Then
                                        p.Print(Mid(upit, myPrinter.ZnakovaUredu * i + 1, myPrinter.ZnakovaUredu))


                                        Dim ostatak As Integer = 0

                                        ostatak = Len(upit) - (myPrinter.ZnakovaUredu * BrojSkokova)

                                        If ostatak > 0 Then
                                            p.Print(Right(upit, ostatak))
                                        End If

                                    Else
                                        p.Print(Mid(upit, myPrinter.ZnakovaUredu * i + 1, myPrinter.ZnakovaUredu))
                                    End If
                                Next
                            End If
                        End If
                    End If
                Else
                    p.Print(ml_string(6003, "BROJ RAČUNA: ") & BrojR1)
                End If
                p.Print()
                ' CurrentX is reset to 0 before each label and set to 1000 before each value, so
                ' labels start at 0 and values share one position.
                p.CurrentX = 0
                If mDrzava = Drzave.Slovenija Then
                    p.Write(ml_string(6004, "Stranka : "))
                Else
                    p.Write(ml_string(5999, "Kupac : "))
                End If

                p.CurrentX = 1000

                ' The company name is cut to ZnakovaUredu - 8 characters, as in the raw header,
                ' while the other fields are printed whole.
                p.Print(Mid(dt.Rows(0).Item("NazivTvrtke"), 1, myPrinter.ZnakovaUredu - 8))
                p.CurrentX = 1000
                p.Print(dt.Rows(0).Item("Adresa"))
                p.CurrentX = 1000
                p.Print(dt.Rows(0).Item("PTT") & " " & dt.Rows(0).Item("Grad"))
                p.CurrentX = 1000
                p.Print(dt.Rows(0).Item("Drzava"))
                If mDrzava = Drzave.Slovenija Then
                    p.CurrentX = 0
                    p.Write(ml_string(5997, "DDV ID:"))
                    p.CurrentX = 1000
                    p.Print(dt.Rows(0).Item("PB"))
                Else
                    p.CurrentX = 0
                    p.Write("MB:")
                    p.CurrentX = 1000
                    p.Print(dt.Rows(0).Item("MB"))
                    p.CurrentX = 0
                    p.Write("OIB:")
                    p.CurrentX = 1000
                    p.Print(dt.Rows(0).Item("PB"))
                End If


            End If
            dt = Nothing
            p.Print()
        Catch ex As Exception
            ' Any exception, including a failed query, is shown in a message box titled with the
            ' routine name. The rest of the block, including the closing p.Print(), is then
            ' skipped.
            XtraMessageBox.Show(ex.Message, ml_string(6005, "ZaglavljeR1_virman (WIN)"), MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
    End Sub


End Module
