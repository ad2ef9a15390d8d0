' Loads the receipt printer's settings for the current cash register into the shared myPrinter
' structure and the header and footer text, then either sends the printer's raw init codes or
' picks a Windows printer object. It also has helpers that print the ZKI/JIR block and that look
' up tax labels and whether a payment type is fiscalised. ZKI_JIR and ZKI_JIRWIN use mRawIspis,
' myPrinter.ZnakovaUredu and p, which InitBrivovik fills in. The lookups do not throw: on failure
' they return "%", "?" or False.
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility
Imports SmartOffice.modSmartOffice

Partial Module modPOSIspisi
#Region " WIN Printer "

    ''' <summary>
    ''' Control sequences are kept as the pieces of comma-separated POSPrinteri columns. ESCBold,
    ''' ESCUnBold, ESCNož and ESCLadica are always split, so an empty column gives a one-element
    ''' array holding an empty string. ESCLogo, ESCslip, ESCkontrolna and ESCSlipKrajPapira are
    ''' Nothing when their column is empty.
    ''' </summary>
    Public Structure ESC_Sekvence
        Dim ID As Integer
        Dim ESCLadica() As Object
        Dim ESCBold() As Object
        Dim ESCUnBold() As Object
        Dim ESCNož() As Object
        Dim ESCslip() As Object
        Dim ESCLogo() As Object
        Dim ESCkontrolna() As Object
        Dim Feed As Integer
        ''' <summary>
        ''' Line width in characters. It sets the width of the dashed rule and how long header and
        ''' footer lines may be. A value of 0 means it was not set, and InitBrivovik warns about
        ''' that.
        ''' </summary>
        Dim ZnakovaUredu As Integer
        Dim Naziv As String
        Dim PrintajHeader As Boolean
        Dim PrintajFooter As Boolean
        Dim FeedSlipHeader As Integer
        Dim ESCSlipKrajPapira() As Object
        Dim SlipBrojRedova As Integer

    End Structure

#End Region

    ' -- VARIJABLE NA RAZINI FORME --

    Private Function ZKI_JIR(Optional ZKI As String = "", Optional JIR As String = "") As String

        Dim str As String
        Dim i As Integer
        ' In Windows mode the block is printed straight to p, and the empty string tells the
        ' caller there is nothing to send raw.
        If Not mRawIspis Then
            ZKI_JIRWIN(ZKI, JIR)
            Return ""
        End If

        str = ""
        ' The rule is one dash per character of line width. If ZnakovaUredu is 0 the loop does not
        ' run and only the line feed is left.
        For i = 1 To myPrinter.ZnakovaUredu
            str = str & "-"
        Next
        str = str & vbLf

        ' Narrow printers put each label and value on separate lines. For example, a 32-character
        ' printer gives four lines after the rule, while a 42-character printer gives two.
        If myPrinter.ZnakovaUredu >= 40 Then
            str = str & MLString.ml_string(6048, "ZKI:") & ZKI & vbLf
            str = str & MLString.ml_string(6049, "JIR:") & JIR & vbLf
        Else
            str = str & MLString.ml_string(6048, "ZKI:") & vbLf
            str = str & ZKI & vbLf
            str = str & MLString.ml_string(6049, "JIR:") & vbLf
            str = str & JIR & vbLf

        End If
        Return str

    End Function
    ''' <summary>
    ''' Windows counterpart of ZKI_JIR. It draws a rule with POSCrtaWIN, then prints each label at 9
    ''' pt and its value at 9.5 pt, with each pair on one line.
    ''' </summary>
    Private Sub ZKI_JIRWIN(Optional ZKI As String = "", Optional JIR As String = "")


        Dim str As String
        str = ""

        POSCrtaWIN(False)

        ' Moves back to the left edge so the labels start at the first column after the rule.
        p.CurrentX = 0.0#

        p.FontBold = False
        p.FontSize = 9
        p.Write(MLString.ml_string(6048, "ZKI:"))
        p.FontSize = 9.5
        p.Write(ZKI)
        ' Print ends the line, so the JIR pair goes below the ZKI pair.
        p.Print()


        p.FontBold = False
        p.FontSize = 9
        p.Write(MLString.ml_string(6049, "JIR:"))
        p.FontSize = 9.5
        p.Write(JIR)
        p.Print()
    End Sub
    ''' <summary>
    ''' With Drzava 0 the label comes from PoreziPDV by tax ID. Any other country uses the
    ''' PoreziPDV_Drzave row that matches both PDVID and IDDrzave. A missing row, a failed query or
    ''' a value that cannot become a String all give "%".
    ''' </summary>
    Private Function NazivRacun_PDV(PorezID As Integer, Drzava As Integer) As String
        Try
            '            PoreziPDV_Drzave
            If Drzava = 0 Then
                Dim Tbl As DataTable
                Tbl = modSmartOffice.SelectResultThread("Select NazivRacun from PoreziPDV where ID=" & PorezID)
                If Tbl.Rows.Count > 0 Then
                    Return Tbl.Rows(0)("NazivRacun")
                Else
                    Return "%"
                End If
            Else
                Dim Tbl As DataTable
                Tbl = modSmartOffice.SelectResultThread("Select NazivRacun from PoreziPDV_Drzave where PDVID=" & PorezID & " and IDDrzave=" & Drzava)
                If Tbl.Rows.Count > 0 Then
                    Return Tbl.Rows(0)("NazivRacun")
                Else
                    Return "%"
                End If


            End If
        Catch ex As Exception
            Return "%"
        End Try
    End Function
    ''' <summary>
    ''' Same lookup for PoreziPP labels, and it also falls back to "%".
    ''' </summary>
    Private Function NazivRacun_PP(PorezID As Integer) As String
        Try
            Dim Tbl As DataTable
            Tbl = modSmartOffice.SelectResultThread("Select NazivRacun from PoreziPP where ID=" & PorezID)
            If Tbl.Rows.Count > 0 Then
                Return Tbl.Rows(0)("NazivRacun")
            Else
                Return "%"
            End If
        Catch ex As Exception
            Return "%"
        End Try
    End Function
    ''' <summary>
    ''' Finds the tax category by matching the rate value. If no row matches, Rows(0) throws and the
    ''' result is "?". If several rows match, the first one wins.
    ''' </summary>
    Private Function PDVKategorija(Stopa As Decimal) As String
        Try
            Dim Tbl As DataTable
            ' The Decimal becomes text in the current culture, so a rate such as 25,5 is turned
            ' into 25.5 to give a valid SQL number.
            Tbl = modSmartOffice.SelectResultThread("Select Kategorija from PoreziPDV where Stopa = " & Replace(Stopa, ",", "."))
            PDVKategorija = Tbl.Rows(0).Item(0)
            Tbl = Nothing
        Catch ex As Exception
            PDVKategorija = "?"
        End Try
        Return PDVKategorija

    End Function
    ''' <summary>
    ''' mPrinter = 1 uses the register's POSPrinterID column, and any other value uses
    ''' POSPrinterID2. The Brivovik row is found by mMT and register number mKasa. If there is no
    ''' row, myPrinter, Init and the header and footer keep the values they had before.
    ''' </summary>
    Private Sub InitBrivovik(Optional mPrinter As Integer = 1)
        Try
            Dim Pomoćna As String
            Dim i As Integer
            Dim TblBrivovik As DataTable
            Dim TblPrinteri As DataTable
            Dim id

            TblBrivovik = modSmartOffice.SelectResultThread("Select * From Brivovik Where MT=" & mMT & " AND BrBrivovik=" & mKasa)
            If TblBrivovik.Rows.Count <> 0 Then
                ' The ID is only set when the selected printer column is not null. Otherwise myPrinter.ID keeps
                ' whatever it held before, and that printer's row is loaded.
                Dim KolonaPrintera As String = If(mPrinter = 1, "POSPrinterID", "POSPrinterID2")
                If Not IsDBNull(TblBrivovik.Rows(0).Item(KolonaPrintera)) Then
                    myPrinter.ID = TblBrivovik.Rows(0).Item(KolonaPrintera)
                End If

                ' If the printer row is missing, an error box is shown, but the header and footer
                ' are still loaded with whatever ZnakovaUredu held before.
                TblPrinteri = modSmartOffice.SelectResultThread("SELECT * from POSPrinteri where IDPrintera=" & myPrinter.ID)

                If TblPrinteri.Rows.Count = 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(6050, "Printer nije definiran !"), MLString.ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else

                    ' Compare mode 0 is a binary comparison. Splitting on a comma gives one string
                    ' per code.
                    myPrinter.ESCBold = Split(TblPrinteri.Rows(0).Item("ESCBold"), ",", , 0)
                    myPrinter.ESCUnBold = Split(TblPrinteri.Rows(0).Item("ESCUnBold"), ",", , 0)
                    myPrinter.ESCNož = Split(TblPrinteri.Rows(0).Item("ESCNoz"), ",", , 0)

                    ' An empty cutter or drawer sequence only shows a warning. Loading goes on.
                    ' DoEvents lets the message paint before the next step.
                    If TblPrinteri.Rows(0).Item("ESCNoz") = "" Then
                        modSmartOffice.Poruka(MLString.ml_string(6051, "ESC SEKVENCA ZA NOŽ NIJE POSTAVLJENA!"))
                        System.Windows.Forms.Application.DoEvents()
                    End If
                    myPrinter.ESCLadica = Split(TblPrinteri.Rows(0).Item("ESCLadica"), ",", , 0)
                    If TblPrinteri.Rows(0).Item("ESCLadica") = "" Then
                        modSmartOffice.Poruka(MLString.ml_string(6052, "ESC SEKVENCA ZA LADICU NIJE POSTAVLJENA!"))
                        System.Windows.Forms.Application.DoEvents()
                    End If


                    myPrinter.ZnakovaUredu = TblPrinteri.Rows(0).Item("ZnakovaUredu")
                    If TblPrinteri.Rows(0).Item("ZnakovaUredu") = 0 Then
                        modSmartOffice.Poruka(MLString.ml_string(5974, "MAX BROJ ZNAKOVA U REDU NIJE POSTAVLJEN!"))
                        System.Windows.Forms.Application.DoEvents()
                    End If


                    myPrinter.Feed = TblPrinteri.Rows(0).Item("Feed")
                    ' Init is module-level. The raw-mode branch at the end of this method turns it
                    ' into characters and sends it.
                    Init = Split(TblPrinteri.Rows(0).Item("Init"), ",", , 0)
                    If TblPrinteri.Rows(0).Item("ESCslika") <> "" Then
                        myPrinter.ESCLogo = Split(TblPrinteri.Rows(0).Item("ESCslika"), ",", , 0)
                    Else
                        myPrinter.ESCLogo = Nothing
                    End If

                    If TblPrinteri.Rows(0).Item("ESCslip") <> "" Then
                        myPrinter.ESCslip = Split(TblPrinteri.Rows(0).Item("ESCslip"), ",", , 0)
                    Else
                        myPrinter.ESCslip = Nothing
                    End If

                    If TblPrinteri.Rows(0).Item("ESCkontrolna") <> "" Then
                        myPrinter.ESCkontrolna = Split(TblPrinteri.Rows(0).Item("ESCkontrolna"), ",", , 0)
                    Else
                        myPrinter.ESCkontrolna = Nothing
                    End If
                    myPrinter.PrintajHeader = TblPrinteri.Rows(0).Item("PrintajHeader")
                    myPrinter.PrintajFooter = TblPrinteri.Rows(0).Item("PrintajFooter")
                    myPrinter.FeedSlipHeader = TblPrinteri.Rows(0).Item("FeedSlipHeader")
                    If TblPrinteri.Rows(0).Item("ESCSlipKrajPapira") <> "" Then
                        myPrinter.ESCSlipKrajPapira = Split(TblPrinteri.Rows(0).Item("ESCSlipKrajPapira"), ",", , 0)
                    Else
                        myPrinter.ESCSlipKrajPapira = Nothing
                    End If
                    myPrinter.SlipBrojRedova = TblPrinteri.Rows(0).Item("SlipBrojRedova")

                End If


                ' Each header line is cut to the line width. With ZnakovaUredu at 0, Mid returns
                ' an empty string. A null column leaves that line's earlier value in place.
                If Not IsDBNull(TblBrivovik.Rows(0).Item("Hea1")) Then Hea1 = Mid(TblBrivovik.Rows(0).Item("Hea1"), 1, myPrinter.ZnakovaUredu)
                If Not IsDBNull(TblBrivovik.Rows(0).Item("Hea2")) Then Hea2 = Mid(TblBrivovik.Rows(0).Item("Hea2"), 1, myPrinter.ZnakovaUredu)
                If Not IsDBNull(TblBrivovik.Rows(0).Item("Hea3")) Then Hea3 = Mid(TblBrivovik.Rows(0).Item("Hea3"), 1, myPrinter.ZnakovaUredu)
                If Not IsDBNull(TblBrivovik.Rows(0).Item("Hea4")) Then Hea4 = Mid(TblBrivovik.Rows(0).Item("Hea4"), 1, myPrinter.ZnakovaUredu)
                If Not IsDBNull(TblBrivovik.Rows(0).Item("Hea5")) Then Hea5 = Mid(TblBrivovik.Rows(0).Item("Hea5"), 1, myPrinter.ZnakovaUredu)

                If Not IsDBNull(TblBrivovik.Rows(0).Item("BoldHea1")) Then BoldHea1 = TblBrivovik.Rows(0).Item("BoldHea1")
                If Not IsDBNull(TblBrivovik.Rows(0).Item("BoldHea2")) Then BoldHea2 = TblBrivovik.Rows(0).Item("BoldHea2")
                If Not IsDBNull(TblBrivovik.Rows(0).Item("BoldHea3")) Then BoldHea3 = TblBrivovik.Rows(0).Item("BoldHea3")
                If Not IsDBNull(TblBrivovik.Rows(0).Item("BoldHea4")) Then BoldHea4 = TblBrivovik.Rows(0).Item("BoldHea4")
                If Not IsDBNull(TblBrivovik.Rows(0).Item("BoldHea5")) Then BoldHea5 = TblBrivovik.Rows(0).Item("BoldHea5")

                If Not IsDBNull(TblBrivovik.Rows(0).Item("Tra1")) Then Tra1 = Mid(TblBrivovik.Rows(0).Item("Tra1"), 1, myPrinter.ZnakovaUredu)
                If Not IsDBNull(TblBrivovik.Rows(0).Item("Tra2")) Then Tra2 = Mid(TblBrivovik.Rows(0).Item("Tra2"), 1, myPrinter.ZnakovaUredu)
                If Not IsDBNull(TblBrivovik.Rows(0).Item("Tra3")) Then Tra3 = Mid(TblBrivovik.Rows(0).Item("Tra3"), 1, myPrinter.ZnakovaUredu)
                If Not IsDBNull(TblBrivovik.Rows(0).Item("Tra4")) Then Tra4 = Mid(TblBrivovik.Rows(0).Item("Tra4"), 1, myPrinter.ZnakovaUredu)
                If Not IsDBNull(TblBrivovik.Rows(0).Item("Tra5")) Then Tra5 = Mid(TblBrivovik.Rows(0).Item("Tra5"), 1, myPrinter.ZnakovaUredu)

                If Not IsDBNull(TblBrivovik.Rows(0).Item("BoldTra1")) Then BoldTra1 = TblBrivovik.Rows(0).Item("BoldTra1")
                If Not IsDBNull(TblBrivovik.Rows(0).Item("BoldTra2")) Then BoldTra2 = TblBrivovik.Rows(0).Item("BoldTra2")
                If Not IsDBNull(TblBrivovik.Rows(0).Item("BoldTra3")) Then BoldTra3 = TblBrivovik.Rows(0).Item("BoldTra3")
                If Not IsDBNull(TblBrivovik.Rows(0).Item("BoldTra4")) Then BoldTra4 = TblBrivovik.Rows(0).Item("BoldTra4")
                If Not IsDBNull(TblBrivovik.Rows(0).Item("BoldTra5")) Then BoldTra5 = TblBrivovik.Rows(0).Item("BoldTra5")

            End If

            TblBrivovik = Nothing
            TblPrinteri = Nothing

            ' The printer name comes from mWINNazivPrintera, not from POSPrinteri, so both modes
            ' report the same name.
            myPrinter.Naziv = mWINNazivPrintera
            myLang = 1

            TblBrivovik = Nothing
            ' In Windows mode, p becomes the first installed printer whose DeviceName matches
            ' exactly. If none matches, p keeps its earlier object.
            If mRawIspis = False Then
                ' -- nađi objekt koji pripada Printeru --
                For Each id In VB6.Printers
                    If id.DeviceName = mWINNazivPrintera Then
                        p = id
                        Exit For
                    End If
                Next
            Else
                ' ubaci init
                If UBound(Init) > 0 OrElse Init(0) <> "" Then
                    ' The test skips sending when Init is only a single empty piece, which is what
                    ' an empty Init column splits into.
                    Pomoćna = ""
                    For i = 0 To UBound(Init)
                        ' Each piece is treated as a character code. For example, the pieces
                        ' "65","66" become "AB", and the whole string is sent in one POSIspis
                        ' call.
                        Pomoćna = Pomoćna & Chr(Init(i))
                    Next
                    POSIspis(Pomoćna, False, "")
                End If
            End If

        Catch ex As Exception
            ' Any error during loading is shown together with its message and is not rethrown. The
            ' caller carries on with whatever state was already set.
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(6053, "Greška kod inicijalizacije POS printera!") & vbNewLine & vbNewLine & ex.Message, MLString.ml_string(6054, "Init brivovik"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Payment types with Vrsta 0 or 1 are always fiscalised. Other types follow their SlanjeUPU
    ''' flag. An unknown ID makes Rows(0) throw before the row count is checked, so the Catch
    ''' returns False, and so does a failed query.
    ''' </summary>
    Private Function VrstaPlacanjaSeFiskalizira(mIDPlacanja As Long) As Boolean
        Dim TblPlacanja As DataTable = Nothing
        Try
            TblPlacanja = SelectResultThread("Select SlanjeUPU,Vrsta from VrstePlacanja where ID=" & mIDPlacanja)

            ' Or evaluates both sides. Both comparisons read the same first row.
            If TblPlacanja.Rows(0)("Vrsta") = 0 Or TblPlacanja.Rows(0)("Vrsta") = 1 Then
                Return True
            Else
                If TblPlacanja.Rows.Count > 0 Then
                    Return TblPlacanja.Rows(0)("SlanjeUPU")
                Else
                    Return False
                End If
            End If

        Catch ex As Exception
            Return False
        Finally
        End Try
    End Function
End Module
