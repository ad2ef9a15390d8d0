' Exports the result of the stored procedure promet_po_mjesecima_grupama to an .xlsx file through
' Excel automation. The button handler builds six SQL parameters from the form's filters and
' fetches a DataTable through modSmartOffice.SelectFromSP. It then asks for a target path and
' writes a header row plus one sheet row per data row into a hidden Excel instance. The thread
' culture is switched to en-US for the Excel work and restored on both the success and error
' paths. A flag records whether the busy message was opened, so the Catch block closes it only
' when it was shown.
Imports System.Data.SqlClient
Imports System.Globalization

Partial Public Class frmPregledRealizacijeRobno
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        Dim prm(5) As SqlParameter
        prm(0) = New SqlParameter("@mt", SqlDbType.Int)
        ' A selected MT value of 0 is sent as -1; the same mapping is applied to the kasa filter
        ' below.
        prm(0).Value = IIf(cboMT.SelectedValue = 0, -1, cboMT.SelectedValue)
        prm(1) = New SqlParameter("@kasa", SqlDbType.Int)
        prm(1).Value = IIf(cboKasa.SelectedValue = 0, -1, cboKasa.SelectedValue)
        prm(2) = New SqlParameter("@datum_od", SqlDbType.DateTime)
        prm(2).Value = dtpDatumOd.Value
        prm(3) = New SqlParameter("@datum_do", SqlDbType.DateTime)
        prm(3).Value = dtpDatumDo.Value
        prm(4) = New SqlParameter("@sank", SqlDbType.Int)
        ' No control feeds @sank, so it is always sent as -1.
        prm(4).Value = -1
        prm(5) = New SqlParameter("@bez_repke", SqlDbType.Int)
        ' When rbSaRep is checked, @bez_repke is 0; otherwise it is 1.
        prm(5).Value = IIf(rbSaRep.Checked, 0, 1)
        Dim dt As DataTable = Nothing
        Dim CI As CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
        ' This stays False until just after the busy message is shown, so a failure in the query
        ' or dialog does not try to close a message that was never opened.
        Dim porukaPrikazana As Boolean = False
        Try
            dt = modSmartOffice.SelectFromSP("promet_po_mjesecima_grupama", prm, Nothing)
            ' An empty result ends the method silently, with no file and no message box.
            If dt.Rows.Count = 0 Then
                Exit Sub
            End If
            Dim dlg As New SaveFileDialog()
            dlg.Filter = "Excel datoteka (*.xlsx)|*.xlsx"
            dlg.FilterIndex = 2
            dlg.RestoreDirectory = True
            Dim putanja As String
            If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                putanja = dlg.FileName
            Else
                ' Cancelling the dialog also ends silently, before Excel is started or the culture
                ' is changed.
                Exit Sub
            End If
            modSmartOffice.poruka_radim(False, "Molim pričekajte...", "Kreiram Excel datoteku")
            porukaPrikazana = True
            Dim excelApp As New Microsoft.Office.Interop.Excel.Application()
            excelApp.Visible = False
            excelApp.UserControl = False
            ' CI, captured before the Try, holds the previous culture and is put back after saving
            ' and in the Catch block.
            System.Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
            Dim excelBook As Microsoft.Office.Interop.Excel.Workbook = excelApp.Workbooks.Add(System.Reflection.Missing.Value)
            ' The sheet of the new workbook is looked up by the name sheet1.
            Dim excelSheet As Microsoft.Office.Interop.Excel.Worksheet = excelBook.Sheets("sheet1")
            excelSheet.Cells(1, 1) = "Godina"
            excelSheet.Cells(1, 2) = "Mjesec"
            excelSheet.Cells(1, 3) = "MT"
            excelSheet.Cells(1, 4) = "MT-naziv"
            excelSheet.Cells(1, 5) = "RadarCode"
            excelSheet.Cells(1, 6) = "Art-naziv"
            excelSheet.Cells(1, 7) = "Količina"
            excelSheet.Cells(1, 8) = "Brutto"
            excelSheet.Cells(1, 9) = "Porez"
            excelSheet.Cells(1, 10) = "Marža"
            excelSheet.Cells(1, 11) = "Nabava"
            excelSheet.Cells(1, 12) = "Naziv mjeseca"
            excelSheet.Cells(1, 13) = "Lokacija"
            excelSheet.Cells(1, 14) = "Artikl"
            ' DataTable row i goes to sheet row i + 2 because row 1 holds the headers, so row 0
            ' lands on sheet row 2. Each cell's format is set before its value: "@" keeps the year
            ' and the name columns as text, and "0" shows month, mt and pcode as whole numbers.
            ' Columns 7 to 11 keep Excel's default format.
            For i As Integer = 0 To dt.Rows.Count - 1

                excelSheet.Cells(i + 2, 1).numberformat = "@"
                excelSheet.Cells(i + 2, 1) = dt.Rows(i)("godina")
                excelSheet.Cells(i + 2, 2).NumberFormat = "0"
                excelSheet.Cells(i + 2, 2) = dt.Rows(i)("mjesec")
                excelSheet.Cells(i + 2, 3).NumberFormat = "0"
                excelSheet.Cells(i + 2, 3) = dt.Rows(i)("mt")
                excelSheet.Cells(i + 2, 4).numberformat = "@"
                excelSheet.Cells(i + 2, 4) = dt.Rows(i)("nazivMT")
                excelSheet.Cells(i + 2, 5).NumberFormat = "0"
                excelSheet.Cells(i + 2, 5) = dt.Rows(i)("pcode")
                excelSheet.Cells(i + 2, 6).numberformat = "@"
                excelSheet.Cells(i + 2, 6) = dt.Rows(i)("naziv")
                excelSheet.Cells(i + 2, 7) = dt.Rows(i)("kolicina")
                excelSheet.Cells(i + 2, 8) = dt.Rows(i)("brutto")
                excelSheet.Cells(i + 2, 9) = dt.Rows(i)("porez")
                excelSheet.Cells(i + 2, 10) = dt.Rows(i)("marza")
                excelSheet.Cells(i + 2, 11) = dt.Rows(i)("nabava")
                excelSheet.Cells(i + 2, 12).numberformat = "@"
                excelSheet.Cells(i + 2, 12) = dt.Rows(i)("naziv_mjeseca")
                excelSheet.Cells(i + 2, 13).numberformat = "@"
                excelSheet.Cells(i + 2, 13) = dt.Rows(i)("lokacija")
                excelSheet.Cells(i + 2, 14).numberformat = "@"
                excelSheet.Cells(i + 2, 14) = dt.Rows(i)("artikl")
            Next
            ' AutoFit runs over rows 1 to 65536 of columns A to N, matching the fourteen columns
            ' written above.
            excelSheet.Range("A1:A65536").Columns.AutoFit()
            excelSheet.Range("B1:B65536").Columns.AutoFit()
            excelSheet.Range("C1:C65536").Columns.AutoFit()
            excelSheet.Range("D1:D65536").Columns.AutoFit()
            excelSheet.Range("E1:E65536").Columns.AutoFit()
            excelSheet.Range("F1:F65536").Columns.AutoFit()
            excelSheet.Range("G1:G65536").Columns.AutoFit()
            excelSheet.Range("H1:H65536").Columns.AutoFit()
            excelSheet.Range("I1:I65536").Columns.AutoFit()
            excelSheet.Range("J1:J65536").Columns.AutoFit()
            excelSheet.Range("K1:K65536").Columns.AutoFit()
            excelSheet.Range("L1:L65536").Columns.AutoFit()
            excelSheet.Range("M1:M65536").Columns.AutoFit()
            excelSheet.Range("N1:N65536").Columns.AutoFit()
            ' The workbook is saved and Excel is quit before the culture is restored and the busy
            ' message is closed.
            excelSheet.SaveAs(putanja)
            excelBook.Close()
            excelApp.Quit()
            excelApp = Nothing
            excelBook = Nothing
            excelSheet = Nothing
            System.Threading.Thread.CurrentThread.CurrentCulture = CI
            modSmartOffice.poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show("Excel datoteka kreirana !", _
                                                       "Export - Excel", _
                                                       MessageBoxButtons.OK, _
                                                       MessageBoxIcon.Information)
        Catch ex As Exception
            ' On any exception, the culture is restored, the busy message is closed only if it was
            ' opened, and the exception text is appended to the error message.
            System.Threading.Thread.CurrentThread.CurrentCulture = CI
            If porukaPrikazana Then modSmartOffice.poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show("Excel datoteka NIJE kreirana !" & vbLf & ex.Message, _
                                                       "Export - Excel", _
                                                       MessageBoxButtons.OK, _
                                                       MessageBoxIcon.Error)
        End Try
    End Sub
End Class
