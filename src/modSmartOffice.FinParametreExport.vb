Partial Module modSmartOffice

    ''' <summary>
    ''' Document kinds of DatumZakljDok: 1 receipt, 2 transfer in, 3 production, 4 return, 5
    ''' write-off, 6 transfer out, 7 calculation, 8 wholesale invoice.
    ''' </summary>
    Public Enum FIN_VarijablaDocID
        KALKULACIJE = 7
    End Enum

    ''' <summary>
    ''' Document kinds of frmUlazniPDV.UlazniPDV (1: the receipt, PrimkePretPorez).
    ''' </summary>
    Public Enum ev_IDDOK
        PS = 1
    End Enum

    ''' <summary>
    ''' Operator options checked by DozvolaOK (OpcijeSOSP.IDOpcije, see modUpdate_opcijeSOSP).
    ''' </summary>
    Public Enum gUserDozvole
        MjestaTroskaNovo = 11
        MjestaTroskaPromjeni = 12
    End Enum

    ''' <summary>
    ''' Operator options checked by DozvolaOK (OpcijeSOSP.IDOpcije, see modUpdate_opcijeSOSP).
    ''' </summary>
    Public Enum TipDozvole
        RekapitulacijaRacunaPoNaplatnomMjestu = 172
        PromjenaKupcaNaRacunu = 351
    End Enum

    ''' <summary>
    ''' Table numbers of KopirajMaticnePodatkeUDrugeBaze.
    ''' </summary>
    Public Enum MaticniBrojevi
        Adresar = 3
    End Enum

    ''' <summary>
    ''' Table numbers of KopirajMaticnePodatkeUDrugeBaze.
    ''' </summary>
    Public Enum CBMaticni
        IdentArtikli = 6
    End Enum

    ''' <summary>
    ''' Table numbers of KopirajMaticnePodatkeUDrugeBaze.
    ''' </summary>
    Public Enum WEBSTRANTYPE
        FinTroskovi = 14
    End Enum

    ''' <summary>
    ''' Splits one line of a retail sale into its financial parts. Cijena is the gross unit price
    ''' (MPC, packaging included), Popust the line discount and PopustRacuna the invoice discount in
    ''' percent. The net base is Kolicina*(Cijena-Ambalaza), less both discounts, divided by 1 +
    ''' (PDV rate + PP rate)/100 (as frmAzurirajMPRPorezi computes it); each tax is base*rate/100.
    ''' Outside the VAT system (UsustavuPDV False) the PDV rate is not in the price, and BezPoreza
    ''' takes no tax at all. For example, 2 at 12.50 with 0.50 packaging, 10 % and 5 % off and 25 %
    ''' PDV give VPC 9.60, VPV 19.20, Osnovica 16.416 and IznosPDV 4.104. Zaokruzi rounds the
    ''' amounts to 2 places, as they are stored. The one row holds VPC, VPV, Osnovica, IznosPDV and
    ''' IznosPP.
    ''' </summary>
    Public Function mIzracunajFinParametre(ByVal Kolicina As Decimal, ByVal Cijena As Decimal, ByVal Ambalaza As Decimal, _
                                           ByVal StopaPDV As Decimal, ByVal StopaPP As Decimal, ByVal Popust As Decimal, _
                                           ByVal PopustRacuna As Decimal, ByVal UsustavuPDV As Boolean, ByVal BezPoreza As Boolean, _
                                           Optional ByVal Zaokruzi As Boolean = False) As DataTable
        If BezPoreza Then
            StopaPDV = 0
            StopaPP = 0
        ElseIf Not UsustavuPDV Then
            StopaPDV = 0
        End If

        Dim VPC As Decimal = (Cijena - Ambalaza) / (1 + (StopaPDV + StopaPP) / 100)
        Dim VPV As Decimal = VPC * Kolicina
        Dim Osnovica As Decimal = VPV * (1 - Popust / 100) * (1 - PopustRacuna / 100)
        Dim IznosPDV As Decimal = Osnovica * StopaPDV / 100
        Dim IznosPP As Decimal = Osnovica * StopaPP / 100

        If Zaokruzi Then
            VPV = Math.Round(VPV, 2)
            Osnovica = Math.Round(Osnovica, 2)
            IznosPDV = Math.Round(IznosPDV, 2)
            IznosPP = Math.Round(IznosPP, 2)
        End If

        Dim dt As New DataTable("FinParametri")
        For Each Naziv As String In New String() {"VPC", "VPV", "Osnovica", "IznosPDV", "IznosPP"}
            dt.Columns.Add(Naziv, GetType(Decimal))
        Next
        dt.Rows.Add(VPC, VPV, Osnovica, IznosPDV, IznosPP)
        Return dt
    End Function

    ''' <summary>
    ''' Writes the table to an Excel workbook through Excel (Microsoft.Office.Interop.Excel): the
    ''' column names in the first row, then one row per data row, on a sheet named NazivLista when
    ''' one is given. Returns False with the error text in Greska when anything fails.
    ''' </summary>
    Public Function ExportToExcel(ByVal NazivDatoteke As String, ByVal dt As DataTable, ByVal NazivLista As String, ByRef Greska As String) As Boolean
        Dim excelApp As Microsoft.Office.Interop.Excel.Application = Nothing
        Try
            excelApp = New Microsoft.Office.Interop.Excel.Application()
            Dim excelBook As Microsoft.Office.Interop.Excel.Workbook = excelApp.Workbooks.Add(System.Reflection.Missing.Value)
            Dim excelSheet As Microsoft.Office.Interop.Excel.Worksheet = excelBook.Sheets(1)
            If Not String.IsNullOrEmpty(NazivLista) Then excelSheet.Name = NazivLista

            For j As Integer = 0 To dt.Columns.Count - 1
                excelSheet.Cells(1, j + 1) = dt.Columns(j).ColumnName
            Next
            For i As Integer = 0 To dt.Rows.Count - 1
                For j As Integer = 0 To dt.Columns.Count - 1
                    If Not IsDBNull(dt.Rows(i)(j)) Then excelSheet.Cells(i + 2, j + 1) = dt.Rows(i)(j)
                Next
            Next

            excelBook.SaveAs(NazivDatoteke)
            excelBook.Close(False)
            excelApp.Quit()
            Return True
        Catch ex As Exception
            Greska = ex.Message
            If excelApp IsNot Nothing Then excelApp.Quit()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes the table as a text file of values separated by semicolons in the given encoding:
    ''' the column names in the first line, then one line per data row. A value holding a
    ''' semicolon, a quote or a line break is put in quotes. A CSV file has no sheet, so Naziv is
    ''' not written. Returns False with the error text in Greska when anything fails.
    ''' </summary>
    Public Function ExportToCSV(ByVal NazivDatoteke As String, ByVal dt As DataTable, ByVal Naziv As String, ByRef Greska As String, ByVal Kodiranje As System.Text.Encoding) As Boolean
        Try
            Using sw As New System.IO.StreamWriter(NazivDatoteke, False, Kodiranje)
                Dim Polja As New List(Of String)
                For j As Integer = 0 To dt.Columns.Count - 1
                    Polja.Add(CSVPolje(dt.Columns(j).ColumnName))
                Next
                sw.WriteLine(String.Join(";", Polja))
                For Each dr As DataRow In dt.Rows
                    Polja.Clear()
                    For j As Integer = 0 To dt.Columns.Count - 1
                        Polja.Add(CSVPolje(IIf(IsDBNull(dr(j)), "", dr(j).ToString)))
                    Next
                    sw.WriteLine(String.Join(";", Polja))
                Next
            End Using
            Return True
        Catch ex As Exception
            Greska = ex.Message
            Return False
        End Try
    End Function

    Private Function CSVPolje(ByVal Vrijednost As String) As String
        If Vrijednost.IndexOfAny(New Char() {";"c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then
            Return """" & Vrijednost.Replace("""", """""") & """"
        End If
        Return Vrijednost
    End Function

    ''' <summary>
    ''' Sends a message with the files in Datoteke (paths separated by ";") attached, through the
    ''' same mail server and sender as EmailSlanje, copying the operator (gUserEmail) and Kopija and blind
    ''' copying the firm's address (mEmailAdresa). PrikaziPoruku also confirms a sent message; a
    ''' failure is always shown.
    ''' </summary>
    Public Sub SendMail(ByVal Tijelo As String, ByVal Prima As String, ByVal Naslov As String, ByVal Datoteke As String, ByVal PrikaziPoruku As Boolean, Optional ByVal Kopija As String = "")
        Dim mailObj As New System.Net.Mail.MailMessage
        Dim SmtpMail As New System.Net.Mail.SmtpClient("mail.reports.example")
        Try
            With mailObj
                .From = New System.Net.Mail.MailAddress("slanje_prometa@reports.example", "SMART REPORT (" & mNazivKorisnika & ")", System.Text.Encoding.UTF8)
                .To.Add(Prima)
                If gUserEmail <> "" Then .CC.Add(gUserEmail)
                If Kopija <> "" Then .CC.Add(Kopija)
                If mEmailAdresa <> "" Then .Bcc.Add(mEmailAdresa)
                .Subject = Naslov
                .Body = Tijelo
                For Each Datoteka As String In ("" & Datoteke).Split(";"c)
                    If Datoteka <> "" Then .Attachments.Add(New System.Net.Mail.Attachment(Datoteka))
                Next
            End With

            With SmtpMail
                .Port = mSMTPServerPORT
                .Credentials = New System.Net.NetworkCredential("slanje_prometa@reports.example", "SMTP_PASSWORD_PLACEHOLDER")
                .EnableSsl = False
                .Send(mailObj)
            End With
            If PrikaziPoruku Then Poruka(ml_string(5660, "PODACI UREDNO POSLANI !"))
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4009, "PORUKA NIJE POSLANA") & vbNewLine & ex.Message, ml_string(3382, "GREŠKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            mailObj.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' SelectResult for a query that takes its values as parameters: @p0, @p1, ... in the text
    ''' are the values in the order given. Returns Nothing when the query fails, as SelectResult
    ''' does.
    ''' </summary>
    Friend Function SelectResultPar(ByVal SQL_Query As String, ByVal ParamArray Vrijednosti() As Object) As DataTable
        Try
            Using cmd As New SqlClient.SqlCommand(SQL_Query, myConnection)
                For i As Integer = 0 To Vrijednosti.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, If(Vrijednosti(i), DBNull.Value))
                Next
                cmd.CommandTimeout = 0
                Dim dt As New DataTable
                Using rdr As SqlClient.SqlDataReader = cmd.ExecuteReader()
                    dt.Load(rdr)
                End Using
                Return dt
            End Using
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

End Module
