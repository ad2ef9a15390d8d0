' Builds the company header, the trailer and the receipt-number line of a POS receipt in two modes
' chosen by mRawIspis. In raw mode each builder returns text with ESC/P bold and unbold sequences
' from myPrinter, centred to myPrinter.ZnakovaUredu characters, for the caller to send on.
' Otherwise Trailer, ParagonBlok and ZaglavljeFirme hand off to their WIN counterparts, which
' write straight through p and return an empty string. Both modes read the same module state: the
' Hea1 to Hea5 and Tra1 to Tra5 lines with their Bold flags, myPrinter settings, and mMT for the
' registration query. POS_Sredina is shared by both modes and itself branches on mRawIspis.
Imports System.IO
Imports System.Data.SqlClient
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports System.Drawing.Printing
Imports System.ServiceModel

Partial Module modPOSIspisi

    ''' <summary>
    ''' Read by ZaglavljeFirme in raw mode as an array of character codes, which are sent to
    ''' POSIspis before the header text is built.
    ''' </summary>
    Private Init As Object

#Region "ESC/P Ispis"

    ''' <summary>
    ''' Turns an array of character codes into a string one Chr per element, so myPrinter.ESCBold
    ''' and ESCUnBold can be concatenated into receipt text. Nothing gives an empty string, so
    ''' printers without a configured sequence add nothing.
    ''' </summary>
    Private Function ESC2String(ByVal escsekvence As Array) As String

        Dim ESC_String As String, i As Integer

        If IsNothing(escsekvence) = True Then
            ESC2String = ""
            Exit Function
        End If

        Try

            ESC_String = ""
            ' Any element that Chr cannot convert lands in the Catch below, and the whole sequence
            ' is then dropped rather than sent half-built.
            For i = 0 To UBound(escsekvence)
                ESC_String = ESC_String & Chr(escsekvence(i))
            Next

            ESC2String = ESC_String

        Catch ex As Exception
            ESC2String = ""
        End Try

    End Function

    ''' <summary>
    ''' In the non-raw mode this prints the centred text itself and returns an empty string, so
    ''' callers in that mode ignore the result. In raw mode it returns the text with leading spaces
    ''' and no line feed. Text wider than the line is returned unpadded.
    ''' </summary>
    Private Function POS_Sredina(ByVal tekst As String, Optional ByVal Bold As Boolean = False, Optional ByVal Znakova As Integer = 0) As String
        If mRawIspis = False Then
            p.CurrentX = p.ScaleWidth / 2 - p.TextWidth(tekst) / 2
            p.Print(tekst)
            Return ""
        End If

        Dim Razmak As Integer = 0, i As Integer, LenTekst As Integer
        Dim POSTekst As String
        POSTekst = ""
        LenTekst = Len(tekst)
        ' Bold characters take two columns on the printer, so width is counted double for bold
        ' lines.
        If Bold = True Then LenTekst = LenTekst * 2

        If LenTekst > myPrinter.ZnakovaUredu Then
            POSTekst = tekst
        Else
            ' The Double result is rounded into an Integer, with halves going to the even
            ' neighbour. With ZnakovaUredu 32 and the 5-character text ABCDE, (32-5)/2 = 13.5
            ' becomes 14 spaces.
            Razmak = (myPrinter.ZnakovaUredu - LenTekst) / 2
            ' Under bold each space is also double width, so the padding is halved again. With
            ' bold ABCDE on 32 columns, LenTekst 10 gives 11, and 11/2 = 5.5 rounds to 6 spaces.
            If Bold = True Then Razmak = Razmak / 2

            For i = 1 To Razmak
                POSTekst = POSTekst + " "
            Next i

            POSTekst = POSTekst + tekst
        End If

        Return POSTekst
    End Function

    ''' <summary>
    ''' Returns the contents of Festival.txt from the current directory, or an empty string when the
    ''' file is absent.
    ''' </summary>
    Private Function IspisIzFilea() As String
        Dim readText As String = "", Tekst As String
        If Dir("Festival.txt") = "" Then Return ""
        Try
            Using reader As New System.IO.StreamReader(My.Computer.FileSystem.CurrentDirectory & "/Festival.txt")
                ' The Nothing check comes after the append, so the final failed read still adds
                ' one vbLf. Lines A and B therefore give A, B and an extra empty line, and the two
                ' line feeds below then follow.
                Do : Tekst = reader.ReadLine
                    readText = readText & Tekst & vbLf
                    If Tekst Is Nothing Then Exit Do
                Loop
                reader.Close()
            End Using

            If readText <> "" Then readText = readText & vbLf & vbLf
        Catch ex As Exception
            ' A read error is reported to the user, and whatever was read before it is still
            ' returned.
            XtraMessageBox.Show(ml_string(5959, "GREŠKA PRI ISPISU Festival.txt") & vbCrLf & vbCrLf & ex.Message, ml_string(4985, "ISPIS"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return readText
    End Function
#End Region

    ''' <summary>
    ''' Raw-mode trailer: a dashed rule, the footer lines, an optional signature block, optional
    ''' registration data, and a closing vendor line, all joined with vbLf.
    ''' </summary>
    Private Function Trailer(Optional ByVal Potpis As Boolean = False, Optional ByVal IspisiPodaciORegi As Boolean = False, Optional ByVal ImeOperatera As String = "", Optional ByVal Virman As Boolean = False) As String
        If mRawIspis = False Then
            TrailerWIN(Potpis, IspisiPodaciORegi, ImeOperatera, Virman)
            Return ""
        End If

        'MonoESC 29.10.2009
        Dim s As String, i As Integer

        s = ""
        ' The rule is exactly one printer line wide, one dash per character column.
        For i = 1 To myPrinter.ZnakovaUredu
            s = s & "-"
        Next

        s = s & vbLf

        ' The bold or unbold sequence is emitted before each footer slot even when that slot's
        ' text is empty. Each line therefore starts in the state its own flag asks for, whatever
        ' the previous slot left.
        If myPrinter.PrintajFooter = True Then
            If BoldTra1 = True Then
                s = s & ESC2String(myPrinter.ESCBold)
            Else
                s = s & ESC2String(myPrinter.ESCUnBold)
            End If

            If Len(Tra1) > 0 Then s = s & POS_Sredina(Tra1, BoldTra1, myPrinter.ZnakovaUredu) & vbLf

            If BoldTra2 = True Then
                s = s & ESC2String(myPrinter.ESCBold)
            Else
                s = s & ESC2String(myPrinter.ESCUnBold)
            End If

            If Len(Tra2) > 0 Then s = s & POS_Sredina(Tra2, BoldTra2, myPrinter.ZnakovaUredu) & vbLf

            If BoldTra3 = True Then
                s = s & ESC2String(myPrinter.ESCBold)
            Else
                s = s & ESC2String(myPrinter.ESCUnBold)
            End If

            If Len(Tra3) > 0 Then s = s & POS_Sredina(Tra3, BoldTra3, myPrinter.ZnakovaUredu) & vbLf

            If BoldTra4 = True Then
                s = s & ESC2String(myPrinter.ESCBold)
            Else
                s = s & ESC2String(myPrinter.ESCUnBold)
            End If

            If Len(Tra4) > 0 Then s = s & POS_Sredina(Tra4, BoldTra4, myPrinter.ZnakovaUredu) & vbLf

            If BoldTra5 = True Then
                s = s & ESC2String(myPrinter.ESCBold)
            Else
                s = s & ESC2String(myPrinter.ESCUnBold)
            End If

            If Len(Tra5) > 0 Then s = s & POS_Sredina(Tra5, BoldTra5, myPrinter.ZnakovaUredu) & vbLf

            ' Only the last slot can leave bold switched on here, so it is switched off before the
            ' signature and registration text.
            If BoldTra5 = True Then
                s = s & ESC2String(myPrinter.ESCUnBold)
            End If
        End If


        If Potpis = True Then
            s = s & vbLf
            s = s & vbLf
            s = s & vbLf

            ' The blank lines above leave room to sign above the underscore line.
            s = s & POS_Sredina("________________________", False, myPrinter.ZnakovaUredu)
            s = s & vbLf
            s = s & POS_Sredina(ml_string(5960, "Potpis / Signature"), False, myPrinter.ZnakovaUredu)
            s = s & vbLf
            ' In this mode the dispatcher line is printed whenever Virman is set, even with an
            ' empty ImeOperatera.
            If Virman = True Then
                s = s & POS_Sredina(ml_string(5961, "Otpremio: ") & ImeOperatera, False, myPrinter.ZnakovaUredu)
            End If

            s = s & vbLf
        End If

        s = s & vbLf
        Dim dt As DataTable = Nothing
        If IspisiPodaciORegi = True Then
            ' Reads the registration text of the current mMT row. It is added only when a row
            ' exists and its field is non-empty, followed by a blank line.
            dt = SelectResult("Select PodaciORegi from MT where MT=" & mMT, Nothing, True)
            If dt.Rows.Count > 0 Then
                If Len(dt.Rows(0)("PodaciORegi")) > 0 Then
                    s = s & ml_string(5962, "Podaci o registraciji:") & vbLf
                    s = s & dt.Rows(0)("PodaciORegi") & vbLf & vbLf
                End If
            End If
        End If

        ' Lines of 40 or more columns also get the program name and Major.Minor.Build of the
        ' running assembly. Narrower lines get only the site address, so it is not split.
        If myPrinter.ZnakovaUredu >= 40 Then
            s = s & POS_Sredina("SmartOFFICE v" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & " www.vendor.example", False, myPrinter.ZnakovaUredu)
        Else
            s = s & POS_Sredina("www.vendor.example", False, myPrinter.ZnakovaUredu)
        End If

        Return s & vbLf & vbLf

    End Function

    ''' <summary>
    ''' Drawn counterpart of Trailer, called only from Trailer when mRawIspis is False. Each
    ''' POS_Sredina call here prints its line directly, so the string s stays empty.
    ''' </summary>
    Private Sub TrailerWIN(Optional ByVal Potpis As Boolean = False, Optional ByVal IspisiPodaciORegi As Boolean = False, Optional ByVal ImeOperatera As String = "", Optional ByVal Virman As Boolean = False)
        'MonoESC 29.10.2009
        Dim s As String = ""

        ' A single rule separates the trailer from the receipt body. The header uses the double
        ' one.
        POSCrtaWIN(False)

        If myPrinter.PrintajFooter = True Then
            ' The font is set once so that the FontBold and FontSize changes below apply to Arial
            ' Narrow. Bold lines use size 14 and the others size 10.
            p.Font = New System.Drawing.Font("Arial Narrow", 12, FontStyle.Bold)

            p.CurrentX = 0
            If BoldTra1 = True Then
                p.FontBold = True
                p.FontSize = 14
            Else
                p.FontBold = False
                p.FontSize = 10
            End If

            If Len(Tra1) > 0 Then s = POS_Sredina(Tra1, BoldTra1, myPrinter.ZnakovaUredu)

            If BoldTra2 = True Then
                p.FontBold = True
                p.FontSize = 14
            Else
                p.FontBold = False
                p.FontSize = 10
            End If
            If Len(Tra2) > 0 Then s = POS_Sredina(Tra2, BoldTra2, myPrinter.ZnakovaUredu)

            If BoldTra3 = True Then
                p.FontBold = True
                p.FontSize = 14
            Else
                p.FontBold = False
                p.FontSize = 10
            End If
            If Len(Tra3) > 0 Then s = POS_Sredina(Tra3, BoldTra3, myPrinter.ZnakovaUredu)

            If BoldTra4 = True Then
                p.FontBold = True
                p.FontSize = 14
            Else
                p.FontBold = False
                p.FontSize = 10
            End If
            If Len(Tra4) > 0 Then s = POS_Sredina(Tra4, BoldTra4, myPrinter.ZnakovaUredu)

            If BoldTra5 = True Then
                p.FontBold = True
                p.FontSize = 14
            Else
                p.FontBold = False
                p.FontSize = 10
            End If
            If Len(Tra5) > 0 Then s = POS_Sredina(Tra5, BoldTra5, myPrinter.ZnakovaUredu)

            ' Returns to regular size 10 so the later text is not drawn at the bold size.
            If BoldTra5 = True Then
                p.FontBold = False
                p.FontSize = 10
            End If

        End If

        If Potpis = True Then
            p.Print()
            p.Print()
            p.Print()

            s = POS_Sredina("________________________", False, myPrinter.ZnakovaUredu)
            p.Print()
            s = POS_Sredina(ml_string(5960, "Potpis / Signature"), False, myPrinter.ZnakovaUredu)
            p.Print()
            If Virman = True Then
                ' Unlike the raw path, the dispatcher line is skipped when ImeOperatera is empty,
                ' while the Print below still adds its blank line.
                If ImeOperatera <> "" Then
                    s = POS_Sredina(ml_string(5961, "Otpremio: ") & ImeOperatera, False, myPrinter.ZnakovaUredu)
                End If
            End If
            p.Print()

        End If

        p.Print()
        Dim dt As DataTable = Nothing
        If IspisiPodaciORegi = True Then
            dt = SelectResult("Select PodaciORegi from MT where MT=" & mMT, Nothing, True)
            If dt.Rows.Count > 0 Then
                If Len(dt.Rows(0)("PodaciORegi")) > 0 Then
                    p.Write(ml_string(5962, "Podaci o registraciji:"))
                    p.Print()

                    Dim Podaci As String = dt.Rows(0)("PodaciORegi")
                    ' Registration text longer than one line is cut into ZnakovaUredu-wide chunks,
                    ' because Print does not wrap it.
                    If Len(Podaci) > myPrinter.ZnakovaUredu Then
                        ' This is rounded division, not truncation. With width 32: 70 characters
                        ' gives 2 lines plus a 6-character remainder, 50 gives 2 (1.5625 rounds
                        ' up), and 40 gives 1.
                        Dim BrojLinija As Integer = Len(Podaci) / myPrinter.ZnakovaUredu, Linija As Integer
                        For Linija = 0 To BrojLinija - 1
                            If Linija = 0 AndAlso BrojLinija > 1 Then
                                p.Print(Mid(Podaci, 1, myPrinter.ZnakovaUredu))
                            ElseIf Linija = BrojLinija - 1 Then
                                p.Print(Mid(Podaci, myPrinter.ZnakovaUredu * Linija + 1, myPrinter.ZnakovaUredu))
                                ' This covers characters left after BrojLinija full chunks. For 70
                                ' characters on 32 columns, 70-64 = 6, so the last 6 characters
                                ' print on their own line. For 50 the value is negative and
                                ' nothing more prints, since Mid already gave characters 33 to 50.
                                Dim OstatakLinija As Integer = Len(Podaci) - (myPrinter.ZnakovaUredu * BrojLinija)
                                If OstatakLinija > 0 Then p.Print(Right(Podaci, OstatakLinija))
                            Else
                                p.Print(Mid(Podaci, myPrinter.ZnakovaUredu * Linija + 1, myPrinter.ZnakovaUredu))
                            End If
                        Next
                    Else
                        p.Print(Mid(Podaci, 1, myPrinter.ZnakovaUredu))
                    End If

                    p.Print()
                End If
            End If
        End If

        ' The vendor line is drawn at size 9 and printed by POS_Sredina, then the size is restored
        ' to 10.
        p.FontSize = 9
        s = POS_Sredina("SmartOFFICE v" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & " www.vendor.example", False, myPrinter.ZnakovaUredu)

        p.FontSize = 10
    End Sub

    ''' <summary>
    ''' Leaves an 80-unit gap, draws a line the full ScaleWidth at that height, optionally a second
    ''' one 50 units lower, then moves down 50 more and back to column 0 so the next text starts
    ''' clear of the rule.
    ''' </summary>
    Private Sub POSCrtaWIN(Optional ByVal Dupla As Boolean = False)
        p.CurrentX = 0
        p.CurrentY = p.CurrentY + 80
        p.Line(p.ScaleWidth, p.CurrentY)

        If Dupla = True Then
            p.CurrentX = 0
            p.CurrentY = p.CurrentY + 50
            p.Line(p.ScaleWidth, p.CurrentY)
        End If

        p.CurrentX = 0
        p.CurrentY = p.CurrentY + 50
    End Sub

    ''' <summary>
    ''' Raw mode returns the localized label, the number and one vbLf. Otherwise the line is drawn
    ''' directly and the result is empty.
    ''' </summary>
    Private Function ParagonBlok(ByVal ParagonBroj As String) As String
        If mRawIspis = False Then
            ParagonBlokWIN(ParagonBroj)
            Return ""
        End If

        Dim s As String = ""
        s = s & ml_string(5963, "Paragon br.: ") & ParagonBroj & vbLf
        Return s
    End Function

    Private Sub ParagonBlokWIN(ByVal ParagonBroj As String)
        p.CurrentX = 0
        p.FontBold = False
        p.FontSize = 9
        ' Write keeps the position on the same line, so the number at size 9.5 follows the label.
        ' The closing Print ends the line.
        p.Write(ml_string(5963, "Paragon br.: "))
        p.FontSize = 9.5
        p.Write(ParagonBroj)

        p.Print()
    End Sub

    ''' <summary>
    ''' Drawn counterpart of the raw header, with the same per-slot bold and size rules as
    ''' TrailerWIN. It ends with a double rule.
    ''' </summary>
    Private Sub ZaglavljeFirmeWIN()
        Dim s As String
        Try
            s = ""

            p.Font = New System.Drawing.Font("Arial Narrow", 12, FontStyle.Bold)

            p.CurrentX = 0

            If BoldHea1 = True Then
                p.FontBold = True
                p.FontSize = 14
            Else
                p.FontBold = False
                p.FontSize = 10
            End If

            If Len(Hea1) > 0 Then s = POS_Sredina(Hea1, BoldHea1, myPrinter.ZnakovaUredu)

            If BoldHea2 = True Then
                p.FontBold = True
                p.FontSize = 14
            Else
                p.FontBold = False
                p.FontSize = 10
            End If
            If Len(Hea2) > 0 Then s = POS_Sredina(Hea2, BoldHea2, myPrinter.ZnakovaUredu)

            If BoldHea3 = True Then
                p.FontBold = True
                p.FontSize = 14
            Else
                p.FontBold = False
                p.FontSize = 10
            End If
            If Len(Hea3) > 0 Then s = POS_Sredina(Hea3, BoldHea3, myPrinter.ZnakovaUredu)

            If BoldHea4 = True Then
                p.FontBold = True
                p.FontSize = 14
            Else
                p.FontBold = False
                p.FontSize = 10
            End If
            If Len(Hea4) > 0 Then s = POS_Sredina(Hea4, BoldHea4, myPrinter.ZnakovaUredu)

            If BoldHea5 = True Then
                p.FontBold = True
                p.FontSize = 14
            Else
                p.FontBold = False
                p.FontSize = 10
            End If
            If Len(Hea5) > 0 Then s = POS_Sredina(Hea5, BoldHea5, myPrinter.ZnakovaUredu)

            POSCrtaWIN(True)

        Catch ex As Exception
            ' Any drawing error is reported in a message box and the rest of the header is
            ' skipped.
            XtraMessageBox.Show(ml_string(5964, "Greška - zaglavlje firme (WIN)!"), ml_string(5965, "Zaglavlje"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Raw header: the Init codes are sent first on their own, then the five header slots are
    ''' centred with bold sequences, and a rule of "=" closes the block.
    ''' </summary>
    Private Function ZaglavljeFirme() As String
        'MonoESC 29.10.2009
        If mRawIspis = False Then
            ZaglavljeFirmeWIN()
            Return ""
        End If

        Dim s, xs As String, i As Integer

        Try
            s = ""
            ' The codes are sent only when Init has more than one element. If UBound fails, for
            ' example when Init holds no array, the Catch returns an empty header.
            If UBound(Init) > 0 Then
                xs = ""
                For i = 0 To UBound(Init)
                    xs = xs & Chr(Init(i))
                Next

                ' The Init string goes straight to POSIspis rather than into the returned text.
                ' The caller receives only the header lines.
                POSIspis(xs, True, "")
            End If

            ' Resetting s here means the returned text starts with the first bold or unbold
            ' sequence.
            s = ""

            If BoldHea1 = True Then
                s = s & ESC2String(myPrinter.ESCBold)
            Else
                s = s & ESC2String(myPrinter.ESCUnBold)
            End If

            If Len(Hea1) > 0 Then s = s & POS_Sredina(Hea1, BoldHea1, myPrinter.ZnakovaUredu) & vbLf

            If BoldHea2 = True Then
                s = s & ESC2String(myPrinter.ESCBold)
            Else
                s = s & ESC2String(myPrinter.ESCUnBold)
            End If

            If Len(Hea2) > 0 Then s = s & POS_Sredina(Hea2, BoldHea2, myPrinter.ZnakovaUredu) & vbLf

            If BoldHea3 = True Then
                s = s & ESC2String(myPrinter.ESCBold)
            Else
                s = s & ESC2String(myPrinter.ESCUnBold)
            End If

            If Len(Hea3) > 0 Then s = s & POS_Sredina(Hea3, BoldHea3, myPrinter.ZnakovaUredu) & vbLf

            If BoldHea4 = True Then
                s = s & ESC2String(myPrinter.ESCBold)
            Else
                s = s & ESC2String(myPrinter.ESCUnBold)
            End If

            If Len(Hea4) > 0 Then s = s & POS_Sredina(Hea4, BoldHea4, myPrinter.ZnakovaUredu) & vbLf

            If BoldHea5 = True Then
                s = s & ESC2String(myPrinter.ESCBold)
            Else
                s = s & ESC2String(myPrinter.ESCUnBold)
            End If

            If Len(Hea5) > 0 Then s = s & POS_Sredina(Hea5, BoldHea5, myPrinter.ZnakovaUredu) & vbLf

            ' As in the trailer, bold left on by the last slot is switched off before the rule.
            If BoldHea5 = True Then
                s = s & ESC2String(myPrinter.ESCUnBold)
            End If


            ' The "=" rule is one line wide, which tells it apart from the "-" rule that opens the
            ' trailer.
            For i = 1 To myPrinter.ZnakovaUredu
                s = s & "="
            Next

            Return s & vbLf

        Catch ex As Exception
            Return ""
        End Try

    End Function

End Module
