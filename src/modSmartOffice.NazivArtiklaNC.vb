' Helpers for article data: a per-character hex encoder that swaps certain byte codes, lookups
' that read article, barcode, identifier and company rows through SelectResult, a weighted average
' cost, a rate conversion, two stored-procedure reports of stock and cost, and a column maximum
' for a DataTable. The functions do not call one another. The two report functions also read the
' module-level settings mStanjeArtikala and mVrstaNC. Most lookups catch errors and return a
' neutral default (0, empty string, 1 or "???") instead of throwing, so a missing row and a failed
' query look the same to the caller.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Skins
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrinting.Control
Imports DevExpress.XtraGrid.Columns
Imports System.Data.SqlServerCe
Imports OpenNETCF.Desktop.Communication
Imports System.Drawing.Printing
Imports DevExpress.XtraGrid.Views.Base
Imports System.Net.Mail
Imports DevExpress.XtraGrid
Imports Crystal = CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Security.AccessControl
Imports System.Data.SqlClient
Imports SmartOffice.SmartStruje

Partial Module modSmartOffice

    ''' <summary>
    ''' Builds the result from the hex code of each character, in order, so an empty input returns
    ''' an empty string.
    ''' </summary>
    Public Function StrToHex(instring) As String
        Dim strresult As String
        Dim hexstring As String
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim l As Integer
        Dim m As Integer
        Dim n As Integer
        Dim o As Integer
        Dim p As Integer
        Dim q As Integer
        Dim R As Integer
        strresult = ""
        Dim lngtextlen As Integer = 1

        For lngtextlen = 1 To Len(instring)
            ' Asc gives the character's code in the system ANSI code page, and Hex writes it
            ' without leading zeros, so one byte yields one or two digits.
            hexstring = Hex(Asc(Mid$(instring, lngtextlen, 1)))

            For i = 1 To Len(hexstring)
                ' Assigning to the Mid$ statement never changes the string's length, so only the
                ' first two characters of the longer right side are written: "8E" becomes "A6".
                ' For a one-byte code only position 1 can match.
                If Mid$(hexstring, i, 2) = "8E" Then Mid$(hexstring, i, 2) = "A6" & hexstring
            Next
            For k = 1 To Len(hexstring)
                ' Order matters here too: this D0 step runs before the F0 step below writes D0, so
                ' a code of F0 ends as D0, not D1.
                If Mid$(hexstring, k, 2) = "D0" Then Mid$(hexstring, k, 2) = "D1" & hexstring
            Next
            For l = 1 To Len(hexstring)
                If Mid$(hexstring, l, 2) = "C8" Then Mid$(hexstring, l, 2) = "AC" & hexstring
            Next
            For m = 1 To Len(hexstring)
                If Mid$(hexstring, m, 2) = "C6" Then Mid$(hexstring, m, 2) = "8F" & hexstring
            Next
            For n = 1 To Len(hexstring)
                If Mid$(hexstring, n, 2) = "9E" Then Mid$(hexstring, n, 2) = "A7" & hexstring
            Next
            For o = 1 To Len(hexstring)
                If Mid$(hexstring, o, 2) = "9A" Then Mid$(hexstring, o, 2) = "E7" & hexstring
            Next
            For p = 1 To Len(hexstring)
                If Mid$(hexstring, p, 2) = "F0" Then Mid$(hexstring, p, 2) = "D0" & hexstring
            Next
            For q = 1 To Len(hexstring)
                If Mid$(hexstring, q, 2) = "E8" Then Mid$(hexstring, q, 2) = "9F" & hexstring
            Next
            For R = 1 To Len(hexstring)
                If Mid$(hexstring, R, 2) = "E6" Then Mid$(hexstring, R, 2) = "86" & hexstring
            Next
            ' 8A runs after the E6 to 86 step, so its result E6 is not turned into 86.
            For j = 1 To Len(hexstring)
                If Mid$(hexstring, j, 2) = "8A" Then Mid$(hexstring, j, 2) = "E6" & hexstring
            Next
            ' Pads single-digit codes, for example Hex(5) = "5" becomes "05". Codes above FF give
            ' longer strings and are left unpadded.
            If Len(hexstring) < 2 Then
                hexstring = "0" & hexstring
            End If
            strresult = strresult & hexstring
        Next
        Return strresult
    End Function

    ''' <summary>
    ''' An empty code, no matching row or any query error all return 0. Otherwise the IDArtikla of
    ''' the first matching EAN row is returned.
    ''' </summary>
    Public Function mIDArtikla(ByVal Ean As String) As Long
        If Len(Ean) = 0 Then
            mIDArtikla = 0
            Exit Function
        End If
        Dim dt As DataTable
        Try
            ' Doubling single quotes keeps the value inside the SQL string literal.
            dt = SelectResult("Select * from EAN where EAN='" & Replace(Ean, "'", "''") & "'", Nothing, True)
            If dt.Rows.Count = 0 Then
                dt = Nothing
                mIDArtikla = 0
                Exit Function
            End If
            mIDArtikla = dt.Rows(0)("IDArtikla")
        Catch ex As Exception
            dt = Nothing
            mIDArtikla = 0
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Returns the IdentID of the first row with this group and name, or 0 on no match or error.
    ''' </summary>
    Public Function Identifikator(GrupaIdent As Integer, NazivIdent As String) As Integer
        Dim dt As DataTable = Nothing
        Try
            dt = SelectResult("Select IdentID from Identifikatori where IDGrupe=" & GrupaIdent & " and NazivIdent='" & Replace(NazivIdent, "'", "''") & "'", Nothing, True)
            If dt.Rows.Count > 0 Then
                Return dt.Rows(0)("IdentID")
            End If
            Return 0
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Finds the bundle code in ZbirniEAN and returns that row's EAN, or "" when nothing matches or
    ''' the query fails.
    ''' </summary>
    Public Function EANPoZbirnomEANU(ZbirniEan As String) As String
        Dim dt As DataTable
        Try
            dt = SelectResult("Select * from EANZbirni where ZbirniEAN='" & Replace(ZbirniEan, "'", "''") & "'", Nothing, True)
            If dt.Rows.Count = 0 Then
                dt = Nothing
                EANPoZbirnomEANU = ""
                Exit Function
            End If
            Return dt.Rows(0)("EAN")
        Catch ex As Exception
            dt = Nothing
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Searches the EAN column, not ZbirniEAN, and returns that row's Kolicina. On no match or an
    ''' error it returns 1, the neutral factor.
    ''' </summary>
    Public Function KolicinaZaZbirniEAN(ByVal Ean As String) As Decimal
        Dim dt As DataTable
        Try
            dt = SelectResult("Select * from EANZbirni where EAN='" & Replace(Ean, "'", "''") & "'", Nothing, True)
            If dt.Rows.Count = 0 Then
                dt = Nothing
                KolicinaZaZbirniEAN = 1
                Exit Function
            End If
            KolicinaZaZbirniEAN = dt.Rows(0)("Kolicina")
        Catch ex As Exception
            dt = Nothing
            KolicinaZaZbirniEAN = 1
            Exit Function
        End Try
    End Function

    Public Function mNazivArtikla(ByVal IDArtikla As String) As String
        Dim dt As DataTable
        ' The localized default is set before the query, so it is returned when no row exists, and
        ' also when CLng fails on non-numeric input and the Catch exits.
        mNazivArtikla = MLString.ml_string(6261, "Artikl nema naziv")
        Try
            dt = SelectResult("Select Naziv from Artikli where ID=" & CLng(IDArtikla), Nothing, True)
            If dt.Rows.Count > 0 Then
                mNazivArtikla = dt.Rows(0)("Naziv")
            End If
            dt = Nothing
            Exit Function
        Catch ex As Exception
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Returns "???" both when the company ID has no row and when the query fails.
    ''' </summary>
    Public Function mNazivTvrtke(ByVal id As Long) As String
        Dim dt As DataTable
        Try
            dt = SelectResult("select NazivTvrtke from Adresar where ID=" & id, Nothing, True)
            If dt.Rows.Count = 0 Then
                Return "???"
            End If
            Return dt.Rows(0)("NazivTvrtke")
        Catch ex As Exception
            Return "???"
        End Try
    End Function

    ''' <summary>
    ''' Weighted average cost: for example, 10 units at 5 plus 30 at 7 gives (50 + 210) / 40 = 6.5.
    ''' When the quantities cancel to zero, for example -5 and 5, the old NC is returned to avoid
    ''' dividing by zero.
    ''' </summary>
    Public Function ProsjecnaNC(Zaliha As Decimal, NC As Decimal, NovaKolicina As Decimal, NovaNC As Decimal) As Decimal
        If Zaliha + NovaKolicina = 0 Then
            Return NC
        End If
        Return (Zaliha * NC + NovaKolicina * NovaNC) / (Zaliha + NovaKolicina)
    End Function

    ''' <summary>
    ''' Turns a rate added on top into the share it forms of the total: 25 gives 2500 / 125 = 20. A
    ''' Stopa of -100 divides by zero and throws.
    ''' </summary>
    Public Function PreracunajStopu(ByVal Stopa As Decimal) As Decimal
        PreracunajStopu = Stopa * 100 / (Stopa + 100)
    End Function

    Public Function mStanjeINCNaDanNEW(ByVal MT As Integer, ByVal IDArtikla As Long, ByVal DoDatuma As Date, mTip As Integer) As DataTable
        Dim dt As DataTable = Nothing
        Dim dt2 As DataTable = Nothing
        Dim TemplateSkladiste As String = ""
        Try
            dt2 = SelectResult("Select Vrsta from Artikli where ID=" & IDArtikla, Nothing, True)
            If dt2.Rows.Count > 0 Then
                ' Article kinds 9, 96 and 93 use warehouse type "T" and all others use "U". If the
                ' article row is missing, an empty string is passed.
                If dt2.Rows(0)("Vrsta") = 9 Or dt2.Rows(0)("Vrsta") = 96 Or dt2.Rows(0)("Vrsta") = 93 Then
                    TemplateSkladiste = "T"
                Else
                    TemplateSkladiste = "U"
                End If
            End If

            Dim par(6) As SqlParameter
            Dim cmd As SqlCommand = New SqlCommand
            par(0) = New SqlParameter("@MT", SqlDbType.Int)
            par(0).Value = MT
            par(1) = New SqlParameter("@dateEnd", SqlDbType.DateTime)
            ' The date goes in as a formatted string, so the DateTime parameter depends on SQL
            ' Server parsing this year-month-day format.
            par(1).Value = Format(DoDatuma, "yyyy-MM-dd HH:mm:ss")
            par(2) = New SqlParameter("@VrstaSkladista", SqlDbType.NVarChar)
            par(2).Value = TemplateSkladiste
            par(3) = New SqlParameter("@IDArtikla", SqlDbType.BigInt)
            par(3).Value = IDArtikla
            par(4) = New SqlParameter("@odjel", SqlDbType.BigInt)
            ' The department filter is always 0 here.
            par(4).Value = 0
            par(5) = New SqlParameter("@tip", SqlDbType.Int)
            par(5).Value = mStanjeArtikala
            par(6) = New SqlParameter("@tip_nc", SqlDbType.Int)
            par(6).Value = mVrstaNC
            Dim dataT As DataTable = Nothing
            dataT = SelectFromSP("StanjeiNCnaDanNew", par, Nothing)
            ' An empty result and a failed call both return Nothing, so callers must test for
            ' Nothing before using the table.
            If dataT.Rows.Count = 0 Then
                Return Nothing
            End If
            Return dataT
        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(6262, "GREŠKA IzracunTrenutneNC_Zalihe_MPC_Lock") & vbNewLine & vbNewLine & ex.Message, MLString.ml_string(5710, "IZRAČUN ZALIHE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    Public Function mNCArtikla(ByVal MT As Integer, ByVal IDArtikla As Long, ByVal DoDatuma As Date, mTip As Integer) As DataTable
        Dim dt As DataTable = Nothing
        Dim dt2 As DataTable = Nothing
        Dim TemplateSkladiste As String = ""
        Try


            Dim par(5) As SqlParameter
            Dim cmd As SqlCommand = New SqlCommand
            par(0) = New SqlParameter("@MT", SqlDbType.Int)
            par(0).Value = MT
            par(1) = New SqlParameter("@dateStart", SqlDbType.DateTime)
            ' The period always starts on the first day of DoDatuma's year and ends at DoDatuma
            ' itself.
            par(1).Value = Format(DateSerial(Year(DoDatuma), 1, 1), "yyyy-MM-dd HH:mm:ss")
            par(2) = New SqlParameter("@dateEnd", SqlDbType.DateTime)
            par(2).Value = Format(DoDatuma, "yyyy-MM-dd HH:mm:ss")
            par(3) = New SqlParameter("@IDArtikla", SqlDbType.BigInt)
            par(3).Value = IDArtikla

            par(4) = New SqlParameter("@VrstaArtikla", SqlDbType.BigInt)
            ' The article kind is always sent as 100.
            par(4).Value = 100
            par(5) = New SqlParameter("@tip_nc", SqlDbType.Int)
            par(5).Value = mVrstaNC
            Dim dataT As DataTable = Nothing
            dataT = SelectFromSP("DajNCpoDanima", par, Nothing)
            If dataT.Rows.Count = 0 Then
                Return Nothing
            End If
            Return dataT
        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(6262, "GREŠKA IzracunTrenutneNC_Zalihe_MPC_Lock") & vbNewLine & vbNewLine & ex.Message, MLString.ml_string(5710, "IZRAČUN ZALIHE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns Nothing for an empty table. A column name not found in the table makes
    ''' dt.Columns(dc) Nothing and throws.
    ''' </summary>
    Public Function FindMaxDataTableValue(ByVal dt As DataTable, ByVal dc As String) As Object
        Dim dv As DataView
        Dim max As Object, value As Object, idx As Integer

        dv = dt.DefaultView
        ' This sets the table's shared DefaultView sort, and the sort stays in place afterwards
        ' for any other code that uses the view.
        dv.Sort = dt.Columns(dc).ColumnName & " DESC"

        For idx = 0 To dt.Rows.Count - 1
            value = dv.Item(idx).Item(dc)
            ' The comparison is late bound. Because the view is sorted in descending order, the
            ' first row already holds the maximum, and the scan only keeps it.
            If max Is Nothing OrElse value > max Then max = value
        Next idx

        Return max
    End Function
End Module
