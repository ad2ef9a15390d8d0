' Prints a POS receipt for one bill. IspisRačuna reads the printer settings from Config, then the
' bill header, payment and operator rows from the open or the closed tables. It joins the company
' header, customer block, bill data, items, totals, note, fiscal codes, paragon block and trailer
' into one string. POSIspis serves two roles: called with NeIspisuj True it hands text back for
' assembly, and called with False it maps Croatian letters and sends the bytes raw. Module fields
' set at the start of IspisRačuna (raw flag, Windows printer name, myPrinter) are read by the
' helpers. When a slip sequence is set, mPrinter alternates between two printers across receipts.
Imports System.IO

Partial Module modPOSIspisi

#Region "ESC sekvence"
    ''' <summary>
    ''' Printer number passed to InitBrivovik; it starts at 1 and changes at the end of IspisRačuna
    ''' only when myPrinter.ESCslip is set.
    ''' </summary>
    Dim mPrinter As Integer = 1
    ''' <summary>
    ''' Its fields (PrintajHeader, ZnakovaUredu, Feed, FeedSlipHeader, ESCNož, ESCslip and the ESC
    ''' arrays) drive the layout and control bytes used throughout this module.
    ''' </summary>
    Private myPrinter As ESC_Sekvence
    Private myFiskalizirano As Boolean
    ''' <summary>
    ''' When True, the whole receipt is assembled into sLine and sent raw in one POSIspis call. When
    ''' False, the note and document end go through the VB6-compatible Printer p.
    ''' </summary>
    Private mRawIspis As Boolean
    Private mIDPrintera As Integer
    ''' <summary>
    ''' Default target for POSIspis when no printer name is passed; it is refreshed from Config on
    ''' every IspisRačuna call.
    ''' </summary>
    Private mWINNazivPrintera As String

    Private mMT As Integer
    Private mKasa As Integer

    'textovi za zaglavlje
    Dim Hea1 As String, Hea2 As String, Hea3 As String, Hea4 As String, Hea5 As String
    Dim BoldHea1 As Boolean, BoldHea2 As Boolean, BoldHea3 As Boolean, BoldHea4 As Boolean, BoldHea5 As Boolean

    'textovi za trailer
    Dim Tra1 As String, Tra2 As String, Tra3 As String, Tra4 As String, Tra5 As String
    Dim BoldTra1 As Boolean, BoldTra2 As Boolean, BoldTra3 As Boolean, BoldTra4 As Boolean, BoldTra5 As Boolean

    Public Sub IspisRačuna(ByVal MT As Integer,
                           ByVal Kasa As Integer,
                           ByVal IDRačuna As Long,
                           Optional ByVal IspisStola As Boolean = False,
                           Optional ByVal Storno As Boolean = False,
                           Optional ByVal Kopija As Boolean = False,
                           Optional ByVal BezNoža As Boolean = False,
                           Optional ByVal Zakljuceni As Boolean = False,
                           Optional ByVal OtvaranjeLadice As Boolean = True,
                           Optional ByVal KontrolnaTraka As Boolean = False,
                           Optional ByVal StavkeDetaljnoTekst As String = "",
                           Optional ByVal Dostava As Boolean = False,
                           Optional ByVal OslobodjenoPoreza As Boolean = False,
                           Optional ByVal R1GotovinskiCrtice As Boolean = False,
                           Optional ByVal ExportToFile As Boolean = False,
                           Optional ByVal ExportToFileZadnjiRacun As Boolean = False,
                           Optional ByVal PansionskaPrehrana As Boolean = False)

        ' Fiscal codes (ZKI/JIR) are considered only when mDrzava is 0.
        If mDrzava = 0 Then myFiskalizirano = True Else myFiskalizirano = False


        ' Only the first Config row is used. With no row the user is told to set up the POS
        ' printer and nothing prints.
        Dim ds As DataTable = SelectResult("Select RAWPOSIspis,POSPrinterID,WINNazivPrintera from Config", Nothing, True)
        If ds.Rows.Count = 0 Then
            Poruka(ml_string(5953, "POSTAVITE POSTAVKE ZA POS PRINTER"))
            Application.DoEvents()
            Exit Sub
        End If

        mRawIspis = ds.Rows(0)("RAWPOSIspis")
        mIDPrintera = ds.Rows(0)("POSPrinterID")
        mWINNazivPrintera = ds.Rows(0)("WINNazivPrintera")
        mMT = MT
        mKasa = Kasa

        InitBrivovik(mPrinter)

        Dim mSlogGlava As DataTable = Nothing
        Dim mOperater As DataTable = Nothing
        Dim mSlogPlacanja As DataTable
        Dim mVrstaPlacanja As DataTable = Nothing
        Dim i As Integer = 0
        Dim Platni_U_Virmanu As Boolean = False
        Dim Ukupno_Plaćanja_U_Virmanim As Boolean = False
        Dim sLine As String = ""
        Dim Klijent_U_PoslDanu As Boolean = False
        Dim IDSobe As Long = 0
        Dim Paragon_SamoZaduzuje As Boolean = False
        Dim ImeOperatera As String = ""
        Dim PrezimeOperatera As String = ""
        Dim BrParagona As String = ""

        ' Zakljuceni selects the closed-bill tables (MprGlava/MprPlacanja) instead of the open
        ' ones (RacuniG/RacuniP). The same choice is repeated for the full reads below.
        If Zakljuceni = True Then
            mSlogGlava = SelectResult("Select Datum, BrojR1,Kupac,Operater,ParagonBrRacun from MprGlava where ID=" & CStr(IDRačuna), Nothing, True)
        Else
            mSlogGlava = SelectResult("Select Datum, BrojR1,Kupac,Operater,ParagonBrRacun from RacuniG where ID=" & CStr(IDRačuna), Nothing, True)
        End If
        ' An unknown bill ID returns quietly here, as the row-count check further down does.
        If mSlogGlava.Rows.Count = 0 Then Exit Sub
        ' An operator ID with no Operateri row still prints, with "???" for both names.
        mOperater = SelectResult("Select ImeOperatera,ImeOper,PrezimeOper from Operateri where ID=" & mSlogGlava.Rows(0)("Operater"), Nothing, True)
        'Uhvati operatera
        If mOperater.Rows.Count > 0 Then
            ImeOperatera = CStr(mOperater.Rows(0)("ImeOperatera"))
            PrezimeOperatera = mOperater.Rows(0)("ImeOper") & " " & mOperater.Rows(0)("PrezimeOper")
        Else
            ImeOperatera = "???"
            PrezimeOperatera = "???"
        End If


        If Len(mSlogGlava.Rows(0)("ParagonBrRacun")) > 0 Then
            BrParagona = CStr(mSlogGlava.Rows(0)("ParagonBrRacun"))
        End If

        ' Prije_01072013 is a module field, so it is reset from the bill date on each call and the
        ' value persists afterwards.
        If mSlogGlava.Rows(0)("Datum") < DateSerial(2013, 7, 1) Then
            Prije_01072013 = True
        Else
            Prije_01072013 = False
        End If

        ' A nonzero Kupac marks payment by transfer to the customer; a nonzero BrojR1 additionally
        ' selects the transfer (virman) item and total layouts below.
        If mSlogGlava.Rows(0)("Kupac") <> 0 Then 'onda se radi o PO sa ZKI JIR u kojem se radi prenos zaduzenja na kupca
            If mSlogGlava.Rows(0)("BrojR1") <> 0 Then Platni_U_Virmanu = True
            Ukupno_Plaćanja_U_Virmanim = True
        End If

        If mRawIspis Then
            sLine = sLine & ESC2String(myPrinter.ESCkontrolna)
            sLine = sLine & ESC2String(myPrinter.ESCslip)
        End If

        ' IIf evaluates both branches, so ZaglavljeFirme and POSIspis run even when PrintajHeader
        ' is False; only the result is dropped.
        sLine = sLine & IIf(myPrinter.PrintajHeader, POSIspis(ZaglavljeFirme(), True), "")


        ' For slip printing, bold is switched off and FeedSlipHeader blank lines separate the
        ' header from the body.
        If mRawIspis Then
            If Not IsNothing(myPrinter.ESCslip) Then
                sLine = sLine & ESC2String(myPrinter.ESCUnBold)
                For i = 1 To CInt(myPrinter.FeedSlipHeader)
                    sLine = sLine & vbLf
                Next
            End If
        End If

        Try
            If Zakljuceni Then
                ' These full-row reads replace the narrow header read above; Napomena, ZKI, JIR
                ' and IDOrg come only from them. The payment type is taken from the first payment
                ' row.
                mSlogGlava = SelectResult("Select * from MprGlava where ID=" & IDRačuna, Nothing, True)
                mSlogPlacanja = SelectResult("Select * from MprPlacanja where ID=" & IDRačuna, Nothing, True)
                If mSlogPlacanja.Rows.Count > 0 Then mVrstaPlacanja = SelectResult("Select * from VrstePlacanja where ID=" & mSlogPlacanja.Rows(0)("IDPlacanja"), Nothing, True)
            Else
                mSlogGlava = SelectResult("Select * from RacuniG where ID=" & IDRačuna, Nothing, True)
                mSlogPlacanja = SelectResult("Select * from RacuniP where ID=" & IDRačuna, Nothing, True)
                If mSlogPlacanja.Rows.Count > 0 Then mVrstaPlacanja = SelectResult("Select * from VrstePlacanja where ID=" & mSlogPlacanja.Rows(0)("IDPlacanja"), Nothing, True)
            End If

            ' A bill with no payment row is not printed at all. Because of this check,
            ' mVrstaPlacanja is set whenever the code below runs.
            If mSlogGlava.Rows.Count = 0 Or mSlogPlacanja.Rows.Count = 0 Then
                mSlogGlava = Nothing
                mSlogPlacanja = Nothing
                Exit Sub
            End If

            If Not Zakljuceni Then
                IDSobe = mSlogGlava.Rows(0)("IDOrg")
            Else
                IDSobe = mSlogGlava.Rows(0)("ID")
            End If


            ' Same Kupac/BrojR1 test as above, now also adding the customer header. A transfer
            ' bill gets ZaglavljeR1_virman with the R1 number; any other customer bill gets
            ' ZaglavljeR1_mali.
            If mSlogGlava.Rows(0)("Kupac") <> 0 Then 'onda se radi o PO sa ZKI JIR u kojem se radi prenos zaduzenja na kupca 
                If mSlogGlava.Rows(0)("BrojR1") <> 0 Then
                    Platni_U_Virmanu = True
                    sLine = sLine & POSIspis(ZaglavljeR1_virman(mSlogGlava.Rows(0)("Kupac"),
                                                      mSlogGlava.Rows(0)("BrojR1")), True)
                Else
                    sLine = sLine & POSIspis(ZaglavljeR1_mali(mSlogGlava.Rows(0)("Kupac"),
                                                              R1GotovinskiCrtice,
                                                              Paragon_SamoZaduzuje), True)
                End If
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5954, "Greška pri ispisu računa !") & vbCrLf & ex.Message,
                                                       ml_string(2407, "Ispis računa"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try


        ' Every builder is wrapped in POSIspis(..., True), which returns its text unchanged for
        ' assembly; nothing is sent until the final call.
        sLine = sLine & POSIspis(
                PodaciRačuna(IDRačuna,
                IspisStola,
                Storno,
                Kopija,
                Zakljuceni,
                Dostava,
                PansionskaPrehrana), True)
        ' Always True by the time the item builders receive it.
        Klijent_U_PoslDanu = True


        ' A failed item build raises here: the receipt is not sent without its items.
        Try
            ' Both item builders receive the same bill ID, constant and flags; only the transfer
            ' case uses the virman variant.
            If Platni_U_Virmanu Then
                sLine = sLine & POSIspis(
                      IspisStavkeRačuna_Virman(
                      IDRačuna,
                      99999,
                      Klijent_U_PoslDanu,
                      Zakljuceni,
                      OslobodjenoPoreza), True
                    )

            Else
                sLine = sLine & POSIspis(
                   IspisStavkeRačuna(
                   IDRačuna,
                   99999,
                   Klijent_U_PoslDanu,
                   Zakljuceni,
                   StavkeDetaljnoTekst,
                   OslobodjenoPoreza), True
               )
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5954, "Greška pri ispisu računa !") & vbCrLf & ex.Message,
                                                       ml_string(2407, "Ispis računa"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try


        ' The customer ID is passed only for transfer bills; otherwise 0 is passed.
        sLine = sLine & POSIspis(
                IspisKrajaRačuna(
                IDRačuna,
                Platni_U_Virmanu,
                Zakljuceni,
                OslobodjenoPoreza,
                IIf(Platni_U_Virmanu, mSlogGlava.Rows(0)("Kupac"), 0)
                ), True)

        If Len(mSlogGlava.Rows(0)("Napomena")) > 0 Then
            Dim mNapomena As String = ""
            Dim mLenNapom As Integer = 0
            Dim ix As Integer
            ' In raw mode the note follows a dash line ZnakovaUredu characters wide. In Windows
            ' mode it goes straight to p, not into sLine.
            If mRawIspis Then
                For ix = 1 To CInt(myPrinter.ZnakovaUredu)
                    sLine = sLine & "-"
                Next
                sLine = sLine & vbLf
                sLine = sLine & mSlogGlava.Rows(0)("Napomena") & vbLf
            Else
                mNapomena = mSlogGlava.Rows(0)("Napomena")
                If Len(mNapomena) > myPrinter.ZnakovaUredu Then
                    ' The quotient is converted to Integer with rounding, so the loop count can
                    ' round up or down. For example, with 40 characters per line and a
                    ' 100-character note, 2.5 rounds to 2. Row 0 prints characters 1–40. Row 1,
                    ' the last, prints 41–80, then the remainder 100 − 80 = 20 prints characters
                    ' 81–100. If rounding goes up, the remainder is negative and nothing extra
                    ' prints.
                    mLenNapom = Len(mNapomena) / myPrinter.ZnakovaUredu
                    Dim as_TrenutniRed As Integer
                    For as_TrenutniRed = 0 To mLenNapom - 1
                        If as_TrenutniRed = 0 AndAlso mLenNapom > 1 Then
                            p.Print(Mid(mNapomena, 1, myPrinter.ZnakovaUredu))
                        ElseIf as_TrenutniRed = mLenNapom - 1 Then
                            p.Print(Mid(mNapomena, myPrinter.ZnakovaUredu * as_TrenutniRed + 1, myPrinter.ZnakovaUredu))
                            Dim PreostaloZnakova As Integer = 0
                            PreostaloZnakova = Len(mNapomena) - (myPrinter.ZnakovaUredu * mLenNapom)
                            If PreostaloZnakova > 0 Then
                                p.Print(Right(mNapomena, PreostaloZnakova))
                            End If
                        Else
                            p.Print(Mid(mNapomena, myPrinter.ZnakovaUredu * as_TrenutniRed + 1, myPrinter.ZnakovaUredu))
                        End If
                    Next
                Else
                    ' POSCrtaWIN is called only when the note fits on one line.
                    POSCrtaWIN(False)
                    p.Print(mNapomena)
                End If
            End If
        End If


        ' The ZKI/JIR block is added for payment kind 0 or 1, or when VrstaPlacanjaSeFiskalizira
        ' says the payment type is fiscalised.
        If myFiskalizirano Then
            Dim jeVrstaSeFiskalizira As Boolean = False
            If mVrstaPlacanja.Rows.Count > 0 Then
                jeVrstaSeFiskalizira = VrstaPlacanjaSeFiskalizira(mVrstaPlacanja.Rows(0)("ID"))
                If mVrstaPlacanja.Rows(0)("Vrsta") = 0 Or
                 mVrstaPlacanja.Rows(0)("Vrsta") = 1 Or
                 jeVrstaSeFiskalizira Then sLine = sLine & POSIspis(ZKI_JIR(mSlogGlava.Rows(0)("ZKI"), mSlogGlava.Rows(0)("JIR")), True)
            End If
        End If

        If BrParagona <> "" Then sLine = sLine & POSIspis(ParagonBlok(BrParagona), True)
        ' Trailer choice: payment kind 2 or 3 with a transfer bill passes the operator's full name
        ' and True flags. Kind 2 or 3 alone sets only the first flag. Transfer alone sets only the
        ' second. Every other case passes all False.
        If mVrstaPlacanja.Rows.Count > 0 Then
            If mVrstaPlacanja.Rows(0)("Vrsta") = 2 Or
             mVrstaPlacanja.Rows(0)("Vrsta") = 3 Then
                If Platni_U_Virmanu Or Ukupno_Plaćanja_U_Virmanim Then
                    sLine = sLine & POSIspis(Trailer(True, True, PrezimeOperatera, True), True)
                Else
                    sLine = sLine & POSIspis(Trailer(True, False, "", False), True)
                End If
            Else
                If Platni_U_Virmanu Or Ukupno_Plaćanja_U_Virmanim Then
                    sLine = sLine & POSIspis(Trailer(False, True, "", False), True)
                Else
                    sLine = sLine & POSIspis(Trailer(False, False, "", False), True)
                End If
            End If
        Else
            sLine = sLine & POSIspis(Trailer(False, False, "", False), True)
        End If

        ' In Windows mode the document is ended here; during file export only the call marked as
        ' the last bill ends it. In raw mode the cutter sequence is appended unless BezNoža is
        ' set, and the string is sent in one call.
        If Not mRawIspis Then
            If Not ExportToFile Then
                p.EndDoc()
            ElseIf ExportToFileZadnjiRacun Then
                p.EndDoc()
            End If
        Else
            If Not BezNoža Then sLine = sLine & POSIspis(KrajIspisa(), True)
            POSIspis(sLine, False)
        End If

        ' Labels print only for an original, open, non-storno, non-control-tape receipt, and only
        ' when IspisIzFilea returns text.
        If Not Kopija And Not Zakljuceni And Not Storno And Not KontrolnaTraka Then
            Dim TekstIspisaIzFilea As String = IspisIzFilea()
            If Not TekstIspisaIzFilea = "" Then
                'uhvati prvo kol napravi naliep
                Dim mNalepnica As DataTable = Nothing
                ' One label per started unit of total quantity. For example, quantities 1.5 and 2
                ' sum to 3.5, the ceiling gives 4, and so four labels print, each followed by the
                ' feed and cut from KrajIspisa.
                mNalepnica = SelectResult("select isnull(ceiling(SUM(Kolicina)),0) as Kol from RacuniS where ID=" & IDRačuna, Nothing, True)
                If mNalepnica.Rows.Count > 0 Then
                    If mNalepnica.Rows(0)("Kol") > 0 Then
                        For i = 0 To CInt(Convert.ToInt32(mNalepnica.Rows(0)("Kol")) - 1)
                            POSIspis(TekstIspisaIzFilea, False)
                            POSIspis(KrajIspisa, False)
                        Next
                    End If
                End If
            End If
        End If

        If mRawIspis Then
            ' This call sends immediately, because NeIspisuj defaults to False.
            If Not IsNothing(myPrinter.ESCslip) Then POSIspis(vbFormFeed) 'prebacite na sljedecu stranicu slipa!
        End If

        'promijeni prinfter ukoliko je slip
        If Not IsNothing(myPrinter.ESCslip) Then
            ' With a slip sequence set, mPrinter flips between 1 and 2, and the next receipt
            ' starts on that printer.
            If mPrinter = 1 Then
                mPrinter = 2
                InitBrivovik(2)
            Else
                mPrinter = 1
                InitBrivovik(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Turns each code in Init into a character with Chr and sends the result as one raw block. The
    ''' block is sent only when Init has more than one entry or its first entry is not empty.
    ''' </summary>
    Private Sub SamoInit()
        Try
            ' Init left as Nothing makes UBound throw, and the empty Catch swallows that, so
            ' nothing prints.
            If UBound(Init) > 0 OrElse Init(0) <> "" Then
                Dim mTextozaInit As String = ""
                For i As Integer = 0 To UBound(Init)
                    mTextozaInit = mTextozaInit & Chr(Init(i))
                Next
                POSIspis(mTextozaInit)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A single module-wide VB6-compatible printer. The Windows-mode note lines accumulate on it
    ''' until EndDoc in IspisRačuna.
    ''' </summary>
    Dim p As New Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer


    ''' <summary>
    ''' Builds ESC/POS GS commands for a barcode of the bill ID: module width (GS w), height (GS h),
    ''' HRI font (GS f) and HRI position (GS H). GS k with m = 4 sends the digits NUL-terminated.
    ''' </summary>
    Private Function BarcodeMaliRacun(ByVal mIDRacuna As Long) As String
        Dim tt As String = ""
        Const GS As Byte = 29

        ' Width and height come from the user settings under "Param", with defaults 1 and 100. A
        ' non-numeric stored value makes Convert.ToInt32 throw, and this method does not catch it.
        tt = tt & Chr(GS) & "w" & Chr(Convert.ToInt32(GetSetting(My.Application.Info.AssemblyName, "Param", "BarcodeSirina", "1")))

        tt = tt & Chr(GS) & "h" & Chr(Convert.ToInt32(GetSetting(My.Application.Info.AssemblyName, "Param", "BarcodeVisina", "100")))

        tt = tt & Chr(GS) & "f" & Chr(1)

        tt = tt & Chr(GS) & "H" & Chr(2)

        tt = tt & Chr(GS) & "k" & Chr(4) & mIDRacuna.ToString() & Chr(0)

        Return tt & vbLf
    End Function

    ''' <summary>
    ''' Returns Feed line feeds followed by the cutter bytes from ESCNož, or just the feeds when
    ''' ESCNož is Nothing. Any exception shows the cutter message and returns what was gathered, so
    ''' the caller still gets text.
    ''' </summary>
    Private Function KrajIspisa() As String
        Dim Tt As String = ""

        Try
            For i As Integer = 1 To myPrinter.Feed
                Tt = Tt & vbLf
            Next
            If Not IsNothing(myPrinter.ESCNož) Then
                For i As Integer = 0 To UBound(myPrinter.ESCNož)
                    Tt = Tt & Chr(myPrinter.ESCNož(i))
                Next
            End If
            Return Tt & vbLf
        Catch ex As Exception
            Poruka(ml_string(5955, "ESC SEKVENCA ZA NOŽ NIJE POSTAVLJENA"))
            Return Tt & vbLf
        End Try

    End Function


    ''' <summary>
    ''' mNazivPrintera overrides the Config printer name for a single call.
    ''' </summary>
    Private Function POSIspis(ByVal TekstIspisa As String,
                             Optional ByVal NeIspisuj As Boolean = False,
                             Optional ByVal mNazivPrintera As String = "") As String
        Try
            Dim myPrint As New RawDataPrinter.Printer

            Dim mError As Object = Nothing
            Dim mPrinjtlen As Object = Nothing
            Dim mIzbaci As String

            If mNazivPrintera = "" Then
                mIzbaci = mWINNazivPrintera
            Else
                mIzbaci = mNazivPrintera
            End If

            ' While IspisFile.talvenor exists in the working directory, every call, including building
            ' calls, appends to a text file and returns "". Nothing reaches the printer and the
            ' assembled receipt comes back empty.
            If Dir("IspisFile.talvenor") <> "" Then
                Try
                    MsgBox("IspisFile.talvenor")
                    Using sw As New StreamWriter("C:\Temp\IspisTXT.txt", True)
                        If Dir("C:\temp\IspisTXT.txt") = "" Then
                            sw.Write(TekstIspisa)
                        Else
                            sw.WriteLine(TekstIspisa)
                        End If
                    End Using
                Catch exFileWrite As Exception
                    DevExpress.XtraEditors.XtraMessageBox.Show("Greška !" & vbNewLine & exFileWrite.Message, "Konekcija",
                                             MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

                Return ""
            End If

            ' Text returned here keeps its Croatian letters; the mapping below is applied only to
            ' text actually sent.
            If NeIspisuj Then Return TekstIspisa

            ' Each Croatian letter becomes a single ASCII character before sending; for example,
            ' "Čaša" goes out as "^a{a".
            TekstIspisa = Replace(TekstIspisa, "ć", "}")
            TekstIspisa = Replace(TekstIspisa, "Č", "^")
            TekstIspisa = Replace(TekstIspisa, "Ć", "]")
            TekstIspisa = Replace(TekstIspisa, "Š", "[")
            TekstIspisa = Replace(TekstIspisa, "Ž", "@")
            TekstIspisa = Replace(TekstIspisa, "Đ", "\")

            TekstIspisa = Replace(TekstIspisa, "č", "~")
            TekstIspisa = Replace(TekstIspisa, "š", "{")
            TekstIspisa = Replace(TekstIspisa, "ž", "`")
            TekstIspisa = Replace(TekstIspisa, "đ", "|")

            Try
                ' If CreateObject fails, the failure is logged to RAWError.talvenor and the
                ' instance created at the top of the method is used for the send.
                myPrint = CreateObject("RawDataPrinter.Printer")
                myPrint.Key = "YOUR_RAWDATAPRINTER_LICENSE_KEY"
            Catch ex As Exception
                Using sw As New StreamWriter(mSmartOfficeTalvenor & "\RAWError.talvenor", True)
                    sw.Write(DateTime.Now & vbTab & ml_string(5956, "GREŠKA PRI KREIRANJU OBJEKTA RAW DATA PRINTER") & vbTab & vbCrLf)
                End Using
            End Try

            ' A failed send is appended to RAWError.talvenor with the error and length and shown to
            ' the user. The caller gets "" either way.
            If Not myPrint.PrintRawData(TekstIspisa, vbNullString, mIzbaci, False, 0, 0, False, vbNullString, vbNullString, mError, mPrinjtlen) Then
                Using sw As New StreamWriter(mSmartOfficeTalvenor & "\RAWError.talvenor", True)
                    sw.Write(DateTime.Now & vbTab & mError & vbTab & mPrinjtlen & vbCrLf)
                End Using
                DevExpress.XtraEditors.XtraMessageBox.Show(
                    ml_string(5957, "GREŠKA POSIspis !") & vbCrLf & vbCrLf & mError,
                    ml_string(5958, "POSIspis"),
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            myPrint = Nothing
            Return ""
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(
                ml_string(5957, "GREŠKA POSIspis !") & vbCrLf & vbCrLf & ex.Message,
                ml_string(5958, "POSIspis"),
                MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return ""
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Starts True and is overwritten from the bill date on every IspisRačuna call.
    ''' </summary>
    Private Prije_01072013 As Boolean = True
    Dim Moneta As String = "kn"


    Dim myLang As Integer = 1

End Module
